Partial Class frmHistorial
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorial))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.PanelConsumo = New System.Windows.Forms.Panel()
        Me.gridConsumo = New System.Windows.Forms.DataGridView()
        Me.cmdTickets = New System.Windows.Forms.Button()
        Me.cmdFacturas = New System.Windows.Forms.Button()
        Me.frObservaciones = New System.Windows.Forms.Panel()
        Me.frModObsCaja = New System.Windows.Forms.Panel()
        Me.frModObs = New System.Windows.Forms.Panel()
        Me.txtobs = New System.Windows.Forms.TextBox()
        Me.cmdCancelarMod = New System.Windows.Forms.Button()
        Me.cmdAceptarMod = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.cmdNuevaObservacion = New System.Windows.Forms.Button()
        Me.lb_Observaciones = New System.Windows.Forms.DataGridView()
        Me.cmdModificarObservacion = New System.Windows.Forms.Button()
        Me.cmd_Consumo = New System.Windows.Forms.Button()
        Me.cmd_Observaciones = New System.Windows.Forms.Button()
        Me.cldHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cldDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.cmdBonos = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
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
        Me.numFac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumTRegalo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumConsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaConsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidades = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemconsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empleadoconsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precioconsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.caracteristicaventa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImpFactura = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ImpTicket = New System.Windows.Forms.DataGridViewImageColumn()
        Me.frHijo.SuspendLayout()
        Me.PanelConsumo.SuspendLayout()
        CType(Me.gridConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frObservaciones.SuspendLayout()
        Me.frModObsCaja.SuspendLayout()
        Me.frModObs.SuspendLayout()
        CType(Me.lb_Observaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_botones.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fr_cabecera.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 150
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
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.frHijo.Controls.Add(Me.PanelConsumo)
        Me.frHijo.Controls.Add(Me.frObservaciones)
        Me.frHijo.Controls.Add(Me.cmd_Consumo)
        Me.frHijo.Controls.Add(Me.cmd_Observaciones)
        Me.frHijo.Controls.Add(Me.cldHasta)
        Me.frHijo.Controls.Add(Me.Label3)
        Me.frHijo.Controls.Add(Me.cldDesde)
        Me.frHijo.Controls.Add(Me.Label2)
        Me.frHijo.Controls.Add(Me.lblNomCliente)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        resources.ApplyResources(Me.frHijo, "frHijo")
        Me.frHijo.Name = "frHijo"
        '
        'PanelConsumo
        '
        Me.PanelConsumo.Controls.Add(Me.gridConsumo)
        Me.PanelConsumo.Controls.Add(Me.cmdTickets)
        Me.PanelConsumo.Controls.Add(Me.cmdFacturas)
        resources.ApplyResources(Me.PanelConsumo, "PanelConsumo")
        Me.PanelConsumo.Name = "PanelConsumo"
        '
        'gridConsumo
        '
        Me.gridConsumo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gridConsumo.AllowUserToAddRows = False
        Me.gridConsumo.AllowUserToDeleteRows = False
        Me.gridConsumo.AllowUserToResizeColumns = False
        Me.gridConsumo.AllowUserToResizeRows = False
        Me.gridConsumo.BackgroundColor = System.Drawing.Color.White
        Me.gridConsumo.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Montserrat Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridConsumo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridConsumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridConsumo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numFac, Me.NumAbono, Me.NumTRegalo, Me.NumConsumo, Me.fechaConsumo, Me.unidades, Me.itemconsumo, Me.empleadoconsumo, Me.precioconsumo, Me.pago, Me.caracteristicaventa, Me.tipo_venta, Me.ImpFactura, Me.ImpTicket})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Montserrat Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridConsumo.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridConsumo.GridColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.gridConsumo, "gridConsumo")
        Me.gridConsumo.MultiSelect = False
        Me.gridConsumo.Name = "gridConsumo"
        Me.gridConsumo.ReadOnly = True
        Me.gridConsumo.RowHeadersVisible = False
        Me.gridConsumo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cmdTickets
        '
        Me.cmdTickets.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdTickets, "cmdTickets")
        Me.cmdTickets.Name = "cmdTickets"
        Me.cmdTickets.UseVisualStyleBackColor = False
        '
        'cmdFacturas
        '
        Me.cmdFacturas.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdFacturas, "cmdFacturas")
        Me.cmdFacturas.Name = "cmdFacturas"
        Me.cmdFacturas.UseVisualStyleBackColor = False
        '
        'frObservaciones
        '
        Me.frObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.frObservaciones.Controls.Add(Me.frModObsCaja)
        Me.frObservaciones.Controls.Add(Me.txtObservaciones)
        Me.frObservaciones.Controls.Add(Me.cmdNuevaObservacion)
        Me.frObservaciones.Controls.Add(Me.lb_Observaciones)
        Me.frObservaciones.Controls.Add(Me.cmdModificarObservacion)
        resources.ApplyResources(Me.frObservaciones, "frObservaciones")
        Me.frObservaciones.Name = "frObservaciones"
        '
        'frModObsCaja
        '
        Me.frModObsCaja.Controls.Add(Me.frModObs)
        Me.frModObsCaja.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.frModObsCaja, "frModObsCaja")
        Me.frModObsCaja.Name = "frModObsCaja"
        '
        'frModObs
        '
        Me.frModObs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.frModObs.Controls.Add(Me.txtobs)
        Me.frModObs.Controls.Add(Me.cmdCancelarMod)
        Me.frModObs.Controls.Add(Me.cmdAceptarMod)
        Me.frModObs.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.frModObs, "frModObs")
        Me.frModObs.Name = "frModObs"
        '
        'txtobs
        '
        Me.txtobs.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtobs, "txtobs")
        Me.txtobs.Name = "txtobs"
        '
        'cmdCancelarMod
        '
        Me.cmdCancelarMod.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdCancelarMod, "cmdCancelarMod")
        Me.cmdCancelarMod.Name = "cmdCancelarMod"
        Me.cmdCancelarMod.UseVisualStyleBackColor = False
        '
        'cmdAceptarMod
        '
        Me.cmdAceptarMod.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdAceptarMod, "cmdAceptarMod")
        Me.cmdAceptarMod.Name = "cmdAceptarMod"
        Me.cmdAceptarMod.UseVisualStyleBackColor = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Name = "Label15"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtObservaciones, "txtObservaciones")
        Me.txtObservaciones.Name = "txtObservaciones"
        '
        'cmdNuevaObservacion
        '
        Me.cmdNuevaObservacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdNuevaObservacion, "cmdNuevaObservacion")
        Me.cmdNuevaObservacion.Name = "cmdNuevaObservacion"
        Me.cmdNuevaObservacion.UseVisualStyleBackColor = False
        '
        'lb_Observaciones
        '
        Me.lb_Observaciones.BackgroundColor = System.Drawing.Color.White
        Me.lb_Observaciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lb_Observaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Montserrat Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lb_Observaciones.DefaultCellStyle = DataGridViewCellStyle3
        Me.lb_Observaciones.GridColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lb_Observaciones, "lb_Observaciones")
        Me.lb_Observaciones.MultiSelect = False
        Me.lb_Observaciones.Name = "lb_Observaciones"
        Me.lb_Observaciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cmdModificarObservacion
        '
        Me.cmdModificarObservacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdModificarObservacion, "cmdModificarObservacion")
        Me.cmdModificarObservacion.Name = "cmdModificarObservacion"
        Me.cmdModificarObservacion.UseVisualStyleBackColor = False
        '
        'cmd_Consumo
        '
        Me.cmd_Consumo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmd_Consumo, "cmd_Consumo")
        Me.cmd_Consumo.Name = "cmd_Consumo"
        Me.cmd_Consumo.UseVisualStyleBackColor = False
        '
        'cmd_Observaciones
        '
        Me.cmd_Observaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmd_Observaciones, "cmd_Observaciones")
        Me.cmd_Observaciones.Name = "cmd_Observaciones"
        Me.cmd_Observaciones.UseVisualStyleBackColor = False
        '
        'cldHasta
        '
        resources.ApplyResources(Me.cldHasta, "cldHasta")
        Me.cldHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cldHasta.Name = "cldHasta"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
        '
        'cldDesde
        '
        resources.ApplyResources(Me.cldDesde, "cldDesde")
        Me.cldDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cldDesde.Name = "cldDesde"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Name = "Label2"
        '
        'lblNomCliente
        '
        resources.ApplyResources(Me.lblNomCliente, "lblNomCliente")
        Me.lblNomCliente.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomCliente.Name = "lblNomCliente"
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
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.cmdBonos)
        Me.fr_botones.Controls.Add(Me.Button2)
        Me.fr_botones.Controls.Add(Me.cmdBuscar)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        resources.ApplyResources(Me.fr_botones, "fr_botones")
        Me.fr_botones.Name = "fr_botones"
        '
        'cmdBonos
        '
        Me.cmdBonos.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdBonos, "cmdBonos")
        Me.cmdBonos.Name = "cmdBonos"
        Me.cmdBonos.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmdBuscar, "cmdBuscar")
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        resources.ApplyResources(Me.cmd_Ayuda, "cmd_Ayuda")
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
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
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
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
        'numFac
        '
        Me.numFac.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.numFac.DataPropertyName = "NumFactura"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numFac.DefaultCellStyle = DataGridViewCellStyle4
        Me.numFac.FillWeight = 69.0!
        Me.numFac.Frozen = True
        resources.ApplyResources(Me.numFac, "numFac")
        Me.numFac.Name = "numFac"
        Me.numFac.ReadOnly = True
        '
        'NumAbono
        '
        Me.NumAbono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NumAbono.DefaultCellStyle = DataGridViewCellStyle5
        Me.NumAbono.FillWeight = 69.0!
        Me.NumAbono.Frozen = True
        resources.ApplyResources(Me.NumAbono, "NumAbono")
        Me.NumAbono.Name = "NumAbono"
        Me.NumAbono.ReadOnly = True
        '
        'NumTRegalo
        '
        Me.NumTRegalo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NumTRegalo.DefaultCellStyle = DataGridViewCellStyle6
        Me.NumTRegalo.FillWeight = 69.0!
        Me.NumTRegalo.Frozen = True
        resources.ApplyResources(Me.NumTRegalo, "NumTRegalo")
        Me.NumTRegalo.Name = "NumTRegalo"
        Me.NumTRegalo.ReadOnly = True
        '
        'NumConsumo
        '
        Me.NumConsumo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NumConsumo.FillWeight = 69.0!
        Me.NumConsumo.Frozen = True
        resources.ApplyResources(Me.NumConsumo, "NumConsumo")
        Me.NumConsumo.Name = "NumConsumo"
        Me.NumConsumo.ReadOnly = True
        '
        'fechaConsumo
        '
        Me.fechaConsumo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fechaConsumo.DataPropertyName = "fec_consumo"
        DataGridViewCellStyle7.Format = "yyyy-MM-dd"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.fechaConsumo.DefaultCellStyle = DataGridViewCellStyle7
        Me.fechaConsumo.FillWeight = 108.0!
        resources.ApplyResources(Me.fechaConsumo, "fechaConsumo")
        Me.fechaConsumo.Name = "fechaConsumo"
        Me.fechaConsumo.ReadOnly = True
        '
        'unidades
        '
        Me.unidades.DataPropertyName = "unidades"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.unidades.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.unidades, "unidades")
        Me.unidades.Name = "unidades"
        Me.unidades.ReadOnly = True
        '
        'itemconsumo
        '
        Me.itemconsumo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.itemconsumo.DataPropertyName = "item_consumo"
        Me.itemconsumo.FillWeight = 108.0!
        resources.ApplyResources(Me.itemconsumo, "itemconsumo")
        Me.itemconsumo.Name = "itemconsumo"
        Me.itemconsumo.ReadOnly = True
        '
        'empleadoconsumo
        '
        Me.empleadoconsumo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.empleadoconsumo.DataPropertyName = "nif_empleado"
        Me.empleadoconsumo.FillWeight = 108.0!
        resources.ApplyResources(Me.empleadoconsumo, "empleadoconsumo")
        Me.empleadoconsumo.Name = "empleadoconsumo"
        Me.empleadoconsumo.ReadOnly = True
        '
        'precioconsumo
        '
        Me.precioconsumo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.precioconsumo.DataPropertyName = "import_momentaneo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.precioconsumo.DefaultCellStyle = DataGridViewCellStyle9
        Me.precioconsumo.FillWeight = 139.0!
        resources.ApplyResources(Me.precioconsumo, "precioconsumo")
        Me.precioconsumo.Name = "precioconsumo"
        Me.precioconsumo.ReadOnly = True
        '
        'pago
        '
        Me.pago.DataPropertyName = "pago"
        resources.ApplyResources(Me.pago, "pago")
        Me.pago.Name = "pago"
        Me.pago.ReadOnly = True
        '
        'caracteristicaventa
        '
        Me.caracteristicaventa.DataPropertyName = "caracteristica_venta"
        resources.ApplyResources(Me.caracteristicaventa, "caracteristicaventa")
        Me.caracteristicaventa.Name = "caracteristicaventa"
        Me.caracteristicaventa.ReadOnly = True
        '
        'tipo_venta
        '
        Me.tipo_venta.DataPropertyName = "tipo_venta"
        resources.ApplyResources(Me.tipo_venta, "tipo_venta")
        Me.tipo_venta.Name = "tipo_venta"
        Me.tipo_venta.ReadOnly = True
        '
        'ImpFactura
        '
        Me.ImpFactura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.ImpFactura, "ImpFactura")
        Me.ImpFactura.Image = Global.Clientes.My.Resources.Resources.imprimir_de_ticket_24px
        Me.ImpFactura.Name = "ImpFactura"
        Me.ImpFactura.ReadOnly = True
        '
        'ImpTicket
        '
        Me.ImpTicket.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.ImpTicket, "ImpTicket")
        Me.ImpTicket.Image = Global.Clientes.My.Resources.Resources.imprimir_ticket_24px
        Me.ImpTicket.Name = "ImpTicket"
        Me.ImpTicket.ReadOnly = True
        '
        'frmHistorial
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frmHistorial"
        Me.frHijo.ResumeLayout(False)
        Me.frHijo.PerformLayout()
        Me.PanelConsumo.ResumeLayout(False)
        CType(Me.gridConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frObservaciones.ResumeLayout(False)
        Me.frObservaciones.PerformLayout()
        Me.frModObsCaja.ResumeLayout(False)
        Me.frModObsCaja.PerformLayout()
        Me.frModObs.ResumeLayout(False)
        Me.frModObs.PerformLayout()
        CType(Me.lb_Observaciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_botones.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
