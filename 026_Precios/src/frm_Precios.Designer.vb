Partial Class frm_Precios
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Precios))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.Group_frProveedores = New System.Windows.Forms.GroupBox()
        Me.panelProveedores = New PanelTactil.PanelTactil()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.group_frImpuestos = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.gridImpuestos = New System.Windows.Forms.DataGridView()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.frCambio = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNuevo = New System.Windows.Forms.TextBox()
        Me.txtOrigen = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.frProgreso = New System.Windows.Forms.Panel()
        Me.BarraCambio = New System.Windows.Forms.ProgressBar()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Group_Panel1 = New System.Windows.Forms.GroupBox()
        Me.frMargen = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMargen = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.frPrecio = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frCoste = New System.Windows.Forms.Panel()
        Me.txtCoste = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblSeleccion = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblProv = New System.Windows.Forms.Label()
        Me.optXProv = New System.Windows.Forms.RadioButton()
        Me.optTodosProv = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optSinRedondeo = New System.Windows.Forms.RadioButton()
        Me.optConRedondeo = New System.Windows.Forms.RadioButton()
        Me.cmdImpuesto = New System.Windows.Forms.Button()
        Me.cmdServicios = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdProductos = New System.Windows.Forms.Button()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.DllLabel = New System.Windows.Forms.Label()
        Me.frHijo.SuspendLayout()
        Me.Group_frProveedores.SuspendLayout()
        Me.group_frImpuestos.SuspendLayout()
        CType(Me.gridImpuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCambio.SuspendLayout()
        Me.frProgreso.SuspendLayout()
        Me.Group_Panel1.SuspendLayout()
        Me.frMargen.SuspendLayout()
        Me.frPrecio.SuspendLayout()
        Me.frCoste.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_botones.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fr_cabecera.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 28
        '
        'LblInfo_Zoom3
        '
        resources.ApplyResources(Me.LblInfo_Zoom3, "LblInfo_Zoom3")
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        '
        'LblInfo_Zoom4
        '
        resources.ApplyResources(Me.LblInfo_Zoom4, "LblInfo_Zoom4")
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        '
        'LblInfo_Zoom1
        '
        resources.ApplyResources(Me.LblInfo_Zoom1, "LblInfo_Zoom1")
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        '
        'lblInfo_bandera
        '
        resources.ApplyResources(Me.lblInfo_bandera, "lblInfo_bandera")
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        '
        'LblInfo_Zoom2
        '
        resources.ApplyResources(Me.LblInfo_Zoom2, "LblInfo_Zoom2")
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.frHijo.Controls.Add(Me.LocucionVoz1)
        Me.frHijo.Controls.Add(Me.Group_frProveedores)
        Me.frHijo.Controls.Add(Me.group_frImpuestos)
        Me.frHijo.Controls.Add(Me.Group_Panel1)
        Me.frHijo.Controls.Add(Me.cmdImpuesto)
        Me.frHijo.Controls.Add(Me.cmdServicios)
        Me.frHijo.Controls.Add(Me.Panel4)
        Me.frHijo.Controls.Add(Me.cmdProductos)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        resources.ApplyResources(Me.frHijo, "frHijo")
        Me.frHijo.Name = "frHijo"
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = ""
        Me.LocucionVoz1.AudiosNomPrograma = "018"
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVoz1.CambiarTextoBoton = Nothing
        Me.LocucionVoz1.IdAudio = Nothing
        resources.ApplyResources(Me.LocucionVoz1, "LocucionVoz1")
        Me.LocucionVoz1.Name = "LocucionVoz1"
        '
        'Group_frProveedores
        '
        Me.Group_frProveedores.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Group_frProveedores.Controls.Add(Me.panelProveedores)
        Me.Group_frProveedores.Controls.Add(Me.Button1)
        Me.Group_frProveedores.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.Group_frProveedores, "Group_frProveedores")
        Me.Group_frProveedores.Name = "Group_frProveedores"
        Me.Group_frProveedores.TabStop = False
        '
        'panelProveedores
        '
        Me.panelProveedores.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelProveedores.ColorActivado = True
        Me.panelProveedores.ColorFondoPanel = System.Drawing.Color.WhiteSmoke
        Me.panelProveedores.ColorVisible = True
        Me.panelProveedores.FlechaDerVisible = True
        Me.panelProveedores.FlechaIzqVisible = True
        resources.ApplyResources(Me.panelProveedores, "panelProveedores")
        Me.panelProveedores.MovimientoActivado = True
        Me.panelProveedores.MovimientoVisible = True
        Me.panelProveedores.Name = "panelProveedores"
        Me.panelProveedores.NumColumnasPanelInterno = 8
        Me.panelProveedores.NumFilasPanelInterno = 2
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(100, Byte), Integer))
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        '
        'group_frImpuestos
        '
        Me.group_frImpuestos.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.group_frImpuestos.Controls.Add(Me.Label19)
        Me.group_frImpuestos.Controls.Add(Me.gridImpuestos)
        Me.group_frImpuestos.Controls.Add(Me.Label17)
        Me.group_frImpuestos.Controls.Add(Me.frCambio)
        Me.group_frImpuestos.Controls.Add(Me.frProgreso)
        resources.ApplyResources(Me.group_frImpuestos, "group_frImpuestos")
        Me.group_frImpuestos.Name = "group_frImpuestos"
        Me.group_frImpuestos.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        '
        'gridImpuestos
        '
        Me.gridImpuestos.AllowUserToAddRows = False
        Me.gridImpuestos.AllowUserToDeleteRows = False
        Me.gridImpuestos.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.gridImpuestos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridImpuestos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridImpuestos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridImpuestos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipo, Me.numero})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(201, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridImpuestos.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.gridImpuestos, "gridImpuestos")
        Me.gridImpuestos.Name = "gridImpuestos"
        Me.gridImpuestos.ReadOnly = True
        Me.gridImpuestos.RowHeadersVisible = False
        Me.gridImpuestos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tipo
        '
        Me.tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipo.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.tipo, "tipo")
        Me.tipo.Name = "Delegado"
        Me.tipo.ReadOnly = True
        '
        'numero
        '
        Me.numero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.numero.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.numero, "numero")
        Me.numero.Name = "impuesto_articulo"
        Me.numero.ReadOnly = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'frCambio
        '
        Me.frCambio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frCambio.Controls.Add(Me.Label15)
        Me.frCambio.Controls.Add(Me.Button3)
        Me.frCambio.Controls.Add(Me.Label13)
        Me.frCambio.Controls.Add(Me.txtNuevo)
        Me.frCambio.Controls.Add(Me.txtOrigen)
        Me.frCambio.Controls.Add(Me.Label16)
        Me.frCambio.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.frCambio, "frCambio")
        Me.frCambio.Name = "frCambio"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(111, Byte), Integer))
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        '
        'txtNuevo
        '
        resources.ApplyResources(Me.txtNuevo, "txtNuevo")
        Me.txtNuevo.Name = "txtNuevo"
        '
        'txtOrigen
        '
        resources.ApplyResources(Me.txtOrigen, "txtOrigen")
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.ReadOnly = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'frProgreso
        '
        Me.frProgreso.Controls.Add(Me.BarraCambio)
        Me.frProgreso.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.frProgreso, "frProgreso")
        Me.frProgreso.Name = "frProgreso"
        '
        'BarraCambio
        '
        resources.ApplyResources(Me.BarraCambio, "BarraCambio")
        Me.BarraCambio.Name = "BarraCambio"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Group_Panel1
        '
        Me.Group_Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(116, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Group_Panel1.Controls.Add(Me.frMargen)
        Me.Group_Panel1.Controls.Add(Me.frPrecio)
        Me.Group_Panel1.Controls.Add(Me.frCoste)
        Me.Group_Panel1.Controls.Add(Me.cmdAceptar)
        Me.Group_Panel1.Controls.Add(Me.lblSeleccion)
        Me.Group_Panel1.Controls.Add(Me.cmdCancelar)
        Me.Group_Panel1.Controls.Add(Me.Panel3)
        Me.Group_Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Group_Panel1, "Group_Panel1")
        Me.Group_Panel1.Name = "Group_Panel1"
        Me.Group_Panel1.TabStop = False
        '
        'frMargen
        '
        Me.frMargen.Controls.Add(Me.Label6)
        Me.frMargen.Controls.Add(Me.txtMargen)
        Me.frMargen.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.frMargen, "frMargen")
        Me.frMargen.Name = "frMargen"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'txtMargen
        '
        Me.txtMargen.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMargen, "txtMargen")
        Me.txtMargen.Name = "txtMargen"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'frPrecio
        '
        Me.frPrecio.Controls.Add(Me.Label5)
        Me.frPrecio.Controls.Add(Me.txtPrecio)
        Me.frPrecio.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.frPrecio, "frPrecio")
        Me.frPrecio.Name = "frPrecio"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'txtPrecio
        '
        Me.txtPrecio.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtPrecio, "txtPrecio")
        Me.txtPrecio.Name = "txtPrecio"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'frCoste
        '
        Me.frCoste.Controls.Add(Me.txtCoste)
        Me.frCoste.Controls.Add(Me.Label2)
        Me.frCoste.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.frCoste, "frCoste")
        Me.frCoste.Name = "frCoste"
        '
        'txtCoste
        '
        Me.txtCoste.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCoste, "txtCoste")
        Me.txtCoste.Name = "txtCoste"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(95, Byte), Integer))
        resources.ApplyResources(Me.cmdAceptar, "cmdAceptar")
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'lblSeleccion
        '
        resources.ApplyResources(Me.lblSeleccion, "lblSeleccion")
        Me.lblSeleccion.ForeColor = System.Drawing.Color.Black
        Me.lblSeleccion.Name = "lblSeleccion"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(181, Byte), Integer))
        resources.ApplyResources(Me.cmdCancelar, "cmdCancelar")
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblProv)
        Me.Panel3.Controls.Add(Me.optXProv)
        Me.Panel3.Controls.Add(Me.optTodosProv)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'lblProv
        '
        resources.ApplyResources(Me.lblProv, "lblProv")
        Me.lblProv.ForeColor = System.Drawing.Color.Black
        Me.lblProv.Name = "lblProv"
        '
        'optXProv
        '
        resources.ApplyResources(Me.optXProv, "optXProv")
        Me.optXProv.Name = "optXProv"
        Me.optXProv.TabStop = True
        Me.optXProv.UseVisualStyleBackColor = True
        '
        'optTodosProv
        '
        resources.ApplyResources(Me.optTodosProv, "optTodosProv")
        Me.optTodosProv.Checked = True
        Me.optTodosProv.Name = "optTodosProv"
        Me.optTodosProv.TabStop = True
        Me.optTodosProv.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optSinRedondeo)
        Me.Panel2.Controls.Add(Me.optConRedondeo)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'optSinRedondeo
        '
        resources.ApplyResources(Me.optSinRedondeo, "optSinRedondeo")
        Me.optSinRedondeo.Name = "optSinRedondeo"
        Me.optSinRedondeo.UseVisualStyleBackColor = True
        '
        'optConRedondeo
        '
        resources.ApplyResources(Me.optConRedondeo, "optConRedondeo")
        Me.optConRedondeo.Checked = True
        Me.optConRedondeo.Name = "optConRedondeo"
        Me.optConRedondeo.TabStop = True
        Me.optConRedondeo.UseVisualStyleBackColor = True
        '
        'cmdImpuesto
        '
        Me.cmdImpuesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(58, Byte), Integer))
        resources.ApplyResources(Me.cmdImpuesto, "cmdImpuesto")
        Me.cmdImpuesto.Name = "cmdImpuesto"
        Me.cmdImpuesto.UseVisualStyleBackColor = False
        '
        'cmdServicios
        '
        Me.cmdServicios.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(42, Byte), Integer))
        resources.ApplyResources(Me.cmdServicios, "cmdServicios")
        Me.cmdServicios.Name = "cmdServicios"
        Me.cmdServicios.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cmdProductos
        '
        Me.cmdProductos.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(114, Byte), Integer))
        resources.ApplyResources(Me.cmdProductos, "cmdProductos")
        Me.cmdProductos.Name = "cmdProductos"
        Me.cmdProductos.UseVisualStyleBackColor = False
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.fr_SeparacionH1, "fr_SeparacionH1")
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        '
        'lblTitulo
        '
        resources.ApplyResources(Me.lblTitulo, "lblTitulo")
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Name = "lblTitulo"
        '
        'Bandera
        '
        resources.ApplyResources(Me.Bandera, "Bandera")
        Me.Bandera.Name = "Bandera"
        Me.Bandera.TabStop = False
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.DllLabel)
        Me.fr_botones.Controls.Add(Me.BotonAyuda1)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        resources.ApplyResources(Me.fr_botones, "fr_botones")
        Me.fr_botones.Name = "fr_botones"
        '
        'BotonAyuda1
        '
        resources.ApplyResources(Me.BotonAyuda1, "BotonAyuda1")
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.WebAyuda = "http://manuales.example/Manual/Aplicaciones/Manual_Programa.pdf"
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(58, Byte), Integer))
        resources.ApplyResources(Me.cmd_Ayuda, "cmd_Ayuda")
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(42, Byte), Integer))
        resources.ApplyResources(Me.cmd_Salir, "cmd_Salir")
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ImagenTitulo, "ImagenTitulo")
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.Name = "Frame4"
        '
        'lbIdiomas
        '
        Me.lbIdiomas.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbIdiomas, "lbIdiomas")
        Me.lbIdiomas.FormattingEnabled = True
        Me.lbIdiomas.Items.AddRange(New Object() {resources.GetString("lbIdiomas.Items"), resources.GetString("lbIdiomas.Items1"), resources.GetString("lbIdiomas.Items2"), resources.GetString("lbIdiomas.Items3"), resources.GetString("lbIdiomas.Items4"), resources.GetString("lbIdiomas.Items5"), resources.GetString("lbIdiomas.Items6")})
        Me.lbIdiomas.Name = "lbIdiomas"
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.fr_Zoom4, "fr_Zoom4")
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.UseVisualStyleBackColor = False
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_Zoom3, "fr_Zoom3")
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.UseVisualStyleBackColor = False
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.fr_Zoom2, "fr_Zoom2")
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.UseVisualStyleBackColor = False
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.fr_Zoom1, "fr_Zoom1")
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.UseVisualStyleBackColor = False
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.frHijo)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom2)
        Me.fr_cabecera.Controls.Add(Me.lblInfo_bandera)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        resources.ApplyResources(Me.fr_cabecera, "fr_cabecera")
        Me.fr_cabecera.Name = "fr_cabecera"
        '
        'DllLabel
        '
        resources.ApplyResources(Me.DllLabel, "lblDll")
        Me.DllLabel.Name = "lblDll"
        '
        'frm_Precios
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frm_Precios"
        Me.frHijo.ResumeLayout(False)
        Me.Group_frProveedores.ResumeLayout(False)
        Me.group_frImpuestos.ResumeLayout(False)
        Me.group_frImpuestos.PerformLayout()
        CType(Me.gridImpuestos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCambio.ResumeLayout(False)
        Me.frCambio.PerformLayout()
        Me.frProgreso.ResumeLayout(False)
        Me.frProgreso.PerformLayout()
        Me.Group_Panel1.ResumeLayout(False)
        Me.frMargen.ResumeLayout(False)
        Me.frMargen.PerformLayout()
        Me.frPrecio.ResumeLayout(False)
        Me.frPrecio.PerformLayout()
        Me.frCoste.ResumeLayout(False)
        Me.frCoste.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_botones.ResumeLayout(False)
        Me.fr_botones.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
