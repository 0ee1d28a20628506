' Reading the delivery note file into the grid (LectorEnvioV08), and closing the window.
Partial Public Class frmImportarEnvio

    Private Sub LeerFichero()
        lineasEnvio = Nothing
        resultadoLineas.Clear()
        dgvEnvio.Rows.Clear()
        btnImportar.Enabled = False
        Try
            lineasEnvio = Sinli.LectorEnvioV08.Leer(txtRuta.Text)
            Dim pendientes As Integer = 0
            For Each linea As Sinli.LineaEnvioSinli In lineasEnvio.Lineas
                Dim estado As String = If(ExisteLineaEnviosSinli(linea), "Ya importada", "")
                If estado = "" Then pendientes += 1
                resultadoLineas.Add(estado)
                dgvEnvio.Rows.Add(estado, linea.Isbn, linea.Referencia, linea.Titulo, linea.Cantidad, "", ObtenerCodigoEstado(lineasEnvio.TipoEnvio))
            Next
            lblResumen.Text = lineasEnvio.Lineas.Count & " líneas del albarán " & lineasEnvio.NumeroAlbaran & " de " & lineasEnvio.Proveedor & ". " & pendientes & " por importar."
            btnImportar.Enabled = pendientes > 0
        Catch ex As Exception
            lineasEnvio = Nothing
            lblResumen.Text = ex.Message
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class
