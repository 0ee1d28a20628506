' Form code that asks a remote token service to refresh a query's passwords and lets the user
' delete a query from a grid. ActualizarEstadoAzure posts the query's TokenID, the tenant and the
' joined secret parts in the URL, and checks the XML reply. On success it turns the status label
' green and reloads the last update through ConsultarUltimaActualizacion. The grid handler takes
' the Consulta stored in the row's Tag and, after a Yes confirmation, passes it to
' BorrarRegistroToken.
Imports System.Drawing.Drawing2D
Imports ServicioCorreos

Partial Public Class frmPrincipal
    Inherits Form

    Private Async Function ActualizarEstadoAzure(consulta As Consulta) As Task

        If consulta Is Nothing Then Return

        Dim tenantId As String = Me.ObtenerTenantId().Trim()
        Dim secreto As String = (Me.secretoParte1 & Me.secretoParte2).Trim()
        ' Tenant and secret are URL-escaped so characters such as & or = cannot split the query
        ' string.
        Dim strUrl As String = My.Settings.UrlToken & "?id=" & consulta.TokenID.ToString() & "&tenantId=" & Uri.EscapeDataString(tenantId) & "&secreto=" & Uri.EscapeDataString(secreto)

        Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Dim respuesta As String

            Using cliente As New Net.WebClient()
                cliente.Encoding = System.Text.Encoding.UTF8
                ' The POST body is empty, so every value travels in the URL.
                respuesta = Await cliente.UploadStringTaskAsync(New Uri(strUrl), "POST", "")
            End Using

            Dim xml = XDocument.Parse(respuesta)

            ' A missing root or any resultado other than "0" is turned into an exception, so the
            ' catch shows the error instead of marking success.
            If xml.Root Is Nothing OrElse CStr(xml.Root.Attribute("resultado")) <> "0" Then
                Throw New ApplicationException(Me.ObtenerMensajeError(xml, "Ha ocurrido el error {0}. Para mas información pregunte en el comité de Asistencia."))
            End If

            Me.lblEstadoAzure.ForeColor = Color.FromArgb(34, 139, 34)
            Me.lblEstadoAzure.Text = "Correcto"

            Await ConsultarUltimaActualizacion(True)

        Catch ex As Exception
            MessageBox.Show("Error al actualizar las contraseñas: " & ex.Message, "Admin Pass Asistencia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Async Sub dgvConsultasAzure_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvConsultasAzure.CellDoubleClick

        ' Header clicks give index -1. Only the Borrar column starts a delete.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso
           Me.dgvConsultasAzure.Columns(e.ColumnIndex).Name = "Borrar" Then

            ' Rows whose Tag is not a Consulta are ignored.
            Dim row = TryCast(Me.dgvConsultasAzure.Rows(e.RowIndex).Tag, Consulta)

            If row Is Nothing Then Return

            Dim dg = MessageBox.Show("Debe borrar el registro " & row.ConsultaID.ToString & "?", "Admin Pass Asistencia", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If dg <> Windows.Forms.DialogResult.Yes Then Return

            Await BorrarRegistroToken(row)
        End If

    End Sub
End Class
