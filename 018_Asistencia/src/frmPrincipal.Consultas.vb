' Members the other files of frmPrincipal call: the start (CargarDatos, AbroConexionPrincipal), the
' panels, the call-centre list (IniciarVistaPrevia, ProcesarRegistrosAzure), the token delete and the reply texts.
' The service addresses, the secret and IP fragments, the tenant, the commune and the employee's rut are settings.
Partial Public Class frmPrincipal
    Private ipLocalParte1 As String = My.Settings.ipLocalParte1
    Private ipLocalParte2 As String = My.Settings.ipLocalParte2
    Private secretoParte1 As String = My.Settings.secretoParte1
    Private secretoParte2 As String = My.Settings.secretoParte2
    Private codigoComuna As String = My.Settings.codigoComuna
    Private AnchoForm As Double
    Private AltoForm As Double

    ''' <summary>Creates the controls and hands the helpers built by the constructors to the names lanzarPrincipal and the handlers read.</summary>
    Private Sub CargarDatos()
        InitializeComponent()
        ' The new-query inputs the designer hides are shown here, before the window exists (a TextBox first shown
        ' during Load stays undrawn under Mono).
        For Each c As Control In New Control() {txtEmail, txtConsulta, cmdEnviar, PictureBox2, Label9, lblWhatsApp}
            c.Visible = True
        Next
        conBD = cnnPrincipal
        conector = bd
        colorea = colores
        cd = colores
        redi = ajusteTamaño
        idiomaa = sIdioma
        nomUsuario = Environment.UserName
    End Sub

    Private Sub AbroConexionPrincipal()
        cnnPrincipal = New OleDbConnection(My.Settings.CadenaConexionAsistencia)
        cnnPrincipal.Open()
    End Sub

    Private Sub CambiarTamaño(ByVal form As Control, ByVal anchoAnt As Double, ByVal altoAnt As Double, ByVal anchoNuevo As Double, ByVal altoNuevo As Double, ByVal grabar As Boolean)
        ajusteTamaño.CambiarTamaño(form, anchoAnt, altoAnt, anchoNuevo, altoNuevo, grabar)
    End Sub

    ''' <summary>Brings the new-query and history panels (parked off screen by the designer) side by side into view and loads the list.</summary>
    Private Sub PrepararPaneles()
        pnlNuevaConsultaAzure.SetBounds(10, 95, 692, 730)
        lblEstadoAzure.SetBounds(30, 502, 640, 78)
        pnlWhatsAzure.Location = New Point(30, 645)
        pnlHistorialAzure.SetBounds(pnlNuevaConsultaAzure.Right + 10, 95, frHijo.ClientSize.Width - pnlNuevaConsultaAzure.Right - 20, 730)
        Dim ancho As Integer = pnlHistorialAzure.ClientSize.Width - 26
        btnActualizarAzure.SetBounds(13 + ancho - 300, 80, 300, 31)
        dgvConsultasAzure.SetBounds(13, 117, ancho, 400)
        lblDetalleAzure.SetBounds(13, 527, ancho, 20)
        txtRespuestaAzure.SetBounds(13, 552, ancho, 160)
        NuevaConsultaAzure()
        IniciarVistaPrevia(False)
    End Sub

    Private Sub HabilitarControles(ByVal habilitar As Boolean)
        txtEmail.Enabled = habilitar
        txtConsulta.Enabled = habilitar
        cmdEnviar.Enabled = habilitar
    End Sub

    Private Function ObtenerRut() As String
        Return My.Settings.RutFuncionario
    End Function

    Private Function ObtenerTenantId() As String
        Return My.Settings.TenantId
    End Function

    ''' <summary>Refresh from the button (manual, failures shown) or the timer (silent).</summary>
    Private Async Sub IniciarVistaPrevia(ByVal manual As Boolean)
        Await ConsultarUltimaActualizacion(manual)
    End Sub

    Private Async Function ConsultarUltimaActualizacion(ByVal manual As Boolean) As Task
        btnActualizarAzure.Enabled = False
        Try
            Await ProcesarRegistrosAzure()
        Catch ex As Exception
            If manual Then MessageBox.Show(My.Resources.FalloConsulta & vbNewLine & ex.Message, My.Resources.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            btnActualizarAzure.Enabled = True
        End Try
    End Function

    ''' <summary>Asks the call-centre service for this employee's queries and fills the list, one row a query (its Tag holds it).</summary>
    Private Async Function ProcesarRegistrosAzure() As Task
        Dim texto As String
        Using cliente As New Net.WebClient
            cliente.Encoding = System.Text.Encoding.UTF8
            texto = Await cliente.DownloadStringTaskAsync(New Uri(My.Settings.UrlCallCenter & "?rut=" & Uri.EscapeDataString(ObtenerRut().Trim)))
        End Using
        Dim doc As XDocument = XDocument.Parse(texto)
        dgvConsultasAzure.Rows.Clear()
        For Each c As XElement In doc.Root.Elements()
            Dim objConsulta As New ConsultaAzure With {.noConsultaAzure = CLng(c.Attribute("numero")), .TokenID = CStr(c.Attribute("token")),
                .estadoYAccionConsultaAzure = CStr(c.Attribute("estado")), .consulta = CStr(c.Attribute("consulta")), .respuestaAzure = CStr(c.Attribute("respuesta"))}
            objConsulta.ConsultaID = objConsulta.noConsultaAzure
            objConsulta.codUsuario_SF = objConsulta.noConsultaAzure
            DevuelveFechasAzure(CStr(c.Attribute("fecha")), objConsulta)
            Dim fila As Integer = dgvConsultasAzure.Rows.Add(objConsulta.noConsultaAzure, objConsulta.Fecha, objConsulta.Hora, objConsulta.consulta, ObtenerTextoEstadoConsulta(objConsulta.estadoYAccionConsultaAzure))
            dgvConsultasAzure.Rows(fila).Tag = objConsulta
        Next
        HabilitarControles(True)
    End Function

    Private Function ObtenerTextoEstadoConsulta(ByVal estado As String) As String
        Select Case UCase(estado)
            Case "PENDIENTE" : Return "Pendiente"
            Case "RESPONDIDA" : Return "Respondida"
            Case "ACTUALIZADA" : Return "Actualizada"
            Case Else : Return estado
        End Select
    End Function

    ''' <summary>After a query is in, the query type can be chosen again and the list shows it.</summary>
    Private Async Function habilitarPanelCategorias(ByVal enabled As Boolean) As Task
        Panel1.Enabled = enabled
        If enabled Then Await ConsultarUltimaActualizacion(False)
    End Function

    Private Async Function BorrarRegistroToken(ByVal consulta As Consulta) As Task
        Dim strUrl As String = My.Settings.UrlToken & "?id=" & Uri.EscapeDataString(consulta.TokenID) & "&tenantId=" & Uri.EscapeDataString(ObtenerTenantId().Trim()) & "&secreto=" & Uri.EscapeDataString((secretoParte1 & secretoParte2).Trim())
        Try
            Dim xml As XDocument
            Using cliente As New Net.WebClient()
                xml = XDocument.Parse(Await cliente.UploadStringTaskAsync(New Uri(strUrl), "DELETE", ""))
            End Using
            If xml.Root Is Nothing OrElse CStr(xml.Root.Attribute("resultado")) <> "0" Then
                Throw New ApplicationException(ObtenerMensajeError(xml, "Ha ocurrido el error {0}. Para mas información pregunte en el comité de Asistencia."))
            End If
            Await ConsultarUltimaActualizacion(True)
        Catch ex As Exception
            MessageBox.Show("Error al borrar el registro: " & ex.Message, "Admin Pass Asistencia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Function ObtenerMensajeError(ByVal xml As XDocument, ByVal formato As String) As String
        Return String.Format(formato, If(xml.Root Is Nothing, "", CStr(xml.Root.Attribute("resultado"))))
    End Function

    ''' <summary>The text a reply carries under the given name, as an attribute of its root or as an element.</summary>
    Private Function DatosResultadoXML(ByVal doc As XDocument, ByVal nombre As String) As String
        If doc.Root Is Nothing Then Return ""
        If doc.Root.Attribute(nombre) IsNot Nothing Then Return doc.Root.Attribute(nombre).Value
        Dim elemento As XElement = doc.Root.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(elemento Is Nothing, "", elemento.Value)
    End Function

    Private Function ConsultarCallCenterTecnico(ByVal ex As Net.WebException) As String
        Return My.Resources.FalloConsulta & vbNewLine & ex.Message
    End Function
End Class
