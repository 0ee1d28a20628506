' TEMPORARY until these parts compile on main: the types 023 uses from 001 (ServicioCorreos),
' 005 (Clientes), 006 (ClientesConDeuda) and 010 (ConteoCierreCaja), shaped as 023 calls them.
' Delete this file and add the parts' ProjectReferences (see notes/023_CajaTPV.md).
Namespace Global.Clientes
    Public Class frmAltaClientesCaja
        Inherits Form
        Sub New(a As Object, b As Object, c As Object, d As Object, e As Object, f As Object, g As Object, h As Object, i As Object)
        End Sub
        Public Valor As Long
    End Class
End Namespace
Namespace Global.ServicioCorreos
    Public Class EnviarCorreo
        Sub New(bd As Utilidades.ConexionBD, remitente As String, asunto As String, cuerpo As String, destinatario As String, adjuntos As List(Of String), copia As String, cuenta As String)
        End Sub
        Function EnviarTicket() As Boolean
            Return False
        End Function
    End Class
    Public Class frmPrincipal
        Inherits Form
        Sub New(conexion As OleDb.OleDbConnection, disco As String, proc As String, idioma As String)
        End Sub
    End Class
End Namespace
Namespace Global.ClientesConDeuda
    Public Class frmClientesConDeuda
        Inherits Form
        Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String, ByVal clienteCaja As Long)
        End Sub
    End Class
End Namespace
Namespace Global.ConteoCierreCaja
    Public Class frmPrincipal
        Inherits Form
        Sub New(conexion As OleDb.OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idiomaTrad As String)
        End Sub
    End Class
End Namespace
Namespace Global.Clientes
    Public Class frm_Principal
        Inherits Form
        Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        End Sub
    End Class
End Namespace

