' TEMPORARY until 010_ConteoCierreCaja compiles on main: the window 023's options menu opens from it, shaped as
' 023 calls it. Delete this file and add 010's ProjectReference (see notes/023_CajaTPV.md).
Namespace Global.ConteoCierreCaja
    Public Class frmPrincipal
        Inherits Form
        Sub New(conexion As OleDb.OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idiomaTrad As String)
        End Sub
    End Class
End Namespace
