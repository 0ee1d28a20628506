Partial Public Class frmEmpleados

    'The plainest working layout of the declared controls: employees and password, the director's options, the
    'observations between two dates, the new-observation panel over them, the on-screen keyboard (its last four keys:
    'delete, clear, space, hide).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Panel_teclado = New System.Windows.Forms.Panel() : Me.Panel_teclado.Name = "Panel_teclado"
        Me.Button37 = New System.Windows.Forms.Button() : Me.Button37.Name = "Button37"
        Me.Button39 = New System.Windows.Forms.Button() : Me.Button39.Name = "Button39"
        Me.Button49 = New System.Windows.Forms.Button() : Me.Button49.Name = "Button49"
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
        Me.Button43 = New System.Windows.Forms.Button() : Me.Button43.Name = "Button43"
        Me.Button45 = New System.Windows.Forms.Button() : Me.Button45.Name = "Button45"
        Me.Button51 = New System.Windows.Forms.Button() : Me.Button51.Name = "Button51"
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
        Me.Button5 = New System.Windows.Forms.Button() : Me.Button5.Name = "Button5"
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn() : Me.Fecha.Name = "Fecha"
        Me.Hora = New System.Windows.Forms.DataGridViewTextBoxColumn() : Me.Hora.Name = "Hora"
        Me.Observacion = New System.Windows.Forms.DataGridViewTextBoxColumn() : Me.Observacion.Name = "Observacion"
        Me.numObservacion = New System.Windows.Forms.DataGridViewTextBoxColumn() : Me.numObservacion.Name = "numObservacion"
        Me.Button2 = New System.Windows.Forms.Button() : Me.Button2.Name = "Button2"
        Me.Button41 = New System.Windows.Forms.Button() : Me.Button41.Name = "Button41"
        Me.Button47 = New System.Windows.Forms.Button() : Me.Button47.Name = "Button47"
        Me.Button53 = New System.Windows.Forms.Button() : Me.Button53.Name = "Button53"
        Me.Button55 = New System.Windows.Forms.Button() : Me.Button55.Name = "Button55"
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.Panel_empleados = New System.Windows.Forms.Panel() : Me.Panel_empleados.Name = "Panel_empleados"
        Me.Label1 = New System.Windows.Forms.Label() : Me.Label1.Name = "Label1"
        Me.panelEmpleados = New PanelTactil.PanelTactil() : Me.panelEmpleados.Name = "panelEmpleados"
        Me.lb_seleccion = New System.Windows.Forms.Label() : Me.lb_seleccion.Name = "lb_seleccion"
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel() : Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.lblInfo_bandera = New System.Windows.Forms.Label() : Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label() : Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.lblDll = New System.Windows.Forms.Label() : Me.lblDll.Name = "lblDll"
        Me.ImagenTitulo = New System.Windows.Forms.Button() : Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.fr_botones = New System.Windows.Forms.Panel() : Me.fr_botones.Name = "fr_botones"
        Me.cmd_Salir = New System.Windows.Forms.Button() : Me.cmd_Salir.Name = "cmd_Salir"
        Me.lbIdiomas = New System.Windows.Forms.ListBox() : Me.lbIdiomas.Name = "lbIdiomas"
        Me.fr_Zoom4 = New System.Windows.Forms.Button() : Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom3 = New System.Windows.Forms.Button() : Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom2 = New System.Windows.Forms.Button() : Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom1 = New System.Windows.Forms.Button() : Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.Frame4 = New System.Windows.Forms.Panel() : Me.Frame4.Name = "Frame4"
        Me.fr_cabecera = New System.Windows.Forms.Panel() : Me.fr_cabecera.Name = "fr_cabecera"
        Me.Bandera = New System.Windows.Forms.PictureBox() : Me.Bandera.Name = "Bandera"
        Me.lblTitulo = New System.Windows.Forms.Label() : Me.lblTitulo.Name = "lblTitulo"
        Me.frHijo = New System.Windows.Forms.Panel() : Me.frHijo.Name = "frHijo"
        Me.Panel_contras = New System.Windows.Forms.Panel() : Me.Panel_contras.Name = "Panel_contras"
        Me.txtClaveEmpleado = New System.Windows.Forms.TextBox() : Me.txtClaveEmpleado.Name = "txtClaveEmpleado"
        Me.Label6 = New System.Windows.Forms.Label() : Me.Label6.Name = "Label6"
        Me.lblEmpSeleccionado = New System.Windows.Forms.Label() : Me.lblEmpSeleccionado.Name = "lblEmpSeleccionado"
        Me.Label3 = New System.Windows.Forms.Label() : Me.Label3.Name = "Label3"
        Me.Button3 = New System.Windows.Forms.Button() : Me.Button3.Name = "Button3"
        Me.PanelDirector = New System.Windows.Forms.Panel() : Me.PanelDirector.Name = "PanelDirector"
        Me.Label5 = New System.Windows.Forms.Label() : Me.Label5.Name = "Label5"
        Me.frVerObservaciones = New System.Windows.Forms.Panel() : Me.frVerObservaciones.Name = "frVerObservaciones"
        Me.cldHasta = New System.Windows.Forms.DateTimePicker() : Me.cldHasta.Name = "cldHasta"
        Me.Label8 = New System.Windows.Forms.Label() : Me.Label8.Name = "Label8"
        Me.cldDesde = New System.Windows.Forms.DateTimePicker() : Me.cldDesde.Name = "cldDesde"
        Me.Label9 = New System.Windows.Forms.Label() : Me.Label9.Name = "Label9"
        Me.lblNomCliente = New System.Windows.Forms.Label() : Me.lblNomCliente.Name = "lblNomCliente"
        Me.lb_Observaciones = New System.Windows.Forms.DataGridView() : Me.lb_Observaciones.Name = "lb_Observaciones"
        Me.Button8 = New System.Windows.Forms.Button() : Me.Button8.Name = "Button8"
        Me.Button9 = New System.Windows.Forms.Button() : Me.Button9.Name = "Button9"
        Me.lblNomDirector = New System.Windows.Forms.Label() : Me.lblNomDirector.Name = "lblNomDirector"
        Me.frOpciones = New System.Windows.Forms.Panel() : Me.frOpciones.Name = "frOpciones"
        Me.GroupBox1 = New System.Windows.Forms.GroupBox() : Me.GroupBox1.Name = "GroupBox1"
        Me.Label4 = New System.Windows.Forms.Label() : Me.Label4.Name = "Label4"
        Me.frNuevaObs = New System.Windows.Forms.GroupBox() : Me.frNuevaObs.Name = "frNuevaObs"
        Me.cmdCancelarNuevo = New System.Windows.Forms.Button() : Me.cmdCancelarNuevo.Name = "cmdCancelarNuevo"
        Me.cmdAceptarNuevo = New System.Windows.Forms.Button() : Me.cmdAceptarNuevo.Name = "cmdAceptarNuevo"
        Me.txtObservaciones = New System.Windows.Forms.TextBox() : Me.txtObservaciones.Name = "txtObservaciones"
        Me.frObservacion = New System.Windows.Forms.Panel() : Me.frObservacion.Name = "frObservacion"
        Me.txtMostrarObservacion = New System.Windows.Forms.TextBox() : Me.txtMostrarObservacion.Name = "txtMostrarObservacion"
        Me.Label2 = New System.Windows.Forms.Label() : Me.Label2.Name = "Label2"
        Me.SuspendLayout()
        Cabecera(Me, fr_cabecera, lblTitulo, "Observaciones de los empleados", ImagenTitulo, Bandera, {fr_Zoom1, fr_Zoom2, fr_Zoom3, fr_Zoom4},
                 {LblInfo_Zoom1, LblInfo_Zoom2, LblInfo_Zoom3, LblInfo_Zoom4, lblInfo_bandera}, Frame4, lbIdiomas)
        Poner(fr_cabecera, lblDll, 65, 42, 300, 16, "") : lblDll.Visible = False
        Poner(frHijo, Panel_empleados, 10, 10, 480, 300)
        Poner(Panel_empleados, lb_seleccion, 0, 0, 480, 25, "Seleccione su nombre")
        Poner(Panel_empleados, panelEmpleados, 0, 28, 480, 270)
        panelEmpleados.NumFilasPanelInterno = 3 : panelEmpleados.NumColumnasPanelInterno = 3
        Poner(frHijo, fr_SeparacionH1, 495, 10, 3, 300)
        Poner(frHijo, Panel_contras, 505, 10, 490, 95)
        Poner(Panel_contras, Label3, 0, 5, 120, 22, "Empleado:") : Poner(Panel_contras, lblEmpSeleccionado, 125, 5, 360, 22, "")
        Poner(Panel_contras, Label6, 0, 45, 120, 22, "Contraseña") : Poner(Panel_contras, txtClaveEmpleado, 125, 43, 300, 24)
        txtClaveEmpleado.PasswordChar = "*"c
        Poner(frHijo, PanelDirector, 505, 110, 490, 55)
        Poner(PanelDirector, Label5, 0, 15, 120, 22, "Director:") : Poner(PanelDirector, lblNomDirector, 125, 15, 200, 22, "")
        Poner(PanelDirector, Button3, 330, 3, 155, 48, "Permisos")
        Poner(frHijo, frOpciones, 505, 170, 490, 140)
        Poner(frOpciones, GroupBox1, 0, 0, 490, 140, "Opciones")
        Poner(GroupBox1, Button2, 10, 25, 200, 50, "Nueva observación")
        Poner(GroupBox1, Label4, 10, 85, 470, 45, "")
        Poner(frHijo, frVerObservaciones, 10, 320, 985, 230)
        Poner(frVerObservaciones, lblNomCliente, 0, 0, 400, 25, "")
        Poner(frVerObservaciones, Label9, 410, 3, 60, 22, "Desde") : Poner(frVerObservaciones, cldDesde, 470, 0, 150, 24)
        Poner(frVerObservaciones, Label8, 630, 3, 60, 22, "Hasta") : Poner(frVerObservaciones, cldHasta, 690, 0, 150, 24)
        Poner(frVerObservaciones, Button8, 850, 0, 65, 26, "Ver") : Poner(frVerObservaciones, Button9, 920, 0, 65, 26, "Cerrar")
        Poner(frVerObservaciones, lb_Observaciones, 0, 30, 985, 200)
        lb_Observaciones.AutoGenerateColumns = False : lb_Observaciones.ReadOnly = True : lb_Observaciones.AllowUserToAddRows = False
        lb_Observaciones.RowHeadersVisible = False
        lb_Observaciones.Columns.AddRange(New DataGridViewColumn() {Fecha, Hora, Observacion, numObservacion})
        Fecha.DataPropertyName = "Fecha" : Fecha.HeaderText = "Fecha"
        Hora.DataPropertyName = "Hora" : Hora.HeaderText = "Hora"
        Observacion.DataPropertyName = "Observacion" : Observacion.HeaderText = "Observación" : Observacion.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        numObservacion.DataPropertyName = "numObservacion" : numObservacion.HeaderText = "Nº"
        Poner(frHijo, frNuevaObs, 250, 120, 500, 260, "Nueva observación") : frNuevaObs.Visible = False
        Poner(frNuevaObs, txtObservaciones, 10, 25, 480, 160) : txtObservaciones.Multiline = True
        Poner(frNuevaObs, cmdAceptarNuevo, 230, 195, 125, 50, "Aceptar") : Poner(frNuevaObs, cmdCancelarNuevo, 365, 195, 125, 50, "Cancelar")
        Poner(frHijo, frObservacion, 250, 120, 500, 260) : frObservacion.Visible = False
        Poner(frObservacion, Label2, 10, 5, 480, 22, "Observación")
        Poner(frObservacion, txtMostrarObservacion, 10, 30, 480, 220) : txtMostrarObservacion.Multiline = True : txtMostrarObservacion.ReadOnly = True
        Poner(frHijo, Panel_teclado, 10, 560, 985, 160)
        Teclado(Panel_teclado, {Button4, Button40, Button42, Button44, Button37, Button39, Button49, Button58, Button62, Button64, Button66, Button69, Button71, Button1, Button46, Button48, Button50, Button56, Button63, Button65, Button67, Button68, Button70, Button72, Button75, Button43, Button45, Button51, Button38, Button52, Button54, Button57, Button59, Button60, Button61, Button73, Button74, Button76, Button77, Button5, Button41, Button47, Button53, Button55}, "1|2|3|4|5|6|7|8|9|0|Q|W|E|R|T|Y|U|I|O|P|A|S|D|F|G|H|J|K|L|Ñ|Z|X|C|V|B|N|M|,|.|-|Borrar|Limpiar|Espacio|Ocultar", 15)
        Poner(frHijo, Label1, 10, 725, 985, 20, "")
        Poner(fr_botones, cmd_Salir, 880, 8, 110, 45, "Salir")
        Pie(Me, "frmEmpleados", 1005, 870, frHijo, fr_botones, fr_cabecera)
        Me.ResumeLayout(False)
    End Sub

End Class
