' Readers and holders that 033_Productos names under App.ResourceData.
' The readers decode nothing: they hand on to the library's existing readers (EmbeddedData).
' Their resources are not in the repository, so at run time they throw, as the code does without them.
Namespace App.ResourceData

    Public Class StringResourceReader
        Public Shared Function ReadString(offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class

    Public Class BinaryResourceReader
        Public Shared Function ReadInt32(offset As Integer) As Integer
            Return EmbeddedData.EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function ReadSingle(offset As Integer) As Single
            Return EmbeddedData.EmbeddedIntReader.ReadSingle(offset)
        End Function

        Public Shared Function ReadDouble(offset As Integer) As Double
            Return EmbeddedData.EmbeddedIntReader.ReadDouble(offset)
        End Function
    End Class

    ' Empty slots the callers compare with or assign: no form, no value, no row.
    Public Class ObjectSlot
        Public Shared ReadOnly Item As Object = Nothing
    End Class

    Public Class ProductoLibroFormSlot
        Public Shared ReadOnly Form As Form = Nothing
    End Class

    Public Class ProductoTexGenericoFormSlot
        Public Shared ReadOnly Form As Form = Nothing
    End Class

    Public Class ProdElaboradoFormSlot
        Public Shared ReadOnly Form As Form = Nothing
    End Class

    Public Class TexTallaColorFormSlot
        Public Shared ReadOnly Form As Form = Nothing
    End Class

    Public Class DataGridViewRowSlot
        Public Shared ReadOnly Row As DataGridViewRow = Nothing
    End Class

    Public Class ObjetoPanelCast
        Public Shared Function Cast(value As Object) As Object
            Return value
        End Function
    End Class

    Public Class StringArrayFactory
        Public Shared Function Create(length As Integer) As String()
            Return Global.EmbeddedData.StringArrayFactory.CreateArray(length)
        End Function
    End Class

End Namespace
