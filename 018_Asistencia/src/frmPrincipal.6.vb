' Validates the email and query the user typed, then posts them as form fields to the call-center
' URL from settings, together with the staff RUT, the local IP and the commune code, and shows the
' outcome in a status label. The reply is parsed as XML. A root whose xmlns differs from the
' expected namespace becomes an error; otherwise the root's code attribute is shown as the query
' ID. Network failures and other exceptions are reported separately, and the send button is
' disabled only while the request runs.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Estado Callcenter
    Private Async Function EnviarConsultaAzure() As Task
        ' Hides any earlier warning so it reappears only if this attempt fails validation.
        lblEmailNoValido.Visible = False
        Dim email As String = txtEmail.Text.Trim
        Dim consulta As String = txtConsulta.Text.Trim
        If IsValidEmail(email) = False Then
            lblEmailNoValido.Visible = True
            txtEmail.Focus()
            Exit Function
        End If
        If consulta.Length = 0 Then
            MessageBox.Show(My.Resources.FalloConsulta, My.Resources.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtConsulta.Focus()
            Exit Function
        End If

        ' Checks run in the order email, query, RUT, and the first failure stops before the button
        ' is disabled.
        Dim rutFuncionario As String = ObtenerRut().Trim
        Dim IpLocal As String = (ipLocalParte1 & ipLocalParte2).Trim
        If rutFuncionario.Length = 0 Then
            MessageBox.Show(My.Resources.SinRutFuncionario, My.Resources.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        Dim nombre As String = "SISTEMA ASISTENCIA" 'sistema que consume
        cmdEnviar.Enabled = False
        lblEstadoAzure.ForeColor = Color.FromArgb(70, 190, 59)
        lblEstadoAzure.Text = My.Resources.IngresandoConsultaAzure
        Try
            'ojo que en algunas maquinas no está activado el protocolo por defecto que es el que necesitamos
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            Using cliente As New Net.WebClient
                cliente.Encoding = System.Text.Encoding.UTF8
                'armando consulta callcenter
                Dim param As New Collections.Specialized.NameValueCollection
                param("ip") = IpLocal
                param("rut") = rutFuncionario
                param("comuna") = codigoComuna
                param("mail") = email
                param("nombre") = nombre
                param("consulta") = consulta
                ' Sends the fields as a form-encoded POST and awaits the raw response bytes, which
                ' are decoded as UTF-8 below.
                Dim datosConsulta = Await cliente.UploadValuesTaskAsync(New Uri(My.Settings.UrlCallCenter), "POST", param)
                Dim resultadoTexto As String = System.Text.Encoding.UTF8.GetString(datosConsulta)
                Dim doc As System.Xml.Linq.XDocument =
                    System.Xml.Linq.XDocument.Parse(resultadoTexto)
                Dim mensajeInvalido As Boolean = If(doc.Root Is Nothing, False, If(CStr(doc.Root.Attribute(XName.Get("xmlns"))) = "http://tempuri.org/", False, True))
                If mensajeInvalido Then
                    Throw New ApplicationException(DatosResultadoXML(doc, "fail"))
                End If
                Dim respuesta As String = CStr(doc.Root.Attribute(XName.Get("code")))
                txtConsulta.Clear()
                lblEstadoAzure.ForeColor = Color.FromArgb(70, 190, 59)
                lblEstadoAzure.Text = "Su consulta ha sido ingresada correctamente con el ID: " & respuesta & "."
            End Using
            ' Reached only after a valid reply, since any exception jumps to a Catch block.
            Await habilitarPanelCategorias(True)
        Catch ex As Net.WebException
            lblEstadoAzure.ForeColor = Color.Firebrick
            lblEstadoAzure.Text = My.Resources.FalloConsulta
            ' Here the message comes from ConsultarCallCenterTecnico, while other errors show
            ' ex.Message directly.
            MessageBox.Show(ConsultarCallCenterTecnico(ex), My.Resources.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            lblEstadoAzure.ForeColor = Color.Firebrick
            lblEstadoAzure.Text = "fail"
            MessageBox.Show(ex.Message, My.Resources.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path after the button was disabled, so a failure never leaves it off.
            cmdEnviar.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' Being an Async Sub, it lets callers start the panel change without waiting for it to finish.
    ''' </summary>
    Private Async Sub habilitarPanel(ByVal enabled As Boolean)
        Await habilitarPanelCategorias(enabled)
    End Sub
End Class
