Imports System.Configuration
Imports System.Net.Mail
Imports Utilidades

''' <summary>
''' The support / renewal request: name, e-mail, reason and authorisation code go by mail to the support address (the
''' mail server and address are settings: App.config).
''' </summary>
Partial Public Class frmSolicitar

    Private Sub lanzarPrincipal()
        InitializeComponent()
        AppSession.SessionData.cd = New Colorear(AppSession.SessionData.Conexion, AppSession.SessionData.Disco, AppSession.SessionData.Proceso, Reflection.Assembly.GetExecutingAssembly().GetName().Name & " - " & Me.GetType().ToString)
        AppSession.SessionData.cd.ColorearFormulario(Me)
        For Each tecla As Button In PanelTeclado.Controls
            AddHandler tecla.Click, AddressOf Tecla_Click
        Next
        For Each caja As TextBox In {txtNombre, txtEmail, txtAutorizacion, txtOtros}
            AddHandler caja.GotFocus, Sub(s, e) _campoTexto = DirectCast(s, TextBox)
        Next
    End Sub

    Private Sub frmSolicitar_Load(sender As Object, e As EventArgs) Handles Me.Load
        _campoTexto = txtNombre
        rbRenovacion.Checked = True
        AppSession.SessionData.PonerIdioma(fr_Principal)
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        Escribir(_campoTexto, sender)
    End Sub

    Private Sub cmdEnvio_Click(sender As Object, e As EventArgs) Handles cmdEnvio.Click
        If txtNombre.Text.Trim = "" OrElse Not txtEmail.Text.Contains("@") Then
            lbladvertencia.Text = "Escriba su nombre y una dirección de correo."
            Exit Sub
        End If
        _valor = If(rbRenovacion.Checked, rbRenovacion.Text, If(rbCambioFormateo.Checked, rbCambioFormateo.Text, If(rbNuevaCompra.Checked, rbNuevaCompra.Text, txtOtros.Text)))
        lbladvertencia.Text = ""
        lblFin.Text = ""
        pgEspera.Value = 0
        frEspera.Visible = True
        tmrEspera.Start()
        Dim cuerpo As String = "Nombre: " & txtNombre.Text & vbCrLf & "Correo: " & txtEmail.Text & vbCrLf & "Motivo: " & _valor & vbCrLf &
                               "Autorización: " & txtAutorizacion.Text & vbCrLf & "Equipo: " & AppSession.SessionData.Disco & AppSession.SessionData.Proceso
        Try
            Using servidor As New SmtpClient(ConfigurationManager.AppSettings("ServidorCorreo"), CInt(ConfigurationManager.AppSettings("PuertoCorreo")))
                servidor.Send(New MailMessage(txtEmail.Text, ConfigurationManager.AppSettings("CorreoSolicitudes"), "Solicitud: " & _valor, cuerpo))
            End Using
            lblFin.Text = "Solicitud enviada."
        Catch ex As Exception
            lblFin.Text = "No se ha podido enviar la solicitud: " & ex.Message
        End Try
    End Sub

    ''' <summary>Fills the bar while the waiting panel is up, then hides it.</summary>
    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick
        If pgEspera.Value < pgEspera.Maximum Then
            pgEspera.Value = Math.Min(pgEspera.Maximum, pgEspera.Value + 20)
        Else
            tmrEspera.Stop()
            frEspera.Visible = False
        End If
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblTitulo.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Close()
    End Sub

End Class
