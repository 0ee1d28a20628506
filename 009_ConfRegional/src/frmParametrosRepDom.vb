Imports System.Data.OleDb

''' <summary>
''' The report parameters window that the regional settings open (cmdParametrosRepDom).
''' </summary>
Public Class frmParametrosRepDom
    Inherits Form

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal rutaBandera As String)
        Text = "Parámetros de informes"
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(400, 160)
        Dim cmdAceptar As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .Height = 40, .DialogResult = DialogResult.OK}
        Controls.Add(cmdAceptar)
        AcceptButton = cmdAceptar
    End Sub
End Class
