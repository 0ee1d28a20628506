' Readers of hidden strings and values that 023_CajaTPV (namespace Caja_TPV) calls.
' Thin classes under the called names: they hand on to the library's own readers (EmbeddedData.StringPool,
' EmbeddedData.EmbeddedIntReader) and decode nothing themselves. Without the resources they throw.
Imports EmbeddedData

Namespace Caja_TPV

    Public Module DiccionariosOcultos
        Public Function RecuperarValorDicPermisos(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Function RecuperarValorDicIdiomas(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Module

    Public NotInheritable Class TextosOcultos
        Public Shared Function Obtener(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class ValoresOcultos
        Public Shared Function Obtener(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function
    End Class

    Public NotInheritable Class TextosDisenio
        Public Shared Function Texto(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class ValoresDisenio
        Public Shared Function Entero(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function Real(offset As Integer) As Single
            Return EmbeddedIntReader.ReadSingle(offset)
        End Function
    End Class

    Public NotInheritable Class Cadenas
        Public Shared Function Texto(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class Mensajes
        Public Shared Function clave_(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class Idioma
        Public Shared ReadOnly nothingOb As Object = Nothing

        Public Shared Function s18(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class TextosLineas
        Public Shared Function Texto(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class LectorValoresOcultos
        Public Shared Function Entero(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function Doble(offset As Integer) As Double
            Return EmbeddedIntReader.ReadDouble(offset)
        End Function
    End Class

End Namespace
