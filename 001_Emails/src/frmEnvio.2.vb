' Runs the email-sending form. On load it opens the database connection and reads the stored
' sender account; if none is stored it asks for one in a configuration dialog and closes the form
' if that is cancelled. The sender user, password and SMTP server are held in StringFieldOne,
' StringFieldTwo and StringFieldThree, which loading, the dialog and the save button all write.
' Attachments collect in AttachmentList, and the send button swaps the compose panel for a
' confirmation panel showing the address count.
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Threading
Imports Avisos
Imports Emails.Generated

Partial Public Class frmEnvio
    Inherits System.Windows.Forms.Form

#Region " Propiedades locales "
    Friend WithEvents tmrAdvertencias As System.Windows.Forms.Timer
    Friend WithEvents lblFin As System.Windows.Forms.Label
    Friend WithEvents lblCuentaEnvios As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCorreo As System.Windows.Forms.Label
    Friend WithEvents txtNomRemitente As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkCondiciones As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBorrarArchivo As System.Windows.Forms.Button
    Friend WithEvents cmdAyudaHtml As System.Windows.Forms.Button
    Friend WithEvents mThreadCarga As Thread
#End Region

#Region " Métodos de la clase "
    ''' <summary>
    ''' The connection must exist before LoadSenderSettings, which queries it. If nothing is
    ''' configured, the dialog's OK copies user, password and server into the shared fields, and any
    ''' other result closes the form; the dialog is disposed either way.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DatabaseConnection = New Utilidades.ConexionBD(gFullFileNameBD)
        If LoadSenderSettings() = gNumeroCero Then
            Dim frmEmail As New frmConfigEmail(gFullFileNameBD, gTitulo, gFicheroAyuda, gclsAyudas, gObjRegistro, True)
            If frmEmail.ShowDialog = Windows.Forms.DialogResult.OK Then
                StringFieldOne = frmEmail._savedUser
                StringFieldTwo = frmEmail._savedPassword
                StringFieldThree = frmEmail._savedServer
                txtRemitente.Text = StringFieldOne
            Else
                ' Execution carries on after this call, so the attachment list and label texts
                ' below are still set even when the form is closing.
                CloseForm(cmd_Salir, System.EventArgs.Empty)
            End If
            frmEmail.Dispose()
        End If
        'Crear lista para adjuntos
        AttachmentList = New List(Of String)
        If gProveedorBD.Contains(gStrAccessProveedor) Then
            ' Replace changes nothing if a label lacks " (*.accdb)", so this is harmless to
            ' repeat.
            Label18.Text = Replace(Label18.Text, " (*.accdb)", " (*.xlsx)")
            Label12.Text = Replace(Label12.Text, " (*.accdb)", " (*.xlsx)")
        End If
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The help file name is the title lowercased with its spaces removed, e.g. "Envio Emails"
    ''' gives "envioemails", between the help folder and the help extension.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click, cmdAyudaHtml.Click
        Dim strSubTopico As String = ""
        ' The first comparison is evaluated first, so the subtopic is set only when the provider
        ' differs from the Access one.
        If gProveedorBD = gStrAccessProveedor = False Then
            strSubTopico = sDevEmailsEnvioLOCAL
        End If
        gclsAyudas.AbrirAyuda(strSubTopico, Application.StartupPath & sCarpetaAyudas & LCase(Replace(lblTitulo.Text, " ", "")) & sEXTAyudasAyuda)
    End Sub

    ''' <summary>
    ''' Reads only the first row. Null columns become empty strings, and the account counts as
    ''' configured only when both user and password are non-empty. The reader is closed whether or
    ''' not a row was found, and the sender name is filled in every case.
    ''' </summary>
    Private Function LoadSenderSettings() As Boolean
        Dim bEstaConfigurado As Boolean = gCERO
        Dim Consulta As String = sSQL_EmailEnvios
        Dim BD As OleDbDataReader = DatabaseConnection.ConsultaBD(Consulta)
        If BD.Read = gTRUE Then
            StringFieldOne = IIf(IsDBNull(BD.Item("usuario")), "", BD.Item("usuario"))
            StringFieldTwo = IIf(IsDBNull(BD.Item("password")), "", BD.Item("password"))
            If StringFieldOne.Length > gCERO And StringFieldTwo.Length > gCERO Then
                LoadSmtpServer(StringFieldOne)
                Me.txtUsuario.Text = StringFieldOne
                Me.txtContraseña.Text = StringFieldTwo
                Me.txtRemitente.Text = StringFieldOne
                Me.lblCorreo.Text = StringFieldOne
                bEstaConfigurado = gTRUE
            End If
        End If
        BD.Close()
        txtNomRemitente.Text = gCurrentCliente
        Return bEstaConfigurado
    End Function

    Private Sub SaveCredentials(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        If txtUsuario.Text.Length > gCERO And txtContraseña.Text.Length > gCERO Then
            Dim Consulta As String = sSQL_EmailEnvios
            Dim BD As OleDbDataReader = DatabaseConnection.ConsultaBD(Consulta)
            ' Only whether a row exists matters, so the reader is closed before any write goes
            ' through the same connection.
            Dim bExisteFila As Boolean = BD.Read
            BD.Close()
            If bExisteFila = gTRUE Then
                Dim sSET As String
                ' Single quotes are doubled so the values sit inside SQL string literals, e.g.
                ' O'Neil becomes O''Neil.
                sSET = sSQL_Ins_Config_Usuario & Replace(txtUsuario.Text, "'", "''") & "'"
                sSET = sSET & sSQL_Ins_Config_Pass & Replace(txtContraseña.Text, "'", "''") & "'"
                Dim StrSetURL As String = sSQL_EmailEnvios_SET_URL
                DatabaseConnection.Update_BD_Local(BD_Email_Envios, sSET, "", gTRUE, StrSetURL, gFALSE, "", "", "", gVERDADERO)
            Else 'si no se tiene usuario y contraseña se inserta
                DatabaseConnection.GrabacionBD(sSQL_Ins_Config_Proveedor & Replace(txtUsuario.Text, "'", "''") & sSQL_Ins_Config_Usuario_Pass & Replace(txtContraseña.Text, "'", "''") & sSQL_Ins_Config_Url)
            End If
            StringFieldOne = txtUsuario.Text
            StringFieldTwo = txtContraseña.Text
            ' Only Gmail and Outlook addresses pick a host here; any other domain keeps the server
            ' already set from loading or the dialog.
            If StringFieldOne.Contains("@gmail.com") Then
                StringFieldThree = "smtp.gmail.com"
            ElseIf StringFieldOne.Contains("@outlook.com") Then
                StringFieldThree = "smtp-mail.outlook.com"
            End If
            txtRemitente.Text = StringFieldOne
            frPedirUsuario.Visible = gFALSE
            Panel1.Visible = gFALSE
            Panel2.Visible = gTRUE
        End If
    End Sub

    ''' <summary>
    ''' Moving the credential frame onto Panel1's position makes it appear in that spot the next
    ''' time it is shown.
    ''' </summary>
    Private Sub ResetPanelLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frPedirUsuario.Visible = gFALSE
        Panel1.Visible = gFALSE
        Panel2.Visible = gTRUE
        frPedirUsuario.Location = Panel1.Location
    End Sub

    Private Sub OnSenderGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsunto.GotFocus, txtDirecciones.GotFocus, txtContraseña.GotFocus, txtUsuario.GotFocus, txtNomRemitente.GotFocus
        ' The parameter is typed Object, so BackColor is bound at run time; every control wired to
        ' these two handlers is a text box.
        sender.BackColor = ColorPalette.ObtenerColor_Foco
    End Sub

    Private Sub OnSenderLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsunto.LostFocus, txtDirecciones.LostFocus, txtContraseña.LostFocus, txtUsuario.LostFocus, txtNomRemitente.LostFocus
        sender.BackColor = ColorPalette.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so the subject box takes focus only once the form is visible.
    ''' </summary>
    Private Sub FocusSubject(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtAsunto.Focus()
    End Sub

    ''' <summary>
    ''' Each selection appends one full path to AttachmentList, while the label shows only file
    ''' names joined by " y ", e.g. "a.xlsx" then "b.pdf" gives "a.xlsx y b.pdf".
    ''' </summary>
    Private Sub AttachFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjuntarArchivo.Click
        OpenFileDialog1.Title = "Seleccionar fichero(s) a enviar"
        OpenFileDialog1.DefaultExt = ".xls o xlsx"
        OpenFileDialog1.Filter = "Todos los archivos (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 3
        Dim archivo As Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()
        If archivo = Windows.Forms.DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            Try
                Dim strArchivo As String = OpenFileDialog1.FileName
                AttachmentList.Add(strArchivo)
                lblNomAdjuntos.Text = IIf(lblNomAdjuntos.Text.Length > gCERO, lblNomAdjuntos.Text & " y ", "") & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                'Visualizar el boton borrar archivo
                cmdBorrarArchivo.Visible = gVERDADERO
            Catch ex As Exception
                MessageBox.Show("Todos los ficheros" & " están deshabilitados para su visualización", "Seleccionar fichero(s) a enviar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The confirmation frame takes the compose panel's place. The confirm button is shown again
    ''' and lblFin hidden, so an earlier finished state does not carry over; the warning timer
    ''' starts here.
    ''' </summary>
    Private Sub ShowConfirmationPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        _childPanel.Visible = gFALSE
        fr_botones.Visible = gFALSE
        frConfirmacionEnvio.Location = _childPanel.Location
        frConfirmacionEnvio.Visible = gVERDADERO
        tmrAdvertencias.Enabled = gTRUE
        lblNumEnvios.Text = CStr(AddressList.Count)
        lblTiempoEspera.Text = EstimatedTimeText()
        cmdConfirmar.Visible = gVERDADERO
        lblFin.Visible = gFALSE
    End Sub

#End Region
End Class
