' Handles the form's load and exit: loading creates the database connection, then the helper that
' uses it, then shows the initial screen; exiting sets _activeInstance before closing.
Imports System.Data.OleDb
Partial Public Class frm_ProductoLibro
    Inherits System.Windows.Forms.Form

    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        _activeInstance = App.ResourceData.ProductoLibroFormSlot.Form
        Me.Close()
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        _database = New Utilidades.ConexionBD(_connection)

        ' This must come after the connection setup, because the helper is given _database.
        _licenseHelper = New Utilidades.Utilidades1(_database, _userName, _authCode, _buttonConfigKey, Application.StartupPath)

        PantallaInicial()
    End Sub
End Class
