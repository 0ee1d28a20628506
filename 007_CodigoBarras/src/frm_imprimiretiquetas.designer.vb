Imports BarcodeApp

Partial Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_imprimiretiquetas))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.lblNomEtiqueta = New System.Windows.Forms.Label()
        Me.panelEtiquetas = New PanelTactil.PanelTactil()
        Me.fr_horizontal = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.bt_salir_imprimir = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grid_seleccion_2 = New System.Windows.Forms.DataGridView()
        Me.grid_seleccion = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bt_confirmarcantidad = New System.Windows.Forms.Button()
        Me.txt_cantidadetiquetas = New System.Windows.Forms.TextBox()
        Me.lb_cantidad = New System.Windows.Forms.Label()
        Me.lb_nombreproducto = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lb_titulogrid = New System.Windows.Forms.Label()
        Me.bt_ver_todos = New System.Windows.Forms.Button()
        Me.bt_buscarnombre = New System.Windows.Forms.Button()
        Me.bt_buscarcodigo = New System.Windows.Forms.Button()
        Me.txt_nombreproducto = New System.Windows.Forms.TextBox()
        Me.txt_codigoproducto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grid_productos = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre_Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Talla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoInterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.frImprimirAPartir = New System.Windows.Forms.Panel()
        Me.txt_empezar = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.codigo_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.talla_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.color_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pvp_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoPrograma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Borrar2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CodigoInterno_sel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.talla_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.color_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pvp_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_sel_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoPrograma_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Borrar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CodigoInterno_sel2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grid_seleccion_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_seleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frImprimirAPartir.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LocucionVoz1)
        Me.Panel1.Controls.Add(Me.lblNomEtiqueta)
        Me.Panel1.Controls.Add(Me.panelEtiquetas)
        Me.Panel1.Controls.Add(Me.fr_horizontal)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Controls.Add(Me.bt_salir_imprimir)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.bt_confirmarcantidad)
        Me.Panel1.Controls.Add(Me.txt_cantidadetiquetas)
        Me.Panel1.Controls.Add(Me.lb_cantidad)
        Me.Panel1.Controls.Add(Me.lb_nombreproducto)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.frImprimirAPartir)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = StringTable.ReadString(7941)
        Me.Panel1.Size = New System.Drawing.Size(1024, 768)
        Me.Panel1.TabIndex = 22
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = ""
        Me.LocucionVoz1.AudiosNomPrograma = StringTable.ReadString(23175)
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVoz1.CambiarTextoBoton = StringTable.ReadString(23184)
        Me.LocucionVoz1.IdAudio = StringTable.ReadString(32405)
        Me.LocucionVoz1.Location = New System.Drawing.Point(947, 3)
        Me.LocucionVoz1.Name = StringTable.ReadString(23200)
        Me.LocucionVoz1.Size = New System.Drawing.Size(60, 60)
        Me.LocucionVoz1.TabIndex = 70
        '
        'lblNomEtiqueta
        '
        Me.lblNomEtiqueta.AutoSize = True
        Me.lblNomEtiqueta.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEtiqueta.Location = New System.Drawing.Point(738, 463)
        Me.lblNomEtiqueta.Name = StringTable.ReadString(32410)
        Me.lblNomEtiqueta.Size = New System.Drawing.Size(0, 16)
        Me.lblNomEtiqueta.TabIndex = 66
        '
        'panelEtiquetas
        '
        Me.panelEtiquetas.BackColor = System.Drawing.SystemColors.Control
        Me.panelEtiquetas.ColorActivado = True
        Me.panelEtiquetas.ColorFondoPanel = System.Drawing.SystemColors.Control
        Me.panelEtiquetas.ColorVisible = False
        Me.panelEtiquetas.FlechaDerVisible = True
        Me.panelEtiquetas.FlechaIzqVisible = True
        Me.panelEtiquetas.Location = New System.Drawing.Point(522, 493)
        Me.panelEtiquetas.MovimientoActivado = True
        Me.panelEtiquetas.MovimientoVisible = False
        Me.panelEtiquetas.Name = StringTable.ReadString(32439)
        Me.panelEtiquetas.NumColumnasPanelInterno = 4
        Me.panelEtiquetas.NumFilasPanelInterno = 1
        Me.panelEtiquetas.Size = New System.Drawing.Size(485, 108)
        Me.panelEtiquetas.TabIndex = 65
        '
        'fr_horizontal
        '
        Me.fr_horizontal.BackColor = System.Drawing.SystemColors.Highlight
        Me.fr_horizontal.Location = New System.Drawing.Point(0, 65)
        Me.fr_horizontal.Name = StringTable.ReadString(22390)
        Me.fr_horizontal.Size = New System.Drawing.Size(1024, 1)
        Me.fr_horizontal.TabIndex = 64
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font(StringTable.ReadString(119), 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(17, 26)
        Me.lblTitulo.Name = StringTable.ReadString(8047)
        Me.lblTitulo.Size = New System.Drawing.Size(993, 29)
        Me.lblTitulo.TabIndex = 34
        Me.lblTitulo.Text = StringTable.ReadString(32468)
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_salir_imprimir
        '
        Me.bt_salir_imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir_imprimir.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir_imprimir.Image = CType(resources.GetObject(StringTable.ReadString(27083)), System.Drawing.Image)
        Me.bt_salir_imprimir.Location = New System.Drawing.Point(784, 658)
        Me.bt_salir_imprimir.Name = StringTable.ReadString(27130)
        Me.bt_salir_imprimir.Size = New System.Drawing.Size(223, 63)
        Me.bt_salir_imprimir.TabIndex = 31
        Me.bt_salir_imprimir.Text = StringTable.ReadString(7738)
        Me.bt_salir_imprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir_imprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir_imprimir.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject(StringTable.ReadString(10574)), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(522, 658)
        Me.Button1.Name = StringTable.ReadString(10601)
        Me.Button1.Size = New System.Drawing.Size(263, 63)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = StringTable.ReadString(32551)
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(529, 463)
        Me.Label4.Name = StringTable.ReadString(21741)
        Me.Label4.Size = New System.Drawing.Size(195, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = StringTable.ReadString(32568)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grid_seleccion_2)
        Me.GroupBox2.Controls.Add(Me.grid_seleccion)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font(StringTable.ReadString(119), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(511, 89)
        Me.GroupBox2.Name = StringTable.ReadString(23673)
        Me.GroupBox2.Size = New System.Drawing.Size(499, 371)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = StringTable.ReadString(32623)
        '
        'grid_seleccion_2
        '
        Me.grid_seleccion_2.AllowUserToAddRows = False
        Me.grid_seleccion_2.AllowUserToDeleteRows = False
        Me.grid_seleccion_2.BackgroundColor = System.Drawing.Color.White
        Me.grid_seleccion_2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_seleccion_2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo_sel_2, Me.nombre_sel_2, Me.talla_sel_2, Me.color_sel_2, Me.pvp_sel_2, Me.cantidad_sel_2, Me.CodigoPrograma_2, Me.Borrar, Me.CodigoInterno_sel2})
        Me.grid_seleccion_2.Location = New System.Drawing.Point(230, 255)
        Me.grid_seleccion_2.Name = StringTable.ReadString(32672)
        Me.grid_seleccion_2.ReadOnly = True
        Me.grid_seleccion_2.RowHeadersVisible = False
        Me.grid_seleccion_2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_seleccion_2.Size = New System.Drawing.Size(492, 192)
        Me.grid_seleccion_2.TabIndex = 7
        Me.grid_seleccion_2.Visible = False
        '
        'grid_seleccion
        '
        Me.grid_seleccion.AllowUserToAddRows = False
        Me.grid_seleccion.AllowUserToDeleteRows = False
        Me.grid_seleccion.AllowUserToOrderColumns = True
        Me.grid_seleccion.AllowUserToResizeColumns = False
        Me.grid_seleccion.AllowUserToResizeRows = False
        Me.grid_seleccion.BackgroundColor = System.Drawing.Color.White
        Me.grid_seleccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_seleccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo_sel, Me.nombre_sel, Me.talla_sel, Me.color_sel, Me.pvp_sel, Me.cantidad_sel, Me.CodigoPrograma, Me.Borrar2, Me.CodigoInterno_sel})
        Me.grid_seleccion.Location = New System.Drawing.Point(4, 26)
        Me.grid_seleccion.Name = StringTable.ReadString(32705)
        Me.grid_seleccion.ReadOnly = True
        Me.grid_seleccion.RowHeadersVisible = False
        Me.grid_seleccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_seleccion.Size = New System.Drawing.Size(492, 313)
        Me.grid_seleccion.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 342)
        Me.Label6.Name = StringTable.ReadString(22336)
        Me.Label6.Size = New System.Drawing.Size(160, 14)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = StringTable.ReadString(32734)
        '
        'bt_confirmarcantidad
        '
        Me.bt_confirmarcantidad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_confirmarcantidad.Image = CType(resources.GetObject(StringTable.ReadString(32785)), System.Drawing.Image)
        Me.bt_confirmarcantidad.Location = New System.Drawing.Point(335, 645)
        Me.bt_confirmarcantidad.Name = StringTable.ReadString(32838)
        Me.bt_confirmarcantidad.Size = New System.Drawing.Size(101, 76)
        Me.bt_confirmarcantidad.TabIndex = 26
        Me.bt_confirmarcantidad.UseVisualStyleBackColor = True
        '
        'txt_cantidadetiquetas
        '
        Me.txt_cantidadetiquetas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_cantidadetiquetas.Font = New System.Drawing.Font(StringTable.ReadString(119), 44.0!)
        Me.txt_cantidadetiquetas.Location = New System.Drawing.Point(180, 645)
        Me.txt_cantidadetiquetas.Name = StringTable.ReadString(26972)
        Me.txt_cantidadetiquetas.Size = New System.Drawing.Size(149, 79)
        Me.txt_cantidadetiquetas.TabIndex = 25
        Me.txt_cantidadetiquetas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_cantidad
        '
        Me.lb_cantidad.AutoSize = True
        Me.lb_cantidad.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_cantidad.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_cantidad.Location = New System.Drawing.Point(17, 682)
        Me.lb_cantidad.Name = StringTable.ReadString(27015)
        Me.lb_cantidad.Size = New System.Drawing.Size(159, 16)
        Me.lb_cantidad.TabIndex = 24
        Me.lb_cantidad.Text = StringTable.ReadString(27038)
        Me.lb_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_nombreproducto
        '
        Me.lb_nombreproducto.AutoSize = True
        Me.lb_nombreproducto.Font = New System.Drawing.Font(StringTable.ReadString(119), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_nombreproducto.Location = New System.Drawing.Point(177, 618)
        Me.lb_nombreproducto.Name = StringTable.ReadString(26792)
        Me.lb_nombreproducto.Size = New System.Drawing.Size(187, 23)
        Me.lb_nombreproducto.TabIndex = 23
        Me.lb_nombreproducto.Text = StringTable.ReadString(29763)
        Me.lb_nombreproducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lb_titulogrid)
        Me.GroupBox1.Controls.Add(Me.bt_ver_todos)
        Me.GroupBox1.Controls.Add(Me.bt_buscarnombre)
        Me.GroupBox1.Controls.Add(Me.bt_buscarcodigo)
        Me.GroupBox1.Controls.Add(Me.txt_nombreproducto)
        Me.GroupBox1.Controls.Add(Me.txt_codigoproducto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.grid_productos)
        Me.GroupBox1.Font = New System.Drawing.Font(StringTable.ReadString(119), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 89)
        Me.GroupBox1.Name = StringTable.ReadString(24235)
        Me.GroupBox1.Size = New System.Drawing.Size(489, 512)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = StringTable.ReadString(32879)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(143, 74)
        Me.Label1.Name = StringTable.ReadString(10449)
        Me.Label1.Size = New System.Drawing.Size(164, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = StringTable.ReadString(32940)
        '
        'lb_titulogrid
        '
        Me.lb_titulogrid.AutoSize = True
        Me.lb_titulogrid.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_titulogrid.Location = New System.Drawing.Point(7, 129)
        Me.lb_titulogrid.Name = StringTable.ReadString(32991)
        Me.lb_titulogrid.Size = New System.Drawing.Size(345, 14)
        Me.lb_titulogrid.TabIndex = 18
        Me.lb_titulogrid.Text = StringTable.ReadString(33018)
        '
        'bt_ver_todos
        '
        Me.bt_ver_todos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_ver_todos.Location = New System.Drawing.Point(4, 99)
        Me.bt_ver_todos.Name = StringTable.ReadString(33123)
        Me.bt_ver_todos.Size = New System.Drawing.Size(473, 25)
        Me.bt_ver_todos.TabIndex = 17
        Me.bt_ver_todos.Text = StringTable.ReadString(33148)
        Me.bt_ver_todos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_ver_todos.UseVisualStyleBackColor = True
        Me.bt_ver_todos.Visible = False
        '
        'bt_buscarnombre
        '
        Me.bt_buscarnombre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_buscarnombre.Font = New System.Drawing.Font(StringTable.ReadString(119), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_buscarnombre.Image = CType(resources.GetObject(StringTable.ReadString(33195)), System.Drawing.Image)
        Me.bt_buscarnombre.Location = New System.Drawing.Point(295, 47)
        Me.bt_buscarnombre.Name = StringTable.ReadString(33238)
        Me.bt_buscarnombre.Size = New System.Drawing.Size(182, 23)
        Me.bt_buscarnombre.TabIndex = 7
        Me.bt_buscarnombre.Text = StringTable.ReadString(33269)
        Me.bt_buscarnombre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_buscarnombre.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_buscarnombre.UseVisualStyleBackColor = True
        '
        'bt_buscarcodigo
        '
        Me.bt_buscarcodigo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_buscarcodigo.Font = New System.Drawing.Font(StringTable.ReadString(119), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_buscarcodigo.Image = CType(resources.GetObject(StringTable.ReadString(33300)), System.Drawing.Image)
        Me.bt_buscarcodigo.Location = New System.Drawing.Point(295, 22)
        Me.bt_buscarcodigo.Name = StringTable.ReadString(33343)
        Me.bt_buscarcodigo.Size = New System.Drawing.Size(182, 23)
        Me.bt_buscarcodigo.TabIndex = 6
        Me.bt_buscarcodigo.Text = StringTable.ReadString(33374)
        Me.bt_buscarcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_buscarcodigo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_buscarcodigo.UseVisualStyleBackColor = True
        '
        'txt_nombreproducto
        '
        Me.txt_nombreproducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_nombreproducto.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nombreproducto.Location = New System.Drawing.Point(144, 48)
        Me.txt_nombreproducto.Name = StringTable.ReadString(33405)
        Me.txt_nombreproducto.Size = New System.Drawing.Size(145, 23)
        Me.txt_nombreproducto.TabIndex = 5
        '
        'txt_codigoproducto
        '
        Me.txt_codigoproducto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_codigoproducto.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_codigoproducto.Location = New System.Drawing.Point(144, 22)
        Me.txt_codigoproducto.Name = StringTable.ReadString(33442)
        Me.txt_codigoproducto.Size = New System.Drawing.Size(145, 23)
        Me.txt_codigoproducto.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 52)
        Me.Label3.Name = StringTable.ReadString(9938)
        Me.Label3.Size = New System.Drawing.Size(126, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = StringTable.ReadString(33479)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = StringTable.ReadString(9263)
        Me.Label2.Size = New System.Drawing.Size(121, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = StringTable.ReadString(33512)
        '
        'grid_productos
        '
        Me.grid_productos.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.grid_productos.AllowUserToAddRows = False
        Me.grid_productos.AllowUserToDeleteRows = False
        Me.grid_productos.AllowUserToOrderColumns = True
        Me.grid_productos.AllowUserToResizeColumns = False
        Me.grid_productos.AllowUserToResizeRows = False
        Me.grid_productos.BackgroundColor = System.Drawing.Color.White
        Me.grid_productos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grid_productos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_productos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Nombre_Producto, Me.Talla, Me.Color, Me.PVP, Me.CodigoInterno})
        Me.grid_productos.Location = New System.Drawing.Point(4, 148)
        Me.grid_productos.Name = StringTable.ReadString(33545)
        Me.grid_productos.ReadOnly = True
        Me.grid_productos.RowHeadersVisible = False
        Me.grid_productos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grid_productos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_productos.Size = New System.Drawing.Size(473, 355)
        Me.grid_productos.TabIndex = 1
        Me.grid_productos.Visible = False
        '
        'Codigo
        '
        Me.Codigo.HeaderText = StringTable.ReadString(20057)
        Me.Codigo.Name = StringTable.ReadString(20057)
        Me.Codigo.ReadOnly = True
        Me.Codigo.Width = 50
        '
        'Nombre_Producto
        '
        Me.Nombre_Producto.HeaderText = StringTable.ReadString(28160)
        Me.Nombre_Producto.Name = StringTable.ReadString(33574)
        Me.Nombre_Producto.ReadOnly = True
        Me.Nombre_Producto.Width = 200
        '
        'Talla
        '
        Me.Talla.HeaderText = StringTable.ReadString(30418)
        Me.Talla.Name = StringTable.ReadString(30418)
        Me.Talla.ReadOnly = True
        Me.Talla.Width = 60
        '
        'Color
        '
        Me.Color.HeaderText = StringTable.ReadString(30429)
        Me.Color.Name = StringTable.ReadString(30429)
        Me.Color.ReadOnly = True
        Me.Color.Width = 60
        '
        'PVP
        '
        Me.PVP.HeaderText = StringTable.ReadString(33605)
        Me.PVP.Name = StringTable.ReadString(33605)
        Me.PVP.ReadOnly = True
        Me.PVP.Width = 150
        '
        'CodigoInterno
        '
        Me.CodigoInterno.HeaderText = StringTable.ReadString(33612)
        Me.CodigoInterno.Name = StringTable.ReadString(33612)
        Me.CodigoInterno.ReadOnly = True
        Me.CodigoInterno.Visible = False
        '
        'frImprimirAPartir
        '
        Me.frImprimirAPartir.Controls.Add(Me.txt_empezar)
        Me.frImprimirAPartir.Controls.Add(Me.Label5)
        Me.frImprimirAPartir.Location = New System.Drawing.Point(522, 607)
        Me.frImprimirAPartir.Name = StringTable.ReadString(33639)
        Me.frImprimirAPartir.Size = New System.Drawing.Size(474, 48)
        Me.frImprimirAPartir.TabIndex = 69
        Me.frImprimirAPartir.Visible = False
        '
        'txt_empezar
        '
        Me.txt_empezar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_empezar.Font = New System.Drawing.Font(StringTable.ReadString(119), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_empezar.Location = New System.Drawing.Point(219, 8)
        Me.txt_empezar.Name = StringTable.ReadString(33674)
        Me.txt_empezar.Size = New System.Drawing.Size(98, 33)
        Me.txt_empezar.TabIndex = 68
        Me.txt_empezar.Text = StringTable.ReadString(4389)
        Me.txt_empezar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(StringTable.ReadString(119), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 16)
        Me.Label5.Name = StringTable.ReadString(23000)
        Me.Label5.Size = New System.Drawing.Size(214, 16)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = StringTable.ReadString(33697)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'codigo_sel
        '
        Me.codigo_sel.HeaderText = StringTable.ReadString(20057)
        Me.codigo_sel.Name = StringTable.ReadString(33764)
        Me.codigo_sel.ReadOnly = True
        Me.codigo_sel.Width = 10
        '
        'nombre_sel
        '
        Me.nombre_sel.HeaderText = StringTable.ReadString(28160)
        Me.nombre_sel.Name = StringTable.ReadString(33785)
        Me.nombre_sel.ReadOnly = True
        Me.nombre_sel.Width = 208
        '
        'talla_sel
        '
        Me.talla_sel.FillWeight = 25.0!
        Me.talla_sel.HeaderText = StringTable.ReadString(30418)
        Me.talla_sel.Name = StringTable.ReadString(33806)
        Me.talla_sel.ReadOnly = True
        Me.talla_sel.Width = 52
        '
        'color_sel
        '
        Me.color_sel.FillWeight = 25.0!
        Me.color_sel.HeaderText = StringTable.ReadString(30429)
        Me.color_sel.Name = StringTable.ReadString(33825)
        Me.color_sel.ReadOnly = True
        Me.color_sel.Width = 52
        '
        'pvp_sel
        '
        Me.pvp_sel.FillWeight = 40.0!
        Me.pvp_sel.HeaderText = StringTable.ReadString(33605)
        Me.pvp_sel.Name = StringTable.ReadString(33844)
        Me.pvp_sel.ReadOnly = True
        Me.pvp_sel.Width = 84
        '
        'cantidad_sel
        '
        Me.cantidad_sel.FillWeight = 40.0!
        Me.cantidad_sel.HeaderText = StringTable.ReadString(33859)
        Me.cantidad_sel.Name = StringTable.ReadString(33876)
        Me.cantidad_sel.ReadOnly = True
        Me.cantidad_sel.Width = 83
        '
        'CodigoPrograma
        '
        Me.CodigoPrograma.HeaderText = StringTable.ReadString(33901)
        Me.CodigoPrograma.Name = StringTable.ReadString(33930)
        Me.CodigoPrograma.ReadOnly = True
        Me.CodigoPrograma.Visible = False
        '
        'Borrar2
        '
        Me.Borrar2.FillWeight = 20.0!
        Me.Borrar2.HeaderText = StringTable.ReadString(33959)
        Me.Borrar2.Image = CType(resources.GetObject(StringTable.ReadString(33972)), System.Drawing.Image)
        Me.Borrar2.Name = StringTable.ReadString(33999)
        Me.Borrar2.ReadOnly = True
        Me.Borrar2.Visible = False
        Me.Borrar2.Width = 40
        '
        'CodigoInterno_sel
        '
        Me.CodigoInterno_sel.HeaderText = StringTable.ReadString(33612)
        Me.CodigoInterno_sel.Name = StringTable.ReadString(34014)
        Me.CodigoInterno_sel.ReadOnly = True
        Me.CodigoInterno_sel.Visible = False
        '
        'codigo_sel_2
        '
        Me.codigo_sel_2.HeaderText = StringTable.ReadString(20057)
        Me.codigo_sel_2.Name = StringTable.ReadString(34049)
        Me.codigo_sel_2.ReadOnly = True
        Me.codigo_sel_2.Width = 10
        '
        'nombre_sel_2
        '
        Me.nombre_sel_2.HeaderText = StringTable.ReadString(28160)
        Me.nombre_sel_2.Name = StringTable.ReadString(34074)
        Me.nombre_sel_2.ReadOnly = True
        Me.nombre_sel_2.Width = 200
        '
        'talla_sel_2
        '
        Me.talla_sel_2.HeaderText = StringTable.ReadString(30418)
        Me.talla_sel_2.Name = StringTable.ReadString(34099)
        Me.talla_sel_2.ReadOnly = True
        Me.talla_sel_2.Width = 60
        '
        'color_sel_2
        '
        Me.color_sel_2.HeaderText = StringTable.ReadString(30429)
        Me.color_sel_2.Name = StringTable.ReadString(34122)
        Me.color_sel_2.ReadOnly = True
        Me.color_sel_2.Width = 60
        '
        'pvp_sel_2
        '
        Me.pvp_sel_2.HeaderText = StringTable.ReadString(33605)
        Me.pvp_sel_2.Name = StringTable.ReadString(34145)
        Me.pvp_sel_2.ReadOnly = True
        Me.pvp_sel_2.Width = 75
        '
        'cantidad_sel_2
        '
        Me.cantidad_sel_2.HeaderText = StringTable.ReadString(33859)
        Me.cantidad_sel_2.Name = StringTable.ReadString(34164)
        Me.cantidad_sel_2.ReadOnly = True
        '
        'CodigoPrograma_2
        '
        Me.CodigoPrograma_2.HeaderText = StringTable.ReadString(33901)
        Me.CodigoPrograma_2.Name = StringTable.ReadString(34193)
        Me.CodigoPrograma_2.ReadOnly = True
        Me.CodigoPrograma_2.Visible = False
        '
        'Borrar
        '
        Me.Borrar.HeaderText = StringTable.ReadString(33959)
        Me.Borrar.Image = CType(resources.GetObject(StringTable.ReadString(34226)), System.Drawing.Image)
        Me.Borrar.Name = StringTable.ReadString(33959)
        Me.Borrar.ReadOnly = True
        Me.Borrar.Visible = False
        '
        'CodigoInterno_sel2
        '
        Me.CodigoInterno_sel2.HeaderText = StringTable.ReadString(34251)
        Me.CodigoInterno_sel2.Name = StringTable.ReadString(34288)
        Me.CodigoInterno_sel2.ReadOnly = True
        Me.CodigoInterno_sel2.Visible = False
        '
        'frm_imprimiretiquetas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject(StringTable.ReadString(26614)), System.Drawing.Icon)
        Me.Name = StringTable.ReadString(34325)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringTable.ReadString(34368)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grid_seleccion_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_seleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frImprimirAPartir.ResumeLayout(False)
        Me.frImprimirAPartir.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
