' Members of the library that 006_ClientesConDeuda names.
Imports System.IO

Namespace Utilidades

    ''' <summary>
    ''' Reads the program's coded resource texts. It hands each text on to the existing resource decoder and adds no
    ''' decoding of its own: without the program's resources (absent from the repository) it throws.
    ''' </summary>
    Public NotInheritable Class Encriptar
        Public Shared Function DesEncriptar(texto As String) As String
            Dim flujo As New MemoryStream(Text.Encoding.Unicode.GetBytes(texto))
            Return Text.Encoding.Unicode.GetString(ResourceDecoder.DecodeWithFallback(97L, flujo))
        End Function
    End Class

    ''' <summary>Column names of the Empleados table, as the employee panels read them.</summary>
    Public NotInheritable Class Tabla_Empleados
        Public Const CodEmpleado As String = "CodEmpleado"
        Public Const Nombre As String = "Nombre"
        Public Const NIF As String = "NIF"
        Public Const Direccion As String = "Direccion"
        Public Const Telefono As String = "Telefono"
        Public Const Observaciones As String = "Observaciones"
        Public Const CodigoBarrasFecha As String = "CodigoBarrasFecha"
        Public Const Color As String = "Color"
    End Class

    Public NotInheritable Class Tabla_FamiliasPadre
        Public Const TablaBD As String = "FamiliasPadre"
    End Class

    ''' <summary>General formats: amounts, and whether article codes are filled with zeros.</summary>
    Public NotInheritable Class _RecursosGenerales
        Public Const FormatoImporte As String = "0.00"
        Public Const ZerafillArticulos As Boolean = False
    End Class

    Public NotInheritable Class _ConstantesGenerales
        ' The amount format of the machine's culture.
        Public Const FormatoImportesCultura As String = "N"
    End Class

End Namespace

Namespace Utilidades.BD
    ''' <summary>Actions of the payment methods (F_PAGO.Accion).</summary>
    Public NotInheritable Class TiposEvento
        Public Const Efectivo As String = "Efectivo"
    End Class
End Namespace
