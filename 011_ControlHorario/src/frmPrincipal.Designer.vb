Partial Public Class frmPrincipal

    'The plainest working layout of the declared controls: header, employees on the left, the clocking group on the
    'right, the on-screen keyboard below (its last four keys: delete, clear, space, hide), buttons at the bottom.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.fr_cabecera = New System.Windows.Forms.Panel() : Me.fr_cabecera.Name = "fr_cabecera"
        Me.Frame4 = New System.Windows.Forms.Panel() : Me.Frame4.Name = "Frame4"
        Me.lbIdiomas = New System.Windows.Forms.ListBox() : Me.lbIdiomas.Name = "lbIdiomas"
        Me.fr_Zoom4 = New System.Windows.Forms.Button() : Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom3 = New System.Windows.Forms.Button() : Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom2 = New System.Windows.Forms.Button() : Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom1 = New System.Windows.Forms.Button() : Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.ImagenTitulo = New System.Windows.Forms.Button() : Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.fr_botones = New System.Windows.Forms.Panel() : Me.fr_botones.Name = "fr_botones"
        Me.cmd_Ayuda = New System.Windows.Forms.Button() : Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Salir = New System.Windows.Forms.Button() : Me.cmd_Salir.Name = "cmd_Salir"
        Me.Bandera = New System.Windows.Forms.PictureBox() : Me.Bandera.Name = "Bandera"
        Me.lblTitulo = New System.Windows.Forms.Label() : Me.lblTitulo.Name = "lblTitulo"
        Me.frHijo = New System.Windows.Forms.Panel() : Me.frHijo.Name = "frHijo"
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel() : Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.lblInfo_bandera = New System.Windows.Forms.Label() : Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.tmrIdiomas = New System.Windows.Forms.Timer()
        Me.lb_seleccion = New System.Windows.Forms.Label() : Me.lb_seleccion.Name = "lb_seleccion"
        Me.Panel_empleados = New System.Windows.Forms.Panel() : Me.Panel_empleados.Name = "Panel_empleados"
        Me.panelEmpleados = New PanelTactil.PanelTactil() : Me.panelEmpleados.Name = "panelEmpleados"
        Me.cmdAyudaHtml = New System.Windows.Forms.Button() : Me.cmdAyudaHtml.Name = "cmdAyudaHtml"
        Me.Button3 = New System.Windows.Forms.Button() : Me.Button3.Name = "Button3"
        Me.Label2 = New System.Windows.Forms.Label() : Me.Label2.Name = "Label2"
        Me.bt_salida = New System.Windows.Forms.Button() : Me.bt_salida.Name = "bt_salida"
        Me.bt_entrada = New System.Windows.Forms.Button() : Me.bt_entrada.Name = "bt_entrada"
        Me.Panel_teclado = New System.Windows.Forms.Panel() : Me.Panel_teclado.Name = "Panel_teclado"
        Me.Button4 = New System.Windows.Forms.Button() : Me.Button4.Name = "Button4"
        Me.Button40 = New System.Windows.Forms.Button() : Me.Button40.Name = "Button40"
        Me.Button42 = New System.Windows.Forms.Button() : Me.Button42.Name = "Button42"
        Me.Button44 = New System.Windows.Forms.Button() : Me.Button44.Name = "Button44"
        Me.Button58 = New System.Windows.Forms.Button() : Me.Button58.Name = "Button58"
        Me.Button62 = New System.Windows.Forms.Button() : Me.Button62.Name = "Button62"
        Me.Button64 = New System.Windows.Forms.Button() : Me.Button64.Name = "Button64"
        Me.Button66 = New System.Windows.Forms.Button() : Me.Button66.Name = "Button66"
        Me.Button69 = New System.Windows.Forms.Button() : Me.Button69.Name = "Button69"
        Me.Button71 = New System.Windows.Forms.Button() : Me.Button71.Name = "Button71"
        Me.Button1 = New System.Windows.Forms.Button() : Me.Button1.Name = "Button1"
        Me.Button46 = New System.Windows.Forms.Button() : Me.Button46.Name = "Button46"
        Me.Button48 = New System.Windows.Forms.Button() : Me.Button48.Name = "Button48"
        Me.Button50 = New System.Windows.Forms.Button() : Me.Button50.Name = "Button50"
        Me.Button56 = New System.Windows.Forms.Button() : Me.Button56.Name = "Button56"
        Me.Button63 = New System.Windows.Forms.Button() : Me.Button63.Name = "Button63"
        Me.Button65 = New System.Windows.Forms.Button() : Me.Button65.Name = "Button65"
        Me.Button67 = New System.Windows.Forms.Button() : Me.Button67.Name = "Button67"
        Me.Button68 = New System.Windows.Forms.Button() : Me.Button68.Name = "Button68"
        Me.Button70 = New System.Windows.Forms.Button() : Me.Button70.Name = "Button70"
        Me.Button72 = New System.Windows.Forms.Button() : Me.Button72.Name = "Button72"
        Me.Button75 = New System.Windows.Forms.Button() : Me.Button75.Name = "Button75"
        Me.Button2 = New System.Windows.Forms.Button() : Me.Button2.Name = "Button2"
        Me.Button37 = New System.Windows.Forms.Button() : Me.Button37.Name = "Button37"
        Me.Button39 = New System.Windows.Forms.Button() : Me.Button39.Name = "Button39"
        Me.Button41 = New System.Windows.Forms.Button() : Me.Button41.Name = "Button41"
        Me.Button43 = New System.Windows.Forms.Button() : Me.Button43.Name = "Button43"
        Me.Button45 = New System.Windows.Forms.Button() : Me.Button45.Name = "Button45"
        Me.Button47 = New System.Windows.Forms.Button() : Me.Button47.Name = "Button47"
        Me.Button49 = New System.Windows.Forms.Button() : Me.Button49.Name = "Button49"
        Me.Button51 = New System.Windows.Forms.Button() : Me.Button51.Name = "Button51"
        Me.Button53 = New System.Windows.Forms.Button() : Me.Button53.Name = "Button53"
        Me.Button55 = New System.Windows.Forms.Button() : Me.Button55.Name = "Button55"
        Me.Button38 = New System.Windows.Forms.Button() : Me.Button38.Name = "Button38"
        Me.Button52 = New System.Windows.Forms.Button() : Me.Button52.Name = "Button52"
        Me.Button54 = New System.Windows.Forms.Button() : Me.Button54.Name = "Button54"
        Me.Button57 = New System.Windows.Forms.Button() : Me.Button57.Name = "Button57"
        Me.Button59 = New System.Windows.Forms.Button() : Me.Button59.Name = "Button59"
        Me.Button60 = New System.Windows.Forms.Button() : Me.Button60.Name = "Button60"
        Me.Button61 = New System.Windows.Forms.Button() : Me.Button61.Name = "Button61"
        Me.Button73 = New System.Windows.Forms.Button() : Me.Button73.Name = "Button73"
        Me.Button74 = New System.Windows.Forms.Button() : Me.Button74.Name = "Button74"
        Me.Button76 = New System.Windows.Forms.Button() : Me.Button76.Name = "Button76"
        Me.Button77 = New System.Windows.Forms.Button() : Me.Button77.Name = "Button77"
        Me.Group_control = New System.Windows.Forms.GroupBox() : Me.Group_control.Name = "Group_control"
        Me.Panel_contras = New System.Windows.Forms.Panel() : Me.Panel_contras.Name = "Panel_contras"
        Me.txtClaveEmpleado = New System.Windows.Forms.TextBox() : Me.txtClaveEmpleado.Name = "txtClaveEmpleado"
        Me.Label6 = New System.Windows.Forms.Label() : Me.Label6.Name = "Label6"
        Me.lblEmpSeleccionado = New System.Windows.Forms.Label() : Me.lblEmpSeleccionado.Name = "lblEmpSeleccionado"
        Me.Label3 = New System.Windows.Forms.Label() : Me.Label3.Name = "Label3"
        Me.Label1 = New System.Windows.Forms.Label() : Me.Label1.Name = "Label1"
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda() : Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz() : Me.LocucionVoz1.Name = "LocucionVoz1"
        Me.cmdAsistenteIA = New System.Windows.Forms.Button() : Me.cmdAsistenteIA.Name = "cmdAsistenteIA"
        Me.lblDll = New System.Windows.Forms.Label() : Me.lblDll.Name = "lblDll"
        Me.SuspendLayout()
        Cabecera(Me, fr_cabecera, lblTitulo, "Control horario", ImagenTitulo, Bandera, {fr_Zoom1, fr_Zoom2, fr_Zoom3, fr_Zoom4},
                 {LblInfo_Zoom1, LblInfo_Zoom2, LblInfo_Zoom3, LblInfo_Zoom4, lblInfo_bandera}, Frame4, lbIdiomas)
        Poner(fr_cabecera, lblDll, 65, 42, 300, 16, "") : lblDll.Visible = False
        Poner(fr_cabecera, BotonAyuda1, 860, 10, 40, 40) : Poner(fr_cabecera, LocucionVoz1, 905, 10, 40, 40)
        Poner(fr_cabecera, cmdAsistenteIA, 950, 10, 40, 40, "IA") : cmdAsistenteIA.Visible = False
        Poner(frHijo, Panel_empleados, 10, 10, 600, 330)
        Poner(Panel_empleados, lb_seleccion, 0, 0, 600, 25, "Seleccione su nombre")
        Poner(Panel_empleados, panelEmpleados, 0, 28, 600, 300)
        panelEmpleados.NumFilasPanelInterno = 3 : panelEmpleados.NumColumnasPanelInterno = 3
        Poner(frHijo, fr_SeparacionH1, 615, 10, 3, 330)
        Poner(frHijo, Group_control, 625, 10, 380, 330, "Fichaje")
        Poner(Group_control, Label3, 10, 25, 360, 22, "Empleado:")
        Poner(Group_control, lblEmpSeleccionado, 10, 50, 360, 25, "")
        Poner(Group_control, Panel_contras, 10, 80, 360, 60)
        Poner(Panel_contras, Label6, 0, 5, 120, 22, "Contraseña")
        Poner(Panel_contras, txtClaveEmpleado, 125, 2, 230, 24) : txtClaveEmpleado.PasswordChar = "*"c
        Poner(Group_control, bt_entrada, 10, 150, 170, 70, "Entrada")
        Poner(Group_control, bt_salida, 195, 150, 170, 70, "Salida")
        Poner(Group_control, Label1, 10, 230, 360, 45, "")
        Poner(Group_control, Label2, 10, 280, 360, 40, "")
        Poner(frHijo, Panel_teclado, 10, 350, 995, 210)
        Teclado(Panel_teclado, {Button58, Button62, Button64, Button66, Button69, Button71, Button1, Button46, Button48, Button50, Button56, Button63, Button65, Button67, Button68, Button70, Button72, Button75, Button2, Button37, Button39, Button41, Button43, Button45, Button47, Button49, Button51, Button53, Button55, Button38, Button52, Button54, Button57, Button59, Button60, Button61, Button73, Button74, Button76, Button77, Button4, Button40, Button42, Button44}, "1|2|3|4|5|6|7|8|9|0|Q|W|E|R|T|Y|U|I|O|P|A|S|D|F|G|H|J|K|L|Ñ|Z|X|C|V|B|N|M|,|.|-|Borrar|Limpiar|Espacio|Ocultar", 15)
        Poner(fr_botones, cmd_Salir, 890, 8, 110, 45, "Salir")
        Poner(fr_botones, cmd_Ayuda, 770, 8, 110, 45, "Ayuda")
        Poner(fr_botones, cmdAyudaHtml, 650, 8, 110, 45, "Ayuda web")
        Poner(fr_botones, Button3, 10, 8, 160, 45, "Observaciones")
        Pie(Me, "frmPrincipal", 1015, 700, frHijo, fr_botones, fr_cabecera)
        Me.Text = "Control horario"
        Me.ResumeLayout(False)
    End Sub

End Class
