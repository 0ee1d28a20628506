' Configures the account used to send e-mail: it loads the stored user and password, lets the user
' edit them with a public or private choice and a server, and saves them through ConexBD. The
' constructor fills the shared Theme settings before lanzarPrincipal builds, colours, resizes and
' translates the controls, so that order must be kept. Saving goes through a warnings panel and a
' conditions checkbox before the save button shows again. After a save, the _saved fields keep the
' values for code that holds the form.
Imports Utilidades
Imports Emails.Generated

Public Class frmConfigEmail

    ''' <summary>
    ''' Starts True, but every call to the constructor replaces it with the optional argument, which
    ''' defaults to False.
    ''' </summary>
    Dim cuadroDialogo As Boolean = True
    Private libUtilidades As Utilidades.Utilidades1
    Dim mbAcceso As Boolean = True

    Public servidor As String

    ''' <summary>
    ''' Created as the object is built, from Theme.Conexion as it stands then; the constructor body
    ''' sets no connection.
    ''' </summary>
    Private ConexBD As New Utilidades.ConexionBD(Theme.Conexion)

    ''' <summary>
    ''' Filled only by a successful save, so they stay Nothing after a cancel.
    ''' </summary>
    Friend _savedUser As String
    Friend _savedPassword As String
    Friend _savedServer As String

    Public Sub New(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String _
                   , ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String, Optional ByVal _cuadroDialogo As Boolean = False)
        MyBase.New()
        Me.cuadroDialogo = _cuadroDialogo
        Theme.Disco = disco
        Theme.ProcesoSeleccionado = proc
        Theme.ColorPalette = New Colorear(Theme.Conexion, Theme.Disco, Theme.ProcesoSeleccionado, _
                                         System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "-" & _
                                         Me.GetType.ToString())
        Theme.LibRedimension = tamaño
        Theme.idiomaTraducir = idiomaTrad
        Theme.base_trabajo = Theme.Disco & Theme.ProcesoSeleccionado
        lanzarPrincipal()
        ' The handlers are attached after lanzarPrincipal has run InitializeComponent, because
        ' before that txtUsuario does not exist yet.
        AddHandler Me.Load, AddressOf frmConfigEmail_Load
        AddHandler txtUsuario.TextChanged, AddressOf txtUsuario_TextChanged
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()
        Theme.ColorPalette.ColorearFormulario(Me)
        Theme.LibRedimension.ObtenerDimensiones(Theme.anchoRedimension, Theme.altoRedimension)
        ' ObtenerDimensiones fills the shared width and height; this form's size then replaces
        ' them.
        Theme.LibRedimension.CambiarTamaño(Me, Me.Width, Me.Height, Theme.anchoRedimension, Theme.altoRedimension, True)
        Theme.anchoRedimension = Me.Width : Theme.altoRedimension = Me.Height
        Me.traducirFormulario()
        Theme.colorfuentesinfocus = Theme.ColorPalette.Obtenercolorletra
        Theme.colorbordesinfocus = cmdSalir.FlatAppearance.BorderColor
    End Sub
    Private Sub traducirFormulario()
        ' Only a language other than es-ES loads translations, so es-ES keeps the designer texts.
        If Theme.idiomaTraducir <> "es-ES" Then
            Theme.LibIdiomas = New Idiomas
            Theme.LibIdiomas.TraducirFormulario(Theme.Conexion, Me)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' User and password must be filled, and the server too unless the account is public,
        ' whose server box stays hidden; otherwise nothing is saved and no message is shown.
        If txtUsuario.Text.Length > 0 And txtContraseña.Text.Length > 0 And (optPublico.Checked Or txtServidor.Text.Length > 0) Then
            Dim publico As Boolean = optPublico.Checked
            Dim registros As Integer = ConexBD.GrabacionBD("")
            ' Single quotes are doubled, the usual escaping inside a quoted SQL text value, and
            ' the public choice is sent as 1 or 0.
            registros = ConexBD.GrabacionBD("" & txtUsuario.Text.Replace("'", "''") & "" & txtContraseña.Text.Replace("'", "''") & "" & IIf(publico, 1, 0) & "")
            _savedUser = txtUsuario.Text
            _savedPassword = txtContraseña.Text
            registros = ConexBD.GrabacionBD("")
            ' The server text is saved for both account types, even when its box is hidden.
            registros = ConexBD.GrabacionBD("" & txtServidor.Text.Replace("'", "''") & "")
            _savedServer = txtServidor.Text
            Button1.Visible = False
            tmrInfoGuardado.Enabled = True
            ' Without a dialog caller, the form just closes and DialogResult is left unset.
            If cuadroDialogo Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' The first press only closes the warnings panel and brings back the save button; a second
        ' press cancels the form.
        If frAdvertencias.Visible Then
            frAdvertencias.Visible = False
            Button1.Visible = True
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub cmdAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAyuda.Click, cmdAyudaHtml.Click
        ' Turned off so the help window can open above this form.
        Me.TopMost = False
        Dim archivoAyuda As String = ""
        If Theme.aplicacion = "" Then archivoAyuda = ""
        Theme.LibRedimension.AbrirAyuda(archivoAyuda, Application.StartupPath & "")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        frAdvertencias.Visible = True
        Button1.Visible = False
    End Sub

    Private Sub chkCondiciones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCondiciones.CheckedChanged
        ' Unchecking does not hide the button again.
        If chkCondiciones.Checked Then Button1.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the stored sender account, as frmEnvio.LoadSenderSettings reads it.
    ''' </summary>
    Private Sub frmConfigEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim BD As System.Data.OleDb.OleDbDataReader = ConexBD.ConsultaBD(sSQL_EmailEnvios)
        If BD.Read Then
            ' Only the first row is read, and a null field shows as empty text. Setting the user
            ' also raises TextChanged, which copies it into lblCorreo.
            txtUsuario.Text = IIf(IsDBNull(BD.Item("usuario")), "", BD.Item("usuario"))
            txtContraseña.Text = IIf(IsDBNull(BD.Item("password")), "", BD.Item("password"))
        End If
        BD.Close()
    End Sub

    Private Sub txtUsuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblCorreo.Text = txtUsuario.Text
    End Sub

    Private Sub tmrInfoGuardado_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInfoGuardado.Tick
        lblInfoGuardado.Visible = False
    End Sub

    Private Sub optPublico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPublico.CheckedChanged
        Label3.Visible = False
        txtServidor.Visible = False
    End Sub

    Private Sub txtServidor_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServidor.VisibleChanged
        Label10.Visible = txtServidor.Visible
    End Sub

    Private Sub optPrivado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrivado.CheckedChanged
        Label3.Visible = True
        txtServidor.Visible = True
    End Sub

End Class
