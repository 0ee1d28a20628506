Namespace Generated

    ''' <summary>Column names of the customer e-mail list (frmListadoClientes) and the values of its send mark.</summary>
    Public NotInheritable Class Campos
        Public Const Clientes_Detalle As String = "Clientes"
        Public Const CodigoCliente As String = "CodigoCliente"
        Public Const Nombre As String = "Nombre"
        Public Const Apellidos As String = "Apellidos"
        Public Const Email_Clientes As String = "Email"
        Public Const ImporteTotal_Detalle As String = "ImporteTotal"
        Public Const NumeroDeVisitas_Detalle As String = "NumeroDeVisitas"
        Public Const Enviar As String = "Enviar"
        Public Const si As Boolean = True
        Public Const no As Boolean = False
        Public Const emailRegex As String = "^[^@\s]+@[^@\s]+\.[^@\s]+$"
    End Class

End Namespace
