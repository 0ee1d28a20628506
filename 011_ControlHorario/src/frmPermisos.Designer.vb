Partial Public Class frmPermisos

    'The plainest working layout of the declared controls: the permissions tree and its options, and the password
    'change panel in the same place (shown by cmdCambiarContraseña).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.tmrIdiomas = New System.Windows.Forms.Timer()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.lblInfo_bandera = New System.Windows.Forms.Label() : Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.frHijo = New System.Windows.Forms.Panel() : Me.frHijo.Name = "frHijo"
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel() : Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.lblTitulo = New System.Windows.Forms.Label() : Me.lblTitulo.Name = "lblTitulo"
        Me.Bandera = New System.Windows.Forms.PictureBox() : Me.Bandera.Name = "Bandera"
        Me.fr_botones = New System.Windows.Forms.Panel() : Me.fr_botones.Name = "fr_botones"
        Me.cmd_Ayuda = New System.Windows.Forms.Button() : Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Salir = New System.Windows.Forms.Button() : Me.cmd_Salir.Name = "cmd_Salir"
        Me.ImagenTitulo = New System.Windows.Forms.Button() : Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.Frame4 = New System.Windows.Forms.Panel() : Me.Frame4.Name = "Frame4"
        Me.lbIdiomas = New System.Windows.Forms.ListBox() : Me.lbIdiomas.Name = "lbIdiomas"
        Me.fr_Zoom4 = New System.Windows.Forms.Button() : Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom3 = New System.Windows.Forms.Button() : Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom2 = New System.Windows.Forms.Button() : Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom1 = New System.Windows.Forms.Button() : Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_cabecera = New System.Windows.Forms.Panel() : Me.fr_cabecera.Name = "fr_cabecera"
        Me.Label1 = New System.Windows.Forms.Label() : Me.Label1.Name = "Label1"
        Me.trvPermisos = New System.Windows.Forms.TreeView() : Me.trvPermisos.Name = "trvPermisos"
        Me.Panel1 = New System.Windows.Forms.Panel() : Me.Panel1.Name = "Panel1"
        Me.CheckBox2 = New System.Windows.Forms.CheckBox() : Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox1 = New System.Windows.Forms.CheckBox() : Me.CheckBox1.Name = "CheckBox1"
        Me.cmdAplicarCambios = New System.Windows.Forms.Button() : Me.cmdAplicarCambios.Name = "cmdAplicarCambios"
        Me.Button2 = New System.Windows.Forms.Button() : Me.Button2.Name = "Button2"
        Me.lblCambios = New System.Windows.Forms.Label() : Me.lblCambios.Name = "lblCambios"
        Me.cmdCambiarContraseña = New System.Windows.Forms.Button() : Me.cmdCambiarContraseña.Name = "cmdCambiarContraseña"
        Me.frCambioContraseñas = New System.Windows.Forms.Panel() : Me.frCambioContraseñas.Name = "frCambioContraseñas"
        Me.txtAntigua = New System.Windows.Forms.TextBox() : Me.txtAntigua.Name = "txtAntigua"
        Me.Label2 = New System.Windows.Forms.Label() : Me.Label2.Name = "Label2"
        Me.Panel4 = New System.Windows.Forms.Panel() : Me.Panel4.Name = "Panel4"
        Me.cmdCancelar = New System.Windows.Forms.Button() : Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdAceptar = New System.Windows.Forms.Button() : Me.cmdAceptar.Name = "cmdAceptar"
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel() : Me.fr_SeparacionH2.Name = "fr_SeparacionH2"
        Me.Label5 = New System.Windows.Forms.Label() : Me.Label5.Name = "Label5"
        Me.Panel5 = New System.Windows.Forms.Panel() : Me.Panel5.Name = "Panel5"
        Me.Label6 = New System.Windows.Forms.Label() : Me.Label6.Name = "Label6"
        Me.txtConfirmacion = New System.Windows.Forms.TextBox() : Me.txtConfirmacion.Name = "txtConfirmacion"
        Me.Label4 = New System.Windows.Forms.Label() : Me.Label4.Name = "Label4"
        Me.txtNueva = New System.Windows.Forms.TextBox() : Me.txtNueva.Name = "txtNueva"
        Me.Label3 = New System.Windows.Forms.Label() : Me.Label3.Name = "Label3"
        Me.Button1 = New System.Windows.Forms.Button() : Me.Button1.Name = "Button1"
        Me.Panel6 = New System.Windows.Forms.Panel() : Me.Panel6.Name = "Panel6"
        Me.Label7 = New System.Windows.Forms.Label() : Me.Label7.Name = "Label7"
        Me.cmdAyudaHtml = New System.Windows.Forms.Button() : Me.cmdAyudaHtml.Name = "cmdAyudaHtml"
        Me.SuspendLayout()
        Cabecera(Me, fr_cabecera, lblTitulo, "Permisos de ", ImagenTitulo, Bandera, {fr_Zoom1, fr_Zoom2, fr_Zoom3, fr_Zoom4},
                 {LblInfo_Zoom1, LblInfo_Zoom2, LblInfo_Zoom3, LblInfo_Zoom4, lblInfo_bandera}, Frame4, lbIdiomas)
        Poner(frHijo, Label1, 10, 10, 600, 25, "Permisos del empleado")
        Poner(frHijo, trvPermisos, 10, 40, 600, 430) : trvPermisos.CheckBoxes = True
        Poner(frHijo, fr_SeparacionH1, 615, 40, 3, 430)
        Poner(frHijo, Panel1, 625, 40, 370, 430)
        Poner(Panel1, CheckBox1, 10, 10, 350, 30, "Permisos predeterminados")
        Poner(Panel1, CheckBox2, 10, 45, 350, 30, "Todos los permisos")
        Poner(Panel1, Button2, 10, 90, 350, 50, "Quitar todos")
        Poner(Panel1, cmdAplicarCambios, 10, 150, 350, 50, "Aplicar cambios")
        Poner(Panel1, lblCambios, 10, 205, 350, 25, "Cambios guardados") : lblCambios.Visible = False
        Poner(Panel1, cmdCambiarContraseña, 10, 250, 350, 50, "Cambiar contraseña")
        Poner(frHijo, frCambioContraseñas, 10, 10, 985, 460) : frCambioContraseñas.Visible = False
        Poner(frCambioContraseñas, Label5, 10, 10, 500, 25, "Cambio de contraseña")
        Poner(frCambioContraseñas, fr_SeparacionH2, 10, 40, 500, 3)
        Poner(frCambioContraseñas, Panel4, 10, 50, 500, 260)
        Poner(Panel4, Label2, 0, 10, 180, 24, "Contraseña actual") : Poner(Panel4, txtAntigua, 190, 8, 300, 24)
        Poner(Panel4, Label3, 0, 50, 180, 24, "Nueva contraseña") : Poner(Panel4, txtNueva, 190, 48, 300, 24)
        Poner(Panel4, Label4, 0, 90, 180, 24, "Confirmación") : Poner(Panel4, txtConfirmacion, 190, 88, 300, 24)
        Poner(Panel4, cmdAceptar, 190, 140, 140, 50, "Aceptar") : Poner(Panel4, cmdCancelar, 350, 140, 140, 50, "Cancelar")
        Poner(frCambioContraseñas, Panel5, 520, 50, 400, 60)
        Poner(Panel5, Label6, 0, 0, 400, 60, "La nueva contraseña se escribe dos veces.")
        Poner(frCambioContraseñas, Panel6, 10, 320, 500, 40) : Panel6.Visible = False
        Poner(Panel6, Label7, 0, 0, 500, 40, "La contraseña se ha cambiado.")
        Poner(frCambioContraseñas, Button1, 10, 370, 140, 50, "Volver")
        For Each caja As TextBox In {txtAntigua, txtNueva, txtConfirmacion}
            caja.PasswordChar = "*"c
        Next
        Poner(fr_botones, cmd_Salir, 880, 8, 110, 45, "Salir")
        Poner(fr_botones, cmd_Ayuda, 760, 8, 110, 45, "Ayuda")
        Poner(fr_botones, cmdAyudaHtml, 640, 8, 110, 45, "Ayuda web")
        Pie(Me, "frmPermisos", 1005, 600, frHijo, fr_botones, fr_cabecera)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>Creates the window's panels (the layout above) before lanzarPrincipal colours them.</summary>
    Private Sub Panels_de_colores()
        InitializeComponent()
    End Sub

    ''' <summary>The maximised window is rescaled, as frmPrincipal does.</summary>
    Private Sub OnResize(sender As Object, e As EventArgs) Handles Me.Resize
        If WindowState <> FormWindowState.Maximized OrElse SessionData.MiResolucion Is Nothing Then Exit Sub
        Dim anterior As Size = Size
        Size = New Size(CInt(SessionData.Width_Form_Actual), CInt(SessionData.Height_Form_Actual))
        SessionData.MiResolucion.CambiarTamaño(Me, Width, Height, anterior.Width, anterior.Height, True)
        SessionData.Width_Form_Actual = Width
        SessionData.Height_Form_Actual = Height
    End Sub

End Class
