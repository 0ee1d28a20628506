Partial Public Class frmSolicitar

    'The plainest working layout of the declared controls: the request (name, e-mail, reason, authorisation code),
    'the on-screen keyboard (its last three keys: space, delete, clear) and the waiting panel shown while sending.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Label4 = New Label() : Me.Label4.Name = "Label4"
        Me.Label7 = New Label() : Me.Label7.Name = "Label7"
        Me.GroupBox1 = New GroupBox() : Me.GroupBox1.Name = "GroupBox1"
        Me.Button13 = New Button() : Me.Button13.Name = "Button13"
        Me.Button10 = New Button() : Me.Button10.Name = "Button10"
        Me.Button14 = New Button() : Me.Button14.Name = "Button14"
        Me.Button9 = New Button() : Me.Button9.Name = "Button9"
        Me.Button15 = New Button() : Me.Button15.Name = "Button15"
        Me.Button16 = New Button() : Me.Button16.Name = "Button16"
        Me.Button17 = New Button() : Me.Button17.Name = "Button17"
        Me.Button5 = New Button() : Me.Button5.Name = "Button5"
        Me.Button2 = New Button() : Me.Button2.Name = "Button2"
        Me.Button21 = New Button() : Me.Button21.Name = "Button21"
        Me.Button22 = New Button() : Me.Button22.Name = "Button22"
        Me.Button34 = New Button() : Me.Button34.Name = "Button34"
        Me.lbladvertencia = New Label() : Me.lbladvertencia.Name = "lbladvertencia"
        Me.frEspera = New Panel() : Me.frEspera.Name = "frEspera"
        Me.lblinfo = New Label() : Me.lblinfo.Name = "lblinfo"
        Me.pgEspera = New ProgressBar() : Me.pgEspera.Name = "pgEspera"
        Me.lblFin = New Label() : Me.lblFin.Name = "lblFin"
        Me.Label5 = New Label() : Me.Label5.Name = "Label5"
        Me.frHijo = New Panel() : Me.frHijo.Name = "frHijo"
        Me.PanelTeclado = New Panel() : Me.PanelTeclado.Name = "PanelTeclado"
        Me.Button35 = New Button() : Me.Button35.Name = "Button35"
        Me.Button36 = New Button() : Me.Button36.Name = "Button36"
        Me.Button23 = New Button() : Me.Button23.Name = "Button23"
        Me.Button29 = New Button() : Me.Button29.Name = "Button29"
        Me.Button30 = New Button() : Me.Button30.Name = "Button30"
        Me.Button31 = New Button() : Me.Button31.Name = "Button31"
        Me.Button12 = New Button() : Me.Button12.Name = "Button12"
        Me.Button8 = New Button() : Me.Button8.Name = "Button8"
        Me.Button7 = New Button() : Me.Button7.Name = "Button7"
        Me.Button6 = New Button() : Me.Button6.Name = "Button6"
        Me.Button18 = New Button() : Me.Button18.Name = "Button18"
        Me.Button19 = New Button() : Me.Button19.Name = "Button19"
        Me.Button20 = New Button() : Me.Button20.Name = "Button20"
        Me.txtAutorizacion = New TextBox() : Me.txtAutorizacion.Name = "txtAutorizacion"
        Me.fr_Principal = New Panel() : Me.fr_Principal.Name = "fr_Principal"
        Me.fr_cabecera = New System.Windows.Forms.Panel() : Me.fr_cabecera.Name = "fr_cabecera"
        Me.Label1 = New Label() : Me.Label1.Name = "Label1"
        Me.rbNuevaCompra = New RadioButton() : Me.rbNuevaCompra.Name = "rbNuevaCompra"
        Me.txtEmail = New TextBox() : Me.txtEmail.Name = "txtEmail"
        Me.Label3 = New Label() : Me.Label3.Name = "Label3"
        Me.txtNombre = New TextBox() : Me.txtNombre.Name = "txtNombre"
        Me.Label2 = New Label() : Me.Label2.Name = "Label2"
        Me.NumberButton8 = New Button() : Me.NumberButton8.Name = "NumberButton8"
        Me.Button24 = New Button() : Me.Button24.Name = "Button24"
        Me.NumberButton9 = New Button() : Me.NumberButton9.Name = "NumberButton9"
        Me.Button25 = New Button() : Me.Button25.Name = "Button25"
        Me.NumberButton6 = New Button() : Me.NumberButton6.Name = "NumberButton6"
        Me.Button26 = New Button() : Me.Button26.Name = "Button26"
        Me.NumberButton5 = New Button() : Me.NumberButton5.Name = "NumberButton5"
        Me.Button27 = New Button() : Me.Button27.Name = "Button27"
        Me.Label9 = New Label() : Me.Label9.Name = "Label9"
        Me.Label6 = New Label() : Me.Label6.Name = "Label6"
        Me.NumberButton4 = New Button() : Me.NumberButton4.Name = "NumberButton4"
        Me.Button28 = New Button() : Me.Button28.Name = "Button28"
        Me.NumberButton1 = New Button() : Me.NumberButton1.Name = "NumberButton1"
        Me.NumberButton2 = New Button() : Me.NumberButton2.Name = "NumberButton2"
        Me.NumberButton3 = New Button() : Me.NumberButton3.Name = "NumberButton3"
        Me.NumberButton7 = New Button() : Me.NumberButton7.Name = "NumberButton7"
        Me.cmdEnvio = New Button() : Me.cmdEnvio.Name = "cmdEnvio"
        Me.Panel1 = New Panel() : Me.Panel1.Name = "Panel1"
        Me.txtOtros = New TextBox() : Me.txtOtros.Name = "txtOtros"
        Me.rbOtros = New RadioButton() : Me.rbOtros.Name = "rbOtros"
        Me.rbCambioFormateo = New RadioButton() : Me.rbCambioFormateo.Name = "rbCambioFormateo"
        Me.rbRenovacion = New RadioButton() : Me.rbRenovacion.Name = "rbRenovacion"
        Me.Button32 = New Button() : Me.Button32.Name = "Button32"
        Me.NumberButton0 = New Button() : Me.NumberButton0.Name = "NumberButton0"
        Me.Button33 = New Button() : Me.Button33.Name = "Button33"
        Me.CeButton = New Button() : Me.CeButton.Name = "CeButton"
        Me.Button11 = New Button() : Me.Button11.Name = "Button11"
        Me.tmrEspera = New Timer()
        Me.ImagenTitulo = New Button() : Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.Bandera = New PictureBox() : Me.Bandera.Name = "Bandera"
        Me.cmd_Salir = New Button() : Me.cmd_Salir.Name = "cmd_Salir"
        Me.fr_botones = New Panel() : Me.fr_botones.Name = "fr_botones"
        Me.lblTitulo = New Label() : Me.lblTitulo.Name = "lblTitulo"
        Me.SuspendLayout()
        Me.fr_cabecera.Dock = DockStyle.Top : Me.fr_cabecera.Height = 60
        Poner(fr_cabecera, ImagenTitulo, 5, 5, 50, 50)
        Poner(fr_cabecera, lblTitulo, 65, 15, 600, 30, "Solicitud de asistencia")
        lblTitulo.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Poner(fr_cabecera, Bandera, 900, 10, 60, 40)
        Poner(frHijo, fr_Principal, 10, 10, 985, 300)
        Poner(fr_Principal, Label1, 10, 5, 600, 25, "Rellene los datos y pulse Enviar")
        Poner(fr_Principal, Label2, 10, 40, 150, 24, "Nombre") : Poner(fr_Principal, txtNombre, 165, 38, 400, 24)
        Poner(fr_Principal, Label3, 10, 75, 150, 24, "Correo") : Poner(fr_Principal, txtEmail, 165, 73, 400, 24)
        Poner(fr_Principal, Label4, 10, 110, 150, 24, "Autorización") : Poner(fr_Principal, txtAutorizacion, 165, 108, 400, 24)
        Poner(fr_Principal, Label6, 10, 145, 550, 24, "")
        Poner(fr_Principal, GroupBox1, 580, 5, 395, 200, "Motivo")
        Poner(GroupBox1, rbRenovacion, 10, 25, 370, 26, "Renovación de la licencia")
        Poner(GroupBox1, rbCambioFormateo, 10, 55, 370, 26, "Cambio de equipo o formateo")
        Poner(GroupBox1, rbNuevaCompra, 10, 85, 370, 26, "Nueva compra")
        Poner(GroupBox1, rbOtros, 10, 115, 100, 26, "Otros")
        Poner(GroupBox1, Panel1, 110, 112, 275, 30) : Poner(Panel1, txtOtros, 0, 2, 270, 24)
        Poner(fr_Principal, Label7, 10, 180, 550, 24, "")
        Poner(fr_Principal, Label9, 10, 210, 550, 24, "")
        Poner(fr_Principal, lbladvertencia, 10, 240, 960, 24, "") : lbladvertencia.ForeColor = Color.Red
        Poner(fr_Principal, cmdEnvio, 830, 215, 140, 50, "Enviar")
        Poner(frHijo, PanelTeclado, 10, 320, 985, 215)
        Teclado(PanelTeclado, {NumberButton1, NumberButton2, NumberButton3, NumberButton4, NumberButton5, NumberButton6, NumberButton7, NumberButton8, NumberButton9, NumberButton0, Button13, Button10, Button14, Button9, Button15, Button16, Button17, Button5, Button2, Button21, Button22, Button34, Button35, Button36, Button23, Button29, Button30, Button31, Button12, Button8, Button7, Button6, Button18, Button19, Button20, Button24, Button25, Button26, Button27, Button32, Button33, Button28, Button11, CeButton}, "1|2|3|4|5|6|7|8|9|0|Q|W|E|R|T|Y|U|I|O|P|A|S|D|F|G|H|J|K|L|Ñ|Z|X|C|V|B|N|M|@|.|-|_|Espacio|Borrar|C", 15)
        Poner(frHijo, frEspera, 250, 100, 500, 200) : frEspera.Visible = False
        Poner(frEspera, lblinfo, 10, 10, 480, 25, "Enviando la solicitud...")
        Poner(frEspera, pgEspera, 10, 50, 480, 30)
        Poner(frEspera, Label5, 10, 90, 480, 25, "")
        Poner(frEspera, lblFin, 10, 120, 480, 60, "")
        Me.tmrEspera.Interval = 200
        Poner(fr_botones, cmd_Salir, 880, 8, 110, 45, "Salir")
        Pie(Me, "frmSolicitar", 1005, 660, frHijo, fr_botones, fr_cabecera)
        Me.ResumeLayout(False)
    End Sub

End Class
