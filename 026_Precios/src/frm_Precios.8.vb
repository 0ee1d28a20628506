Imports Utilidades

Partial Public Class frm_Precios
    Inherits System.Windows.Forms.Form

    ' The licence is checked when the window is first shown: an expired module gets its notice and closes.
    Private Sub CheckLicenseOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim objUtilidades As New Utilidades1(_database, _diskName, _licenseHash, _databaseName, Application.StartupPath)
        If objUtilidades.ObtenerTipoLic() = lic_cad Then
            Dim modCaducado As New Avisos.frmModCaducado(_dbConnection, _diskName, _licenseHash, _resizer, _dataSourcePath)
            modCaducado.ShowDialog()
            _instance = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub ShowAssemblyName(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        DllLabel.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        DllLabel.Visible = True
    End Sub

End Class
