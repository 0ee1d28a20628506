' Sends one plain-text email built from values captured by the constructor: sender account and
' name, server, subject, body, recipients and attachment file paths. Enviar builds the SMTP client
' and message, sends it and releases both whatever happens. On failure a message box offers a
' retry, and the return value carries that choice while Enviado records success.
Imports System.Net
Imports System.Net.Mail

Public Class Envio
    Dim reloj As System.Threading.Timer
    Private usuario As String
    Private password As String
    Private servidor As String
    Private listaAdjuntos As List(Of String)
    Private mensaje As String
    Private asunto As String
    Private destinatarios As String
    Private nomRemitente As String
    ''' <summary>True once the message has been handed to the server.</summary>
    Public Enviado As Boolean
    ''' <summary>
    ''' Only stores the arguments; nothing is checked or connected until Enviar runs.
    ''' </summary>
    Public Sub New(ByVal nomRemitente As String, ByVal usuario As String, ByVal password As String, ByVal servidor As String, ByVal asunto As String, ByVal mensaje As String, ByVal destinatarios As String, ByVal listaAdjuntos As List(Of String))
        Me.usuario = usuario
        Me.password = password
        Me.servidor = servidor
        Me.listaAdjuntos = listaAdjuntos
        Me.mensaje = mensaje
        Me.asunto = asunto
        Me.destinatarios = destinatarios
        Me.nomRemitente = nomRemitente
    End Sub
    ''' <summary>
    ''' Returns True only when sending failed and the user picked Retry, so a caller can repeat
    ''' while it gets True; a successful send returns False and sets Enviado instead.
    ''' </summary>
    Public Function Enviar() As Boolean
        Dim dev As Boolean = False
        Dim Mail As New MailMessage() ' mensaje 
        Dim client As New SmtpClient() ' servidor smtp
        Try
            client.Credentials = New System.Net.NetworkCredential(Me.usuario, Me.password)
            ' The local setting replaces the stored server permanently, so later calls on this
            ' object keep using it.
            If My.Settings.ServidorSmtpLocal <> "" Then Me.servidor = My.Settings.ServidorSmtpLocal
            client.Host = Me.servidor
            client.Port = 587
            client.EnableSsl = True
            ' On this machine a setting points the server at the local SMTP stand-in (plain SMTP).
            If My.Settings.ServidorSmtpLocal <> "" Then
                client.Port = My.Settings.PuertoSmtpLocal
                client.EnableSsl = False
            End If

            ' Several addresses may be given separated by ";" (as frmEnvio joins them) or ","; blind
            ' copy keeps them hidden from each other.
            Mail.Bcc.Add(Replace(Me.destinatarios, ";", ","))

            Mail.From = New MailAddress(Me.usuario, Me.nomRemitente, System.Text.Encoding.UTF8)
            Mail.Subject = Me.asunto
            Mail.SubjectEncoding = System.Text.Encoding.UTF8

            Mail.Body = Me.mensaje
            Mail.BodyEncoding = System.Text.Encoding.UTF8

            Mail.Priority = MailPriority.Normal

            Mail.IsBodyHtml = False

            ' An empty list sends no attachments; a file that cannot be opened throws here and
            ' ends in the retry prompt.
            For Each fichero As String In Me.listaAdjuntos
                Dim adjunto As Attachment
                adjunto = New Attachment(fichero)
                Mail.Attachments.Add(adjunto)
            Next

            client.Send(Mail)
            Enviado = True
        Catch ex As Exception
            If (MsgBox("Error al enviar los mensajes por e-mail" & vbCrLf & " ¿Deseas reintentarlo?", vbRetryCancel, "Error") = vbRetry) Then
                dev = True
            End If
        Finally
            ' Runs after success or failure; disposing the message also releases the attachments'
            ' file handles.
            Mail.Dispose()
            client.Dispose()
        End Try
        Return dev
    End Function
End Class
