Imports Utilidades
Imports App

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
                                                                     Partial Class frmBonos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBonos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gridConsumos = New System.Windows.Forms.DataGridView()
        Me.empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.indice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaconsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Eliminar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cmdBonosActivos = New System.Windows.Forms.Button()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.cmdCaducados = New System.Windows.Forms.Button()
        Me.gridBonos = New System.Windows.Forms.DataGridView()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha_Desde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha_Hasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombrecliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreservicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreempleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sesiones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codservicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codfpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sesionesutilizadas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me.components)
        Me.Frame4.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fr_cabecera.SuspendLayout()
        Me.frHijo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.gridConsumos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridBonos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2084), IntConstants.ResolveInt(2088), IntConstants.ResolveInt(2092))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        Me.Frame4.Location = New System.Drawing.Point(IntConstants.ResolveInt(2096), IntConstants.ResolveInt(2100))
        Me.Frame4.Name = StringTable.ResolveString(4237)
        Me.Frame4.Size = New System.Drawing.Size(IntConstants.ResolveInt(2104), IntConstants.ResolveInt(2108))
        Me.Frame4.TabIndex = IntConstants.ResolveInt(2112)
        Me.Frame4.Visible = IntConstants.ResolveInt(2116) <> 0
        '
        'lbIdiomas
        '
        Me.lbIdiomas.BorderStyle = CType(IntConstants.ResolveInt(2120), System.Windows.Forms.BorderStyle)
        Me.lbIdiomas.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2124), CType(IntConstants.ResolveInt(2128), System.Drawing.FontStyle))
        Me.lbIdiomas.FormattingEnabled = IntConstants.ResolveInt(2132) <> 0
        Me.lbIdiomas.ItemHeight = IntConstants.ResolveInt(2136)
        Me.lbIdiomas.Items.AddRange(New Object() {StringTable.ResolveString(351), StringTable.ResolveString(4250), StringTable.ResolveString(4263), StringTable.ResolveString(4278), StringTable.ResolveString(4297), StringTable.ResolveString(4312), StringTable.ResolveString(4327)})
        Me.lbIdiomas.Location = New System.Drawing.Point(IntConstants.ResolveInt(2172), IntConstants.ResolveInt(2176))
        Me.lbIdiomas.Name = StringTable.ResolveString(4342)
        Me.lbIdiomas.Size = New System.Drawing.Size(IntConstants.ResolveInt(2180), IntConstants.ResolveInt(2184))
        Me.lbIdiomas.TabIndex = IntConstants.ResolveInt(2188)
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        Me.fr_Zoom4.FlatStyle = CType(IntConstants.ResolveInt(2192), System.Windows.Forms.FlatStyle)
        Me.fr_Zoom4.ImeMode = CType(IntConstants.ResolveInt(2196), System.Windows.Forms.ImeMode)
        Me.fr_Zoom4.Location = New System.Drawing.Point(IntConstants.ResolveInt(2200), IntConstants.ResolveInt(2204))
        Me.fr_Zoom4.Name = StringTable.ResolveString(4361)
        Me.fr_Zoom4.Size = New System.Drawing.Size(IntConstants.ResolveInt(2208), IntConstants.ResolveInt(2212))
        Me.fr_Zoom4.TabIndex = IntConstants.ResolveInt(2216)
        Me.fr_Zoom4.UseVisualStyleBackColor = IntConstants.ResolveInt(2220) <> 0
        Me.fr_Zoom4.Visible = IntConstants.ResolveInt(2224) <> 0
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        Me.fr_Zoom3.FlatStyle = CType(IntConstants.ResolveInt(2228), System.Windows.Forms.FlatStyle)
        Me.fr_Zoom3.ImeMode = CType(IntConstants.ResolveInt(2232), System.Windows.Forms.ImeMode)
        Me.fr_Zoom3.Location = New System.Drawing.Point(IntConstants.ResolveInt(2236), IntConstants.ResolveInt(2240))
        Me.fr_Zoom3.Name = StringTable.ResolveString(4378)
        Me.fr_Zoom3.Size = New System.Drawing.Size(IntConstants.ResolveInt(2244), IntConstants.ResolveInt(2248))
        Me.fr_Zoom3.TabIndex = IntConstants.ResolveInt(2252)
        Me.fr_Zoom3.UseVisualStyleBackColor = IntConstants.ResolveInt(2256) <> 0
        Me.fr_Zoom3.Visible = IntConstants.ResolveInt(2260) <> 0
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.fr_Zoom2.FlatStyle = CType(IntConstants.ResolveInt(2264), System.Windows.Forms.FlatStyle)
        Me.fr_Zoom2.ImeMode = CType(IntConstants.ResolveInt(2268), System.Windows.Forms.ImeMode)
        Me.fr_Zoom2.Location = New System.Drawing.Point(IntConstants.ResolveInt(2272), IntConstants.ResolveInt(2276))
        Me.fr_Zoom2.Name = StringTable.ResolveString(4395)
        Me.fr_Zoom2.Size = New System.Drawing.Size(IntConstants.ResolveInt(2280), IntConstants.ResolveInt(2284))
        Me.fr_Zoom2.TabIndex = IntConstants.ResolveInt(2288)
        Me.fr_Zoom2.UseVisualStyleBackColor = IntConstants.ResolveInt(2292) <> 0
        Me.fr_Zoom2.Visible = IntConstants.ResolveInt(2296) <> 0
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        Me.fr_Zoom1.FlatStyle = CType(IntConstants.ResolveInt(2300), System.Windows.Forms.FlatStyle)
        Me.fr_Zoom1.ImeMode = CType(IntConstants.ResolveInt(2304), System.Windows.Forms.ImeMode)
        Me.fr_Zoom1.Location = New System.Drawing.Point(IntConstants.ResolveInt(2308), IntConstants.ResolveInt(2312))
        Me.fr_Zoom1.Name = StringTable.ResolveString(4412)
        Me.fr_Zoom1.Size = New System.Drawing.Size(IntConstants.ResolveInt(2316), IntConstants.ResolveInt(2320))
        Me.fr_Zoom1.TabIndex = IntConstants.ResolveInt(2324)
        Me.fr_Zoom1.UseVisualStyleBackColor = IntConstants.ResolveInt(2328) <> 0
        Me.fr_Zoom1.Visible = IntConstants.ResolveInt(2332) <> 0
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = CType(IntConstants.ResolveInt(2336), System.Windows.Forms.FlatStyle)
        Me.ImagenTitulo.Image = CType(resources.GetObject(StringTable.ResolveString(2063)), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = CType(IntConstants.ResolveInt(2340), System.Windows.Forms.ImeMode)
        Me.ImagenTitulo.Location = New System.Drawing.Point(IntConstants.ResolveInt(2344), IntConstants.ResolveInt(2348))
        Me.ImagenTitulo.Name = StringTable.ResolveString(2100)
        Me.ImagenTitulo.Size = New System.Drawing.Size(IntConstants.ResolveInt(2352), IntConstants.ResolveInt(2356))
        Me.ImagenTitulo.TabIndex = IntConstants.ResolveInt(2360)
        Me.ImagenTitulo.UseVisualStyleBackColor = IntConstants.ResolveInt(2364) <> 0
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2368), IntConstants.ResolveInt(2372), IntConstants.ResolveInt(2376))
        Me.fr_botones.Controls.Add(Me.Button2)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        Me.fr_botones.Location = New System.Drawing.Point(IntConstants.ResolveInt(2380), IntConstants.ResolveInt(2384))
        Me.fr_botones.Name = StringTable.ResolveString(4429)
        Me.fr_botones.Size = New System.Drawing.Size(IntConstants.ResolveInt(2388), IntConstants.ResolveInt(2392))
        Me.fr_botones.TabIndex = IntConstants.ResolveInt(2396)
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2400), IntConstants.ResolveInt(2404), IntConstants.ResolveInt(2408))
        Me.Button2.FlatStyle = CType(IntConstants.ResolveInt(2412), System.Windows.Forms.FlatStyle)
        Me.Button2.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2416))
        Me.Button2.Image = CType(resources.GetObject(StringTable.ResolveString(4450)), System.Drawing.Image)
        Me.Button2.ImageAlign = CType(IntConstants.ResolveInt(2420), System.Drawing.ContentAlignment)
        Me.Button2.ImeMode = CType(IntConstants.ResolveInt(2424), System.Windows.Forms.ImeMode)
        Me.Button2.Location = New System.Drawing.Point(IntConstants.ResolveInt(2428), IntConstants.ResolveInt(2432))
        Me.Button2.Name = StringTable.ResolveString(4477)
        Me.Button2.Size = New System.Drawing.Size(IntConstants.ResolveInt(2436), IntConstants.ResolveInt(2440))
        Me.Button2.TabIndex = IntConstants.ResolveInt(2444)
        Me.Button2.Text = StringTable.ResolveString(4492)
        Me.Button2.TextAlign = CType(IntConstants.ResolveInt(2448), System.Drawing.ContentAlignment)
        Me.Button2.UseVisualStyleBackColor = IntConstants.ResolveInt(2452) <> 0
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2456), IntConstants.ResolveInt(2460), IntConstants.ResolveInt(2464))
        Me.cmd_Salir.FlatStyle = CType(IntConstants.ResolveInt(2468), System.Windows.Forms.FlatStyle)
        Me.cmd_Salir.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2472))
        Me.cmd_Salir.Image = CType(resources.GetObject(StringTable.ResolveString(4513)), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = CType(IntConstants.ResolveInt(2476), System.Drawing.ContentAlignment)
        Me.cmd_Salir.ImeMode = CType(IntConstants.ResolveInt(2480), System.Windows.Forms.ImeMode)
        Me.cmd_Salir.Location = New System.Drawing.Point(IntConstants.ResolveInt(2484), IntConstants.ResolveInt(2488))
        Me.cmd_Salir.Name = StringTable.ResolveString(4544)
        Me.cmd_Salir.Size = New System.Drawing.Size(IntConstants.ResolveInt(2492), IntConstants.ResolveInt(2496))
        Me.cmd_Salir.TabIndex = IntConstants.ResolveInt(2500)
        Me.cmd_Salir.Text = StringTable.ResolveString(4563)
        Me.cmd_Salir.TextAlign = CType(IntConstants.ResolveInt(2504), System.Drawing.ContentAlignment)
        Me.cmd_Salir.UseVisualStyleBackColor = IntConstants.ResolveInt(2508) <> 0
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(IntConstants.ResolveInt(2512), IntConstants.ResolveInt(2516))
        Me.fr_SeparacionH1.Name = StringTable.ResolveString(4574)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(IntConstants.ResolveInt(2520), IntConstants.ResolveInt(2524))
        Me.fr_SeparacionH1.TabIndex = IntConstants.ResolveInt(2528)
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject(StringTable.ResolveString(4605)), System.Drawing.Image)
        Me.Bandera.ImeMode = CType(IntConstants.ResolveInt(2532), System.Windows.Forms.ImeMode)
        Me.Bandera.Location = New System.Drawing.Point(IntConstants.ResolveInt(2536), IntConstants.ResolveInt(2540))
        Me.Bandera.Name = StringTable.ResolveString(4632)
        Me.Bandera.Size = New System.Drawing.Size(IntConstants.ResolveInt(2544), IntConstants.ResolveInt(2548))
        Me.Bandera.SizeMode = CType(IntConstants.ResolveInt(2552), System.Windows.Forms.PictureBoxSizeMode)
        Me.Bandera.TabIndex = IntConstants.ResolveInt(2556)
        Me.Bandera.TabStop = IntConstants.ResolveInt(2560) <> 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = IntConstants.ResolveInt(2564) <> 0
        Me.lblTitulo.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2568), CType(IntConstants.ResolveInt(2572), System.Drawing.FontStyle))
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = CType(IntConstants.ResolveInt(2576), System.Windows.Forms.ImeMode)
        Me.lblTitulo.Location = New System.Drawing.Point(IntConstants.ResolveInt(2580), IntConstants.ResolveInt(2584))
        Me.lblTitulo.Name = StringTable.ResolveString(2125)
        Me.lblTitulo.Size = New System.Drawing.Size(IntConstants.ResolveInt(2588), IntConstants.ResolveInt(2592))
        Me.lblTitulo.TabIndex = IntConstants.ResolveInt(2596)
        Me.lblTitulo.Text = StringTable.ResolveString(4647)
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
        Me.fr_cabecera.Location = New System.Drawing.Point(IntConstants.ResolveInt(2600), IntConstants.ResolveInt(2604))
        Me.fr_cabecera.Name = StringTable.ResolveString(4678)
        Me.fr_cabecera.Size = New System.Drawing.Size(IntConstants.ResolveInt(2608), IntConstants.ResolveInt(2612))
        Me.fr_cabecera.TabIndex = IntConstants.ResolveInt(2616)
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2620), IntConstants.ResolveInt(2624), IntConstants.ResolveInt(2628))
        Me.frHijo.Controls.Add(Me.Panel1)
        Me.frHijo.Controls.Add(Me.lblNomCliente)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        Me.frHijo.Location = New System.Drawing.Point(IntConstants.ResolveInt(2632), IntConstants.ResolveInt(2636))
        Me.frHijo.Name = StringTable.ResolveString(4701)
        Me.frHijo.Size = New System.Drawing.Size(IntConstants.ResolveInt(2640), IntConstants.ResolveInt(2644))
        Me.frHijo.TabIndex = IntConstants.ResolveInt(2648)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.gridConsumos)
        Me.Panel1.Controls.Add(Me.cmdBonosActivos)
        Me.Panel1.Controls.Add(Me.cmdHistorico)
        Me.Panel1.Controls.Add(Me.cmdCaducados)
        Me.Panel1.Controls.Add(Me.gridBonos)
        Me.Panel1.Location = New System.Drawing.Point(IntConstants.ResolveInt(2652), IntConstants.ResolveInt(2656))
        Me.Panel1.Name = StringTable.ResolveString(889)
        Me.Panel1.Size = New System.Drawing.Size(IntConstants.ResolveInt(2660), IntConstants.ResolveInt(2664))
        Me.Panel1.TabIndex = IntConstants.ResolveInt(2668)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2672), CType(IntConstants.ResolveInt(2676), System.Drawing.FontStyle))
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.ImeMode = CType(IntConstants.ResolveInt(2680), System.Windows.Forms.ImeMode)
        Me.Label11.Location = New System.Drawing.Point(IntConstants.ResolveInt(2684), IntConstants.ResolveInt(2688))
        Me.Label11.Name = StringTable.ResolveString(1646)
        Me.Label11.Size = New System.Drawing.Size(IntConstants.ResolveInt(2692), IntConstants.ResolveInt(2696))
        Me.Label11.TabIndex = IntConstants.ResolveInt(2700)
        Me.Label11.Text = StringTable.ResolveString(4714)
        Me.Label11.TextAlign = CType(IntConstants.ResolveInt(2704), System.Drawing.ContentAlignment)
        '
        'gridConsumos
        '
        Me.gridConsumos.AllowUserToAddRows = IntConstants.ResolveInt(2708) <> 0
        Me.gridConsumos.AllowUserToDeleteRows = IntConstants.ResolveInt(2712) <> 0
        Me.gridConsumos.AllowUserToOrderColumns = IntConstants.ResolveInt(2716) <> 0
        Me.gridConsumos.BackgroundColor = System.Drawing.Color.White
        Me.gridConsumos.ColumnHeadersHeightSizeMode = CType(IntConstants.ResolveInt(2720), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.gridConsumos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.empleado, Me.indice, Me.fechaconsumo, Me.Eliminar})
        Me.gridConsumos.Location = New System.Drawing.Point(IntConstants.ResolveInt(2744), IntConstants.ResolveInt(2748))
        Me.gridConsumos.Name = StringTable.ResolveString(4753)
        Me.gridConsumos.ReadOnly = IntConstants.ResolveInt(2752) <> 0
        Me.gridConsumos.RowHeadersVisible = IntConstants.ResolveInt(2756) <> 0
        Me.gridConsumos.Size = New System.Drawing.Size(IntConstants.ResolveInt(2760), IntConstants.ResolveInt(2764))
        Me.gridConsumos.TabIndex = IntConstants.ResolveInt(2768)
        '
        'empleado
        '
        Me.empleado.AutoSizeMode = CType(IntConstants.ResolveInt(2772), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.empleado.DataPropertyName = StringTable.ResolveString(2912)
        Me.empleado.HeaderText = StringTable.ResolveString(4778)
        Me.empleado.Name = StringTable.ResolveString(2912)
        Me.empleado.ReadOnly = IntConstants.ResolveInt(2776) <> 0
        '
        'indice
        '
        Me.indice.DataPropertyName = StringTable.ResolveString(4795)
        Me.indice.HeaderText = StringTable.ResolveString(4795)
        Me.indice.Name = StringTable.ResolveString(4795)
        Me.indice.ReadOnly = IntConstants.ResolveInt(2780) <> 0
        Me.indice.Visible = IntConstants.ResolveInt(2784) <> 0
        '
        'fechaconsumo
        '
        Me.fechaconsumo.AutoSizeMode = CType(IntConstants.ResolveInt(2788), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.fechaconsumo.DataPropertyName = StringTable.ResolveString(4808)
        Me.fechaconsumo.HeaderText = StringTable.ResolveString(4819)
        Me.fechaconsumo.Name = StringTable.ResolveString(4834)
        Me.fechaconsumo.ReadOnly = IntConstants.ResolveInt(2792) <> 0
        '
        'Eliminar
        '
        Me.Eliminar.AutoSizeMode = CType(IntConstants.ResolveInt(2796), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Eliminar.FillWeight = IntConstants.ResolveSingle(2800)
        Me.Eliminar.HeaderText = ""
        Me.Eliminar.Image = CType(resources.GetObject(StringTable.ResolveString(4859)), System.Drawing.Image)
        Me.Eliminar.Name = StringTable.ResolveString(4888)
        Me.Eliminar.ReadOnly = IntConstants.ResolveInt(2804) <> 0
        '
        'cmdBonosActivos
        '
        Me.cmdBonosActivos.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2808), IntConstants.ResolveInt(2812), IntConstants.ResolveInt(2816))
        Me.cmdBonosActivos.FlatStyle = CType(IntConstants.ResolveInt(2820), System.Windows.Forms.FlatStyle)
        Me.cmdBonosActivos.Image = CType(resources.GetObject(StringTable.ResolveString(4905)), System.Drawing.Image)
        Me.cmdBonosActivos.ImageAlign = CType(IntConstants.ResolveInt(2824), System.Drawing.ContentAlignment)
        Me.cmdBonosActivos.ImeMode = CType(IntConstants.ResolveInt(2828), System.Windows.Forms.ImeMode)
        Me.cmdBonosActivos.Location = New System.Drawing.Point(IntConstants.ResolveInt(2832), IntConstants.ResolveInt(2836))
        Me.cmdBonosActivos.Name = StringTable.ResolveString(4948)
        Me.cmdBonosActivos.Size = New System.Drawing.Size(IntConstants.ResolveInt(2840), IntConstants.ResolveInt(2844))
        Me.cmdBonosActivos.TabIndex = IntConstants.ResolveInt(2848)
        Me.cmdBonosActivos.Text = StringTable.ResolveString(4979)
        Me.cmdBonosActivos.TextAlign = CType(IntConstants.ResolveInt(2852), System.Drawing.ContentAlignment)
        Me.cmdBonosActivos.TextImageRelation = CType(IntConstants.ResolveInt(2856), System.Windows.Forms.TextImageRelation)
        Me.cmdBonosActivos.UseVisualStyleBackColor = IntConstants.ResolveInt(2860) <> 0
        '
        'cmdHistorico
        '
        Me.cmdHistorico.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2864), IntConstants.ResolveInt(2868), IntConstants.ResolveInt(2872))
        Me.cmdHistorico.FlatStyle = CType(IntConstants.ResolveInt(2876), System.Windows.Forms.FlatStyle)
        Me.cmdHistorico.Image = CType(resources.GetObject(StringTable.ResolveString(5006)), System.Drawing.Image)
        Me.cmdHistorico.ImageAlign = CType(IntConstants.ResolveInt(2880), System.Drawing.ContentAlignment)
        Me.cmdHistorico.ImeMode = CType(IntConstants.ResolveInt(2884), System.Windows.Forms.ImeMode)
        Me.cmdHistorico.Location = New System.Drawing.Point(IntConstants.ResolveInt(2888), IntConstants.ResolveInt(2892))
        Me.cmdHistorico.Name = StringTable.ResolveString(5043)
        Me.cmdHistorico.Size = New System.Drawing.Size(IntConstants.ResolveInt(2896), IntConstants.ResolveInt(2900))
        Me.cmdHistorico.TabIndex = IntConstants.ResolveInt(2904)
        Me.cmdHistorico.Text = StringTable.ResolveString(5068)
        Me.cmdHistorico.TextAlign = CType(IntConstants.ResolveInt(2908), System.Drawing.ContentAlignment)
        Me.cmdHistorico.TextImageRelation = CType(IntConstants.ResolveInt(2912), System.Windows.Forms.TextImageRelation)
        Me.cmdHistorico.UseVisualStyleBackColor = IntConstants.ResolveInt(2916) <> 0
        '
        'cmdCaducados
        '
        Me.cmdCaducados.BackColor = System.Drawing.Color.FromArgb(IntConstants.ResolveInt(2920), IntConstants.ResolveInt(2924), IntConstants.ResolveInt(2928))
        Me.cmdCaducados.FlatStyle = CType(IntConstants.ResolveInt(2932), System.Windows.Forms.FlatStyle)
        Me.cmdCaducados.Image = CType(resources.GetObject(StringTable.ResolveString(5105)), System.Drawing.Image)
        Me.cmdCaducados.ImageAlign = CType(IntConstants.ResolveInt(2936), System.Drawing.ContentAlignment)
        Me.cmdCaducados.ImeMode = CType(IntConstants.ResolveInt(2940), System.Windows.Forms.ImeMode)
        Me.cmdCaducados.Location = New System.Drawing.Point(IntConstants.ResolveInt(2944), IntConstants.ResolveInt(2948))
        Me.cmdCaducados.Name = StringTable.ResolveString(5142)
        Me.cmdCaducados.Size = New System.Drawing.Size(IntConstants.ResolveInt(2952), IntConstants.ResolveInt(2956))
        Me.cmdCaducados.TabIndex = IntConstants.ResolveInt(2960)
        Me.cmdCaducados.Text = StringTable.ResolveString(5167)
        Me.cmdCaducados.TextAlign = CType(IntConstants.ResolveInt(2964), System.Drawing.ContentAlignment)
        Me.cmdCaducados.TextImageRelation = CType(IntConstants.ResolveInt(2968), System.Windows.Forms.TextImageRelation)
        Me.cmdCaducados.UseVisualStyleBackColor = IntConstants.ResolveInt(2972) <> 0
        '
        'gridBonos
        '
        Me.gridBonos.AllowUserToAddRows = IntConstants.ResolveInt(2976) <> 0
        Me.gridBonos.AllowUserToDeleteRows = IntConstants.ResolveInt(2980) <> 0
        Me.gridBonos.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = CType(IntConstants.ResolveInt(2984), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(2988), CType(IntConstants.ResolveInt(2992), System.Drawing.FontStyle), CType(IntConstants.ResolveInt(2996), System.Drawing.GraphicsUnit), CByte(IntConstants.ResolveInt(3000)))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(IntConstants.ResolveInt(3004), System.Windows.Forms.DataGridViewTriState)
        Me.gridBonos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridBonos.ColumnHeadersHeightSizeMode = CType(IntConstants.ResolveInt(3008), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.gridBonos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numero, Me.Fecha_Desde, Me.Fecha_Hasta, Me.nombrecliente, Me.codCliente, Me.nombreservicio, Me.fecha, Me.nombreempleado, Me.sesiones, Me.codservicio, Me.codfpago, Me.sesionesutilizadas, Me.precio, Me.fpago})
        DataGridViewCellStyle2.Alignment = CType(IntConstants.ResolveInt(3072), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringTable.ResolveString(5198), IntConstants.ResolveSingle(3076), CType(IntConstants.ResolveInt(3080), System.Drawing.FontStyle), CType(IntConstants.ResolveInt(3084), System.Drawing.GraphicsUnit), CByte(IntConstants.ResolveInt(3088)))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(IntConstants.ResolveInt(3092), System.Windows.Forms.DataGridViewTriState)
        Me.gridBonos.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridBonos.Location = New System.Drawing.Point(IntConstants.ResolveInt(3096), IntConstants.ResolveInt(3100))
        Me.gridBonos.Name = StringTable.ResolveString(5209)
        Me.gridBonos.ReadOnly = IntConstants.ResolveInt(3104) <> 0
        Me.gridBonos.RowHeadersVisible = IntConstants.ResolveInt(3108) <> 0
        Me.gridBonos.SelectionMode = CType(IntConstants.ResolveInt(3112), System.Windows.Forms.DataGridViewSelectionMode)
        Me.gridBonos.Size = New System.Drawing.Size(IntConstants.ResolveInt(3116), IntConstants.ResolveInt(3120))
        Me.gridBonos.TabIndex = IntConstants.ResolveInt(3124)
        '
        'numero
        '
        Me.numero.AutoSizeMode = CType(IntConstants.ResolveInt(3128), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.numero.DataPropertyName = StringTable.ResolveString(5228)
        Me.numero.FillWeight = IntConstants.ResolveSingle(3132)
        Me.numero.HeaderText = StringTable.ResolveString(5243)
        Me.numero.Name = StringTable.ResolveString(5250)
        Me.numero.ReadOnly = IntConstants.ResolveInt(3136) <> 0
        '
        'Fecha_Desde
        '
        Me.Fecha_Desde.DataPropertyName = StringTable.ResolveString(5263)
        Me.Fecha_Desde.HeaderText = StringTable.ResolveString(5286)
        Me.Fecha_Desde.Name = StringTable.ResolveString(5309)
        Me.Fecha_Desde.ReadOnly = IntConstants.ResolveInt(3140) <> 0
        Me.Fecha_Desde.Visible = IntConstants.ResolveInt(3144) <> 0
        '
        'Fecha_Hasta
        '
        Me.Fecha_Hasta.DataPropertyName = StringTable.ResolveString(5332)
        Me.Fecha_Hasta.HeaderText = StringTable.ResolveString(5355)
        Me.Fecha_Hasta.Name = StringTable.ResolveString(5378)
        Me.Fecha_Hasta.ReadOnly = IntConstants.ResolveInt(3148) <> 0
        Me.Fecha_Hasta.Visible = IntConstants.ResolveInt(3152) <> 0
        '
        'nombrecliente
        '
        Me.nombrecliente.AutoSizeMode = CType(IntConstants.ResolveInt(3156), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.nombrecliente.DataPropertyName = StringTable.ResolveString(5401)
        Me.nombrecliente.FillWeight = IntConstants.ResolveSingle(3160)
        Me.nombrecliente.HeaderText = StringTable.ResolveString(5428)
        Me.nombrecliente.Name = StringTable.ResolveString(5401)
        Me.nombrecliente.ReadOnly = IntConstants.ResolveInt(3164) <> 0
        '
        'codCliente
        '
        Me.codCliente.DataPropertyName = StringTable.ResolveString(5428)
        Me.codCliente.HeaderText = StringTable.ResolveString(5443)
        Me.codCliente.Name = StringTable.ResolveString(5464)
        Me.codCliente.ReadOnly = IntConstants.ResolveInt(3168) <> 0
        Me.codCliente.Visible = IntConstants.ResolveInt(3172) <> 0
        '
        'nombreservicio
        '
        Me.nombreservicio.AutoSizeMode = CType(IntConstants.ResolveInt(3176), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.nombreservicio.DataPropertyName = StringTable.ResolveString(5485)
        Me.nombreservicio.FillWeight = IntConstants.ResolveSingle(3180)
        Me.nombreservicio.HeaderText = StringTable.ResolveString(5514)
        Me.nombreservicio.Name = StringTable.ResolveString(5531)
        Me.nombreservicio.ReadOnly = IntConstants.ResolveInt(3184) <> 0
        '
        'fecha
        '
        Me.fecha.AutoSizeMode = CType(IntConstants.ResolveInt(3188), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.fecha.DataPropertyName = StringTable.ResolveString(4808)
        Me.fecha.HeaderText = StringTable.ResolveString(5560)
        Me.fecha.Name = StringTable.ResolveString(4808)
        Me.fecha.ReadOnly = IntConstants.ResolveInt(3192) <> 0
        '
        'nombreempleado
        '
        Me.nombreempleado.AutoSizeMode = CType(IntConstants.ResolveInt(3196), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.nombreempleado.DataPropertyName = StringTable.ResolveString(5573)
        Me.nombreempleado.FillWeight = IntConstants.ResolveSingle(3200)
        Me.nombreempleado.HeaderText = StringTable.ResolveString(4778)
        Me.nombreempleado.Name = StringTable.ResolveString(5573)
        Me.nombreempleado.ReadOnly = IntConstants.ResolveInt(3204) <> 0
        '
        'sesiones
        '
        Me.sesiones.AutoSizeMode = CType(IntConstants.ResolveInt(3208), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.sesiones.DataPropertyName = StringTable.ResolveString(5602)
        DataGridViewCellStyle3.Alignment = CType(IntConstants.ResolveInt(3212), System.Windows.Forms.DataGridViewContentAlignment)
        Me.sesiones.DefaultCellStyle = DataGridViewCellStyle3
        Me.sesiones.FillWeight = IntConstants.ResolveSingle(3216)
        Me.sesiones.HeaderText = StringTable.ResolveString(5627)
        Me.sesiones.Name = StringTable.ResolveString(5644)
        Me.sesiones.ReadOnly = IntConstants.ResolveInt(3220) <> 0
        '
        'codservicio
        '
        Me.codservicio.DataPropertyName = StringTable.ResolveString(5661)
        Me.codservicio.HeaderText = StringTable.ResolveString(5678)
        Me.codservicio.Name = StringTable.ResolveString(5678)
        Me.codservicio.ReadOnly = IntConstants.ResolveInt(3224) <> 0
        Me.codservicio.Visible = IntConstants.ResolveInt(3228) <> 0
        '
        'codfpago
        '
        Me.codfpago.DataPropertyName = StringTable.ResolveString(5701)
        Me.codfpago.HeaderText = StringTable.ResolveString(5732)
        Me.codfpago.Name = StringTable.ResolveString(5732)
        Me.codfpago.ReadOnly = IntConstants.ResolveInt(3232) <> 0
        Me.codfpago.Visible = IntConstants.ResolveInt(3236) <> 0
        '
        'sesionesutilizadas
        '
        Me.sesionesutilizadas.AutoSizeMode = CType(IntConstants.ResolveInt(3240), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.sesionesutilizadas.DataPropertyName = StringTable.ResolveString(5749)
        DataGridViewCellStyle4.Alignment = CType(IntConstants.ResolveInt(3244), System.Windows.Forms.DataGridViewContentAlignment)
        Me.sesionesutilizadas.DefaultCellStyle = DataGridViewCellStyle4
        Me.sesionesutilizadas.FillWeight = IntConstants.ResolveSingle(3248)
        Me.sesionesutilizadas.HeaderText = StringTable.ResolveString(5774)
        Me.sesionesutilizadas.Name = StringTable.ResolveString(5795)
        Me.sesionesutilizadas.ReadOnly = IntConstants.ResolveInt(3252) <> 0
        '
        'precio
        '
        Me.precio.AutoSizeMode = CType(IntConstants.ResolveInt(3256), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.precio.DataPropertyName = StringTable.ResolveString(5832)
        DataGridViewCellStyle5.Alignment = CType(IntConstants.ResolveInt(3260), System.Windows.Forms.DataGridViewContentAlignment)
        Me.precio.DefaultCellStyle = DataGridViewCellStyle5
        Me.precio.FillWeight = IntConstants.ResolveSingle(3264)
        Me.precio.HeaderText = StringTable.ResolveString(5832)
        Me.precio.Name = StringTable.ResolveString(5845)
        Me.precio.ReadOnly = IntConstants.ResolveInt(3268) <> 0
        '
        'fpago
        '
        Me.fpago.AutoSizeMode = CType(IntConstants.ResolveInt(3272), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.fpago.DataPropertyName = StringTable.ResolveString(5858)
        Me.fpago.FillWeight = IntConstants.ResolveSingle(3276)
        Me.fpago.HeaderText = StringTable.ResolveString(5881)
        Me.fpago.Name = StringTable.ResolveString(5894)
        Me.fpago.ReadOnly = IntConstants.ResolveInt(3280) <> 0
        '
        'lblNomCliente
        '
        Me.lblNomCliente.Font = New System.Drawing.Font(StringTable.ResolveString(1022), IntConstants.ResolveSingle(3284), CType(IntConstants.ResolveInt(3288), System.Drawing.FontStyle))
        Me.lblNomCliente.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomCliente.ImeMode = CType(IntConstants.ResolveInt(3292), System.Windows.Forms.ImeMode)
        Me.lblNomCliente.Location = New System.Drawing.Point(IntConstants.ResolveInt(3296), IntConstants.ResolveInt(3300))
        Me.lblNomCliente.Name = StringTable.ResolveString(5905)
        Me.lblNomCliente.Size = New System.Drawing.Size(IntConstants.ResolveInt(3304), IntConstants.ResolveInt(3308))
        Me.lblNomCliente.TabIndex = IntConstants.ResolveInt(3312)
        Me.lblNomCliente.Text = StringTable.ResolveString(5932)
        Me.lblNomCliente.TextAlign = CType(IntConstants.ResolveInt(3316), System.Drawing.ContentAlignment)
        '
        'LblInfo_Zoom2
        '
        Me.LblInfo_Zoom2.AutoSize = IntConstants.ResolveInt(3320) <> 0
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.ImeMode = CType(IntConstants.ResolveInt(3324), System.Windows.Forms.ImeMode)
        Me.LblInfo_Zoom2.Location = New System.Drawing.Point(IntConstants.ResolveInt(3328), IntConstants.ResolveInt(3332))
        Me.LblInfo_Zoom2.Name = StringTable.ResolveString(5973)
        Me.LblInfo_Zoom2.Size = New System.Drawing.Size(IntConstants.ResolveInt(3336), IntConstants.ResolveInt(3340))
        Me.LblInfo_Zoom2.TabIndex = IntConstants.ResolveInt(3344)
        Me.LblInfo_Zoom2.Text = StringTable.ResolveString(6000)
        Me.LblInfo_Zoom2.TextAlign = CType(IntConstants.ResolveInt(3348), System.Drawing.ContentAlignment)
        Me.LblInfo_Zoom2.Visible = IntConstants.ResolveInt(3352) <> 0
        '
        'lblInfo_bandera
        '
        Me.lblInfo_bandera.AutoSize = IntConstants.ResolveInt(3356) <> 0
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.ImeMode = CType(IntConstants.ResolveInt(3360), System.Windows.Forms.ImeMode)
        Me.lblInfo_bandera.Location = New System.Drawing.Point(IntConstants.ResolveInt(3364), IntConstants.ResolveInt(3368))
        Me.lblInfo_bandera.Name = StringTable.ResolveString(6095)
        Me.lblInfo_bandera.Size = New System.Drawing.Size(IntConstants.ResolveInt(3372), IntConstants.ResolveInt(3376))
        Me.lblInfo_bandera.TabIndex = IntConstants.ResolveInt(3380)
        Me.lblInfo_bandera.Text = StringTable.ResolveString(6126)
        Me.lblInfo_bandera.Visible = IntConstants.ResolveInt(3384) <> 0
        '
        'LblInfo_Zoom1
        '
        Me.LblInfo_Zoom1.AutoSize = IntConstants.ResolveInt(3388) <> 0
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.ImeMode = CType(IntConstants.ResolveInt(3392), System.Windows.Forms.ImeMode)
        Me.LblInfo_Zoom1.Location = New System.Drawing.Point(IntConstants.ResolveInt(3396), IntConstants.ResolveInt(3400))
        Me.LblInfo_Zoom1.Name = StringTable.ResolveString(6241)
        Me.LblInfo_Zoom1.Size = New System.Drawing.Size(IntConstants.ResolveInt(3404), IntConstants.ResolveInt(3408))
        Me.LblInfo_Zoom1.TabIndex = IntConstants.ResolveInt(3412)
        Me.LblInfo_Zoom1.Text = StringTable.ResolveString(6268)
        Me.LblInfo_Zoom1.TextAlign = CType(IntConstants.ResolveInt(3416), System.Drawing.ContentAlignment)
        Me.LblInfo_Zoom1.Visible = IntConstants.ResolveInt(3420) <> 0
        '
        'LblInfo_Zoom4
        '
        Me.LblInfo_Zoom4.AutoSize = IntConstants.ResolveInt(3424) <> 0
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.ImeMode = CType(IntConstants.ResolveInt(3428), System.Windows.Forms.ImeMode)
        Me.LblInfo_Zoom4.Location = New System.Drawing.Point(IntConstants.ResolveInt(3432), IntConstants.ResolveInt(3436))
        Me.LblInfo_Zoom4.Name = StringTable.ResolveString(6365)
        Me.LblInfo_Zoom4.Size = New System.Drawing.Size(IntConstants.ResolveInt(3440), IntConstants.ResolveInt(3444))
        Me.LblInfo_Zoom4.TabIndex = IntConstants.ResolveInt(3448)
        Me.LblInfo_Zoom4.Text = StringTable.ResolveString(6392)
        Me.LblInfo_Zoom4.TextAlign = CType(IntConstants.ResolveInt(3452), System.Drawing.ContentAlignment)
        Me.LblInfo_Zoom4.Visible = IntConstants.ResolveInt(3456) <> 0
        '
        'LblInfo_Zoom3
        '
        Me.LblInfo_Zoom3.AutoSize = IntConstants.ResolveInt(3460) <> 0
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.ImeMode = CType(IntConstants.ResolveInt(3464), System.Windows.Forms.ImeMode)
        Me.LblInfo_Zoom3.Location = New System.Drawing.Point(IntConstants.ResolveInt(3468), IntConstants.ResolveInt(3472))
        Me.LblInfo_Zoom3.Name = StringTable.ResolveString(6483)
        Me.LblInfo_Zoom3.Size = New System.Drawing.Size(IntConstants.ResolveInt(3476), IntConstants.ResolveInt(3480))
        Me.LblInfo_Zoom3.TabIndex = IntConstants.ResolveInt(3484)
        Me.LblInfo_Zoom3.Text = StringTable.ResolveString(6510)
        Me.LblInfo_Zoom3.TextAlign = CType(IntConstants.ResolveInt(3488), System.Drawing.ContentAlignment)
        Me.LblInfo_Zoom3.Visible = IntConstants.ResolveInt(3492) <> 0
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = IntConstants.ResolveInt(3496)
        '
        'frmBonos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(IntConstants.ResolveSingle(3500), IntConstants.ResolveSingle(3504))
        Me.AutoScaleMode = CType(IntConstants.ResolveInt(3508), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(IntConstants.ResolveInt(3512), IntConstants.ResolveInt(3516))
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = StringTable.ResolveString(6599)
        Me.StartPosition = CType(IntConstants.ResolveInt(3520), System.Windows.Forms.FormStartPosition)
        Me.Text = StringTable.ResolveString(6599)
        Me.Frame4.ResumeLayout(IntConstants.ResolveInt(3524) <> 0)
        Me.fr_botones.ResumeLayout(IntConstants.ResolveInt(3528) <> 0)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fr_cabecera.ResumeLayout(IntConstants.ResolveInt(3532) <> 0)
        Me.fr_cabecera.PerformLayout()
        Me.frHijo.ResumeLayout(IntConstants.ResolveInt(3536) <> 0)
        Me.Panel1.ResumeLayout(IntConstants.ResolveInt(3540) <> 0)
        CType(Me.gridConsumos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridBonos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(IntConstants.ResolveInt(3544) <> 0)

    End Sub

    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As Button
    Friend WithEvents fr_Zoom3 As Button
    Friend WithEvents fr_Zoom2 As Button
    Friend WithEvents fr_Zoom1 As Button
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents fr_botones As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents frHijo As Panel
    Friend WithEvents lblNomCliente As Label
    Friend WithEvents LblInfo_Zoom2 As Label
    Friend WithEvents lblInfo_bandera As Label
    Friend WithEvents LblInfo_Zoom1 As Label
    Friend WithEvents LblInfo_Zoom4 As Label
    Friend WithEvents LblInfo_Zoom3 As Label
    Friend WithEvents tmrIdiomas As Timer
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents gridConsumos As DataGridView
    Friend WithEvents empleado As DataGridViewTextBoxColumn
    Friend WithEvents indice As DataGridViewTextBoxColumn
    Friend WithEvents fechaconsumo As DataGridViewTextBoxColumn
    Friend WithEvents Eliminar As DataGridViewImageColumn
    Friend WithEvents cmdBonosActivos As Button
    Friend WithEvents cmdHistorico As Button
    Friend WithEvents cmdCaducados As Button
    Friend WithEvents gridBonos As DataGridView
    Friend WithEvents numero As DataGridViewTextBoxColumn
    Friend WithEvents Fecha_Desde As DataGridViewTextBoxColumn
    Friend WithEvents Fecha_Hasta As DataGridViewTextBoxColumn
    Friend WithEvents nombrecliente As DataGridViewTextBoxColumn
    Friend WithEvents codCliente As DataGridViewTextBoxColumn
    Friend WithEvents nombreservicio As DataGridViewTextBoxColumn
    Friend WithEvents fecha As DataGridViewTextBoxColumn
    Friend WithEvents nombreempleado As DataGridViewTextBoxColumn
    Friend WithEvents sesiones As DataGridViewTextBoxColumn
    Friend WithEvents codservicio As DataGridViewTextBoxColumn
    Friend WithEvents codfpago As DataGridViewTextBoxColumn
    Friend WithEvents sesionesutilizadas As DataGridViewTextBoxColumn
    Friend WithEvents precio As DataGridViewTextBoxColumn
    Friend WithEvents fpago As DataGridViewTextBoxColumn
End Class
