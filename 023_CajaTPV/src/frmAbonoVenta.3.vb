Partial Public Class frmAbonoVenta
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbonoVenta))
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.frDescuento = New System.Windows.Forms.Panel()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.frUnidadesDevolucion = New System.Windows.Forms.Panel()
        Me.cmdAceptarUds = New System.Windows.Forms.Button()
        Me.cmCancelarUds = New System.Windows.Forms.Button()
        Me.txtUnidades = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grid_Detalles_abono = New System.Windows.Forms.DataGridView()
        Me.codigo_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_unit_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomempleado_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidades_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_factura_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recargo_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impuesto_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servido_item_abono = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tipoimpuesto_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codempleado_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_venta_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codfamilia_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impuesto_2_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoimpuesto_2_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.indice_item_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coste_Abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MargenComercial_abono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_Detalles = New System.Windows.Forms.DataGridView()
        Me.codigo_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio_unit_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descuento_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomempleado_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidades_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Num_Factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recargo_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.borrar_item = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ProductoDeMenu = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Menu_item = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CodMenu_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impuesto_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tipoimpuesto_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codempleado_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_venta_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codfamilia_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tienda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impuesto_2_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoimpuesto_2_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.presupuesto_item = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.indice_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumFacturaPack_Consumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Coste_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MargenComercial_Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionV = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.frDescuento.SuspendLayout()
        Me.frUnidadesDevolucion.SuspendLayout()
        CType(Me.grid_Detalles_abono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_Detalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frDescuento
        '
        Me.frDescuento.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.frDescuento.Controls.Add(Me.BotonAyuda1)
        Me.frDescuento.Controls.Add(Me.frUnidadesDevolucion)
        Me.frDescuento.Controls.Add(Me.grid_Detalles_abono)
        Me.frDescuento.Controls.Add(Me.grid_Detalles)
        Me.frDescuento.Controls.Add(Me.Label2)
        Me.frDescuento.Controls.Add(Me.Label1)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionH2)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionH1)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionV)
        Me.frDescuento.Controls.Add(Me.cmdCancelar)
        Me.frDescuento.Controls.Add(Me.cmdAceptar)
        Me.frDescuento.Controls.Add(Me.lblTitulo)
        Me.frDescuento.Controls.Add(Me.Label3)
        Me.frDescuento.Controls.Add(Me.LocucionVoz1)
        Me.frDescuento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frDescuento.Location = New System.Drawing.Point(7, 33)
        Me.frDescuento.Name = "frDescuento"
        Me.frDescuento.Size = New System.Drawing.Size(1913, 899)
        Me.frDescuento.TabIndex = 135
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(4, 3)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(50, 50)
        Me.BotonAyuda1.TabIndex = 197
        Me.BotonAyuda1.WebAyuda = "Abonar_una_venta.aspx"
        '
        'frUnidadesDevolucion
        '
        Me.frUnidadesDevolucion.Controls.Add(Me.cmdAceptarUds)
        Me.frUnidadesDevolucion.Controls.Add(Me.cmCancelarUds)
        Me.frUnidadesDevolucion.Controls.Add(Me.txtUnidades)
        Me.frUnidadesDevolucion.Controls.Add(Me.Label4)
        Me.frUnidadesDevolucion.Location = New System.Drawing.Point(944, 368)
        Me.frUnidadesDevolucion.Name = "frUnidadesDevolucion"
        Me.frUnidadesDevolucion.Size = New System.Drawing.Size(265, 142)
        Me.frUnidadesDevolucion.TabIndex = 156
        Me.frUnidadesDevolucion.Visible = False
        '
        'cmdAceptarUds
        '
        Me.cmdAceptarUds.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.cmdAceptarUds.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarUds.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarUds.Image = CType(resources.GetObject("cmdAceptarUds.Image"), System.Drawing.Image)
        Me.cmdAceptarUds.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmdAceptarUds.Location = New System.Drawing.Point(13, 68)
        Me.cmdAceptarUds.Name = "cmdAceptarUds"
        Me.cmdAceptarUds.Size = New System.Drawing.Size(105, 58)
        Me.cmdAceptarUds.TabIndex = 7
        Me.cmdAceptarUds.Text = "Aceptar"
        Me.cmdAceptarUds.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarUds.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarUds.UseVisualStyleBackColor = False
        '
        'cmCancelarUds
        '
        Me.cmCancelarUds.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cmCancelarUds.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmCancelarUds.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmCancelarUds.Image = CType(resources.GetObject("cmCancelarUds.Image"), System.Drawing.Image)
        Me.cmCancelarUds.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmCancelarUds.Location = New System.Drawing.Point(143, 68)
        Me.cmCancelarUds.Name = "cmCancelarUds"
        Me.cmCancelarUds.Size = New System.Drawing.Size(108, 58)
        Me.cmCancelarUds.TabIndex = 6
        Me.cmCancelarUds.Text = "Cancelar"
        Me.cmCancelarUds.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmCancelarUds.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmCancelarUds.UseVisualStyleBackColor = False
        '
        'txtUnidades
        '
        Me.txtUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidades.Location = New System.Drawing.Point(13, 13)
        Me.txtUnidades.MaxLength = 25
        Me.txtUnidades.Name = "txtUnidades"
        Me.txtUnidades.Size = New System.Drawing.Size(238, 48)
        Me.txtUnidades.TabIndex = 0
        Me.txtUnidades.Text = "0"
        Me.txtUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Label4.Location = New System.Drawing.Point(15, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(233, 11)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Nº de Unidades a devolver"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grid_Detalles_abono
        '
        Me.grid_Detalles_abono.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grid_Detalles_abono.AllowUserToAddRows = False
        Me.grid_Detalles_abono.AllowUserToDeleteRows = False
        Me.grid_Detalles_abono.AllowUserToResizeColumns = False
        Me.grid_Detalles_abono.AllowUserToResizeRows = False
        Me.grid_Detalles_abono.BackgroundColor = System.Drawing.Color.White
        Me.grid_Detalles_abono.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Detalles_abono.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grid_Detalles_abono.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Detalles_abono.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo_item_abono, Me.nombre_item_abono, Me.precio_unit_item_abono, Me.descuento_item_abono, Me.nomempleado_item_abono, Me.unidades_item_abono, Me.precio_abono, Me.num_factura_abono, Me.recargo_item_abono, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn10, Me.impuesto_item_abono, Me.servido_item_abono, Me.tipoimpuesto_item_abono, Me.codempleado_item_abono, Me.tipo_venta_item_abono, Me.codfamilia_item_abono, Me.DataGridViewTextBoxColumn16, Me.impuesto_2_item_abono, Me.tipoimpuesto_2_item_abono, Me.DataGridViewCheckBoxColumn5, Me.indice_item_abono, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.Coste_Abono, Me.MargenComercial_abono})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Detalles_abono.DefaultCellStyle = DataGridViewCellStyle25
        Me.grid_Detalles_abono.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Detalles_abono.Location = New System.Drawing.Point(937, 514)
        Me.grid_Detalles_abono.MultiSelect = False
        Me.grid_Detalles_abono.Name = "grid_Detalles_abono"
        Me.grid_Detalles_abono.ReadOnly = True
        Me.grid_Detalles_abono.RowHeadersVisible = False
        Me.grid_Detalles_abono.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Detalles_abono.Size = New System.Drawing.Size(534, 255)
        Me.grid_Detalles_abono.TabIndex = 142
        '
        'codigo_item_abono
        '
        Me.codigo_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codigo_item_abono.DataPropertyName = "codigo_item"
        Me.codigo_item_abono.HeaderText = "codigo_item"
        Me.codigo_item_abono.Name = "codigo_item_abono"
        Me.codigo_item_abono.ReadOnly = True
        Me.codigo_item_abono.Visible = False
        '
        'nombre_item_abono
        '
        Me.nombre_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nombre_item_abono.DataPropertyName = "nombre_item"
        Me.nombre_item_abono.FillWeight = 429.0!
        Me.nombre_item_abono.HeaderText = "Producto"
        Me.nombre_item_abono.Name = "nombre_item_abono"
        Me.nombre_item_abono.ReadOnly = True
        '
        'precio_unit_item_abono
        '
        Me.precio_unit_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.precio_unit_item_abono.DataPropertyName = "precio_unit_item"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.precio_unit_item_abono.DefaultCellStyle = DataGridViewCellStyle22
        Me.precio_unit_item_abono.FillWeight = 134.0!
        Me.precio_unit_item_abono.HeaderText = "Precio"
        Me.precio_unit_item_abono.Name = "precio_unit_item_abono"
        Me.precio_unit_item_abono.ReadOnly = True
        '
        'descuento_item_abono
        '
        Me.descuento_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.descuento_item_abono.DataPropertyName = "descuento_item"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.descuento_item_abono.DefaultCellStyle = DataGridViewCellStyle23
        Me.descuento_item_abono.FillWeight = 120.0!
        Me.descuento_item_abono.HeaderText = "Desc."
        Me.descuento_item_abono.Name = "descuento_item_abono"
        Me.descuento_item_abono.ReadOnly = True
        '
        'nomempleado_item_abono
        '
        Me.nomempleado_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomempleado_item_abono.DataPropertyName = "nomempleado_item"
        Me.nomempleado_item_abono.HeaderText = "Camarero"
        Me.nomempleado_item_abono.Name = "nomempleado_item_abono"
        Me.nomempleado_item_abono.ReadOnly = True
        Me.nomempleado_item_abono.Visible = False
        '
        'unidades_item_abono
        '
        Me.unidades_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.unidades_item_abono.DataPropertyName = "unidades_item"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.unidades_item_abono.DefaultCellStyle = DataGridViewCellStyle24
        Me.unidades_item_abono.FillWeight = 85.0!
        Me.unidades_item_abono.HeaderText = "Uds."
        Me.unidades_item_abono.Name = "unidades_item_abono"
        Me.unidades_item_abono.ReadOnly = True
        '
        'precio_abono
        '
        Me.precio_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.precio_abono.DataPropertyName = "Precio"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.precio_abono.DefaultCellStyle = DataGridViewCellStyle18
        Me.precio_abono.FillWeight = 133.0!
        Me.precio_abono.HeaderText = "Total"
        Me.precio_abono.Name = "precio_abono"
        Me.precio_abono.ReadOnly = True
        '
        'num_factura_abono
        '
        Me.num_factura_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.num_factura_abono.DataPropertyName = "Num_Factura"
        Me.num_factura_abono.HeaderText = "Num_Factura"
        Me.num_factura_abono.Name = "num_factura_abono"
        Me.num_factura_abono.ReadOnly = True
        Me.num_factura_abono.Visible = False
        '
        'recargo_item_abono
        '
        Me.recargo_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.recargo_item_abono.DataPropertyName = "recargo_item"
        Me.recargo_item_abono.HeaderText = "recargo_item"
        Me.recargo_item_abono.Name = "recargo_item_abono"
        Me.recargo_item_abono.ReadOnly = True
        Me.recargo_item_abono.Visible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "borrar_item"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "borrar_item"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Visible = False
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Menu_item"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Menu_item"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Visible = False
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "presupuesto_item"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "presupuesto_item"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "CodMenu_item"
        Me.DataGridViewTextBoxColumn10.HeaderText = "CodMenu_item"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'impuesto_item_abono
        '
        Me.impuesto_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.impuesto_item_abono.DataPropertyName = "impuesto_item"
        Me.impuesto_item_abono.HeaderText = "impuesto_item"
        Me.impuesto_item_abono.Name = "impuesto_item_abono"
        Me.impuesto_item_abono.ReadOnly = True
        Me.impuesto_item_abono.Visible = False
        '
        'servido_item_abono
        '
        Me.servido_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.servido_item_abono.DataPropertyName = "servido"
        Me.servido_item_abono.HeaderText = "servido"
        Me.servido_item_abono.Name = "servido_item_abono"
        Me.servido_item_abono.ReadOnly = True
        Me.servido_item_abono.Visible = False
        '
        'tipoimpuesto_item_abono
        '
        Me.tipoimpuesto_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipoimpuesto_item_abono.DataPropertyName = "tipoimpuesto_item"
        Me.tipoimpuesto_item_abono.HeaderText = "tipoimpuesto_item"
        Me.tipoimpuesto_item_abono.Name = "tipoimpuesto_item_abono"
        Me.tipoimpuesto_item_abono.ReadOnly = True
        Me.tipoimpuesto_item_abono.Visible = False
        '
        'codempleado_item_abono
        '
        Me.codempleado_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codempleado_item_abono.DataPropertyName = "codempleado_item"
        Me.codempleado_item_abono.HeaderText = "codempleado_item"
        Me.codempleado_item_abono.Name = "codempleado_item_abono"
        Me.codempleado_item_abono.ReadOnly = True
        Me.codempleado_item_abono.Visible = False
        '
        'tipo_venta_item_abono
        '
        Me.tipo_venta_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipo_venta_item_abono.DataPropertyName = "tipo_venta_item"
        Me.tipo_venta_item_abono.HeaderText = "tipo_venta_item"
        Me.tipo_venta_item_abono.Name = "tipo_venta_item_abono"
        Me.tipo_venta_item_abono.ReadOnly = True
        Me.tipo_venta_item_abono.Visible = False
        '
        'codfamilia_item_abono
        '
        Me.codfamilia_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codfamilia_item_abono.DataPropertyName = "codfamilia_item"
        Me.codfamilia_item_abono.HeaderText = "codfamilia_item"
        Me.codfamilia_item_abono.Name = "codfamilia_item_abono"
        Me.codfamilia_item_abono.ReadOnly = True
        Me.codfamilia_item_abono.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "tienda"
        Me.DataGridViewTextBoxColumn16.HeaderText = "tienda"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'impuesto_2_item_abono
        '
        Me.impuesto_2_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.impuesto_2_item_abono.DataPropertyName = "impuesto_2_item"
        Me.impuesto_2_item_abono.HeaderText = "impuesto_2_item"
        Me.impuesto_2_item_abono.Name = "impuesto_2_item_abono"
        Me.impuesto_2_item_abono.ReadOnly = True
        Me.impuesto_2_item_abono.Visible = False
        '
        'tipoimpuesto_2_item_abono
        '
        Me.tipoimpuesto_2_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipoimpuesto_2_item_abono.DataPropertyName = "tipoimpuesto_2_item"
        Me.tipoimpuesto_2_item_abono.HeaderText = "tipoimpuesto_2_item"
        Me.tipoimpuesto_2_item_abono.Name = "tipoimpuesto_2_item_abono"
        Me.tipoimpuesto_2_item_abono.ReadOnly = True
        Me.tipoimpuesto_2_item_abono.Visible = False
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewCheckBoxColumn5.DataPropertyName = "presupuesto_item"
        Me.DataGridViewCheckBoxColumn5.HeaderText = "presupuesto_item"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.ReadOnly = True
        Me.DataGridViewCheckBoxColumn5.Visible = False
        '
        'indice_item_abono
        '
        Me.indice_item_abono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.indice_item_abono.DataPropertyName = "indice_item"
        Me.indice_item_abono.HeaderText = "indice_item"
        Me.indice_item_abono.Name = "indice_item_abono"
        Me.indice_item_abono.ReadOnly = True
        Me.indice_item_abono.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "NumFacturaPack_Consumo"
        Me.DataGridViewTextBoxColumn20.HeaderText = "NumFacturaPack_Consumo"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn21.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn21.HeaderText = "Stock Ud."
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'Coste_Abono
        '
        Me.Coste_Abono.HeaderText = "Coste_Item"
        Me.Coste_Abono.Name = "Coste_Abono"
        Me.Coste_Abono.ReadOnly = True
        Me.Coste_Abono.Visible = False
        '
        'MargenComercial_abono
        '
        Me.MargenComercial_abono.HeaderText = "Margen"
        Me.MargenComercial_abono.Name = "MargenComercial_abono"
        Me.MargenComercial_abono.ReadOnly = True
        Me.MargenComercial_abono.Visible = False
        '
        'grid_Detalles
        '
        Me.grid_Detalles.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grid_Detalles.AllowUserToAddRows = False
        Me.grid_Detalles.AllowUserToDeleteRows = False
        Me.grid_Detalles.AllowUserToResizeColumns = False
        Me.grid_Detalles.AllowUserToResizeRows = False
        Me.grid_Detalles.BackgroundColor = System.Drawing.Color.White
        Me.grid_Detalles.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Detalles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grid_Detalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Detalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo_item, Me.nombre_item, Me.precio_unit_item, Me.descuento_item, Me.nomempleado_item, Me.unidades_item, Me.Precio, Me.Num_Factura, Me.recargo_item, Me.borrar_item, Me.ProductoDeMenu, Me.Menu_item, Me.CodMenu_item, Me.impuesto_item, Me.servido, Me.tipoimpuesto_item, Me.codempleado_item, Me.tipo_venta_item, Me.codfamilia_item, Me.tienda, Me.impuesto_2_item, Me.tipoimpuesto_2_item, Me.presupuesto_item, Me.indice_item, Me.NumFacturaPack_Consumo, Me.CodProducto, Me.Coste_item, Me.MargenComercial_Item})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Detalles.DefaultCellStyle = DataGridViewCellStyle17
        Me.grid_Detalles.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Detalles.Location = New System.Drawing.Point(372, 93)
        Me.grid_Detalles.MultiSelect = False
        Me.grid_Detalles.Name = "grid_Detalles"
        Me.grid_Detalles.ReadOnly = True
        Me.grid_Detalles.RowHeadersVisible = False
        Me.grid_Detalles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Detalles.Size = New System.Drawing.Size(537, 670)
        Me.grid_Detalles.TabIndex = 141
        '
        'codigo_item
        '
        Me.codigo_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codigo_item.DataPropertyName = "codigo_item"
        Me.codigo_item.HeaderText = "codigo_item"
        Me.codigo_item.Name = "cod_Barras"
        Me.codigo_item.ReadOnly = True
        Me.codigo_item.Visible = False
        '
        'nombre_item
        '
        Me.nombre_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nombre_item.DataPropertyName = "nombre_item"
        Me.nombre_item.FillWeight = 429.0!
        Me.nombre_item.HeaderText = "Producto"
        Me.nombre_item.Name = "nombre_item"
        Me.nombre_item.ReadOnly = True
        '
        'precio_unit_item
        '
        Me.precio_unit_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.precio_unit_item.DataPropertyName = "precio_unit_item"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.precio_unit_item.DefaultCellStyle = DataGridViewCellStyle11
        Me.precio_unit_item.FillWeight = 134.0!
        Me.precio_unit_item.HeaderText = "Precio"
        Me.precio_unit_item.Name = "Importe"
        Me.precio_unit_item.ReadOnly = True
        '
        'descuento_item
        '
        Me.descuento_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.descuento_item.DataPropertyName = "descuento_item"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.descuento_item.DefaultCellStyle = DataGridViewCellStyle12
        Me.descuento_item.FillWeight = 120.0!
        Me.descuento_item.HeaderText = "Desc."
        Me.descuento_item.Name = "Dto_Lin"
        Me.descuento_item.ReadOnly = True
        '
        'nomempleado_item
        '
        Me.nomempleado_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomempleado_item.DataPropertyName = "nomempleado_item"
        Me.nomempleado_item.HeaderText = "Camarero"
        Me.nomempleado_item.Name = "nomempleado_item"
        Me.nomempleado_item.ReadOnly = True
        Me.nomempleado_item.Visible = False
        '
        'unidades_item
        '
        Me.unidades_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.unidades_item.DataPropertyName = "unidades_item"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.unidades_item.DefaultCellStyle = DataGridViewCellStyle13
        Me.unidades_item.FillWeight = 85.0!
        Me.unidades_item.HeaderText = "Uds."
        Me.unidades_item.Name = "Unidades_dev"
        Me.unidades_item.ReadOnly = True
        '
        'Precio
        '
        Me.Precio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle14
        Me.Precio.FillWeight = 133.0!
        Me.Precio.HeaderText = "Total"
        Me.Precio.Name = "Total_linea"
        Me.Precio.ReadOnly = True
        '
        'Num_Factura
        '
        Me.Num_Factura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Num_Factura.DataPropertyName = "Num_Factura"
        Me.Num_Factura.HeaderText = "Num_Factura"
        Me.Num_Factura.Name = "Num_Factura"
        Me.Num_Factura.ReadOnly = True
        Me.Num_Factura.Visible = False
        '
        'recargo_item
        '
        Me.recargo_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.recargo_item.DataPropertyName = "recargo_item"
        Me.recargo_item.HeaderText = "recargo_item"
        Me.recargo_item.Name = "Importe_Dto"
        Me.recargo_item.ReadOnly = True
        Me.recargo_item.Visible = False
        '
        'borrar_item
        '
        Me.borrar_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.borrar_item.DataPropertyName = "borrar_item"
        Me.borrar_item.HeaderText = "borrar_item"
        Me.borrar_item.Name = "borrar_item"
        Me.borrar_item.ReadOnly = True
        Me.borrar_item.Visible = False
        '
        'ProductoDeMenu
        '
        Me.ProductoDeMenu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ProductoDeMenu.DataPropertyName = "Menu_item"
        Me.ProductoDeMenu.HeaderText = "Menu_item"
        Me.ProductoDeMenu.Name = "ProductoDeMenu"
        Me.ProductoDeMenu.ReadOnly = True
        Me.ProductoDeMenu.Visible = False
        '
        'Menu_item
        '
        Me.Menu_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Menu_item.DataPropertyName = "presupuesto_item"
        Me.Menu_item.HeaderText = "presupuesto_item"
        Me.Menu_item.Name = "Menu_item"
        Me.Menu_item.ReadOnly = True
        Me.Menu_item.Visible = False
        '
        'CodMenu_item
        '
        Me.CodMenu_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodMenu_item.DataPropertyName = "CodMenu_item"
        Me.CodMenu_item.HeaderText = "CodMenu_item"
        Me.CodMenu_item.Name = "CodMenu_item"
        Me.CodMenu_item.ReadOnly = True
        Me.CodMenu_item.Visible = False
        '
        'impuesto_item
        '
        Me.impuesto_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.impuesto_item.DataPropertyName = "impuesto_item"
        Me.impuesto_item.HeaderText = "impuesto_item"
        Me.impuesto_item.Name = "Importe_IVA"
        Me.impuesto_item.ReadOnly = True
        Me.impuesto_item.Visible = False
        '
        'servido
        '
        Me.servido.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.servido.DataPropertyName = "servido"
        Me.servido.HeaderText = "servido"
        Me.servido.Name = "servido"
        Me.servido.ReadOnly = True
        Me.servido.Visible = False
        '
        'tipoimpuesto_item
        '
        Me.tipoimpuesto_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipoimpuesto_item.DataPropertyName = "tipoimpuesto_item"
        Me.tipoimpuesto_item.HeaderText = "tipoimpuesto_item"
        Me.tipoimpuesto_item.Name = "tipoimpuesto_item"
        Me.tipoimpuesto_item.ReadOnly = True
        Me.tipoimpuesto_item.Visible = False
        '
        'codempleado_item
        '
        Me.codempleado_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codempleado_item.DataPropertyName = "codempleado_item"
        Me.codempleado_item.HeaderText = "codempleado_item"
        Me.codempleado_item.Name = "codempleado_item"
        Me.codempleado_item.ReadOnly = True
        Me.codempleado_item.Visible = False
        '
        'tipo_venta_item
        '
        Me.tipo_venta_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipo_venta_item.DataPropertyName = "tipo_venta_item"
        Me.tipo_venta_item.HeaderText = "tipo_venta_item"
        Me.tipo_venta_item.Name = "tipo_venta_item"
        Me.tipo_venta_item.ReadOnly = True
        Me.tipo_venta_item.Visible = False
        '
        'codfamilia_item
        '
        Me.codfamilia_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codfamilia_item.DataPropertyName = "codfamilia_item"
        Me.codfamilia_item.HeaderText = "codfamilia_item"
        Me.codfamilia_item.Name = "codfamilia_item"
        Me.codfamilia_item.ReadOnly = True
        Me.codfamilia_item.Visible = False
        '
        'tienda
        '
        Me.tienda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tienda.DataPropertyName = "tienda"
        Me.tienda.HeaderText = "tienda"
        Me.tienda.Name = "tienda"
        Me.tienda.ReadOnly = True
        Me.tienda.Visible = False
        '
        'impuesto_2_item
        '
        Me.impuesto_2_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.impuesto_2_item.DataPropertyName = "impuesto_2_item"
        Me.impuesto_2_item.HeaderText = "impuesto_2_item"
        Me.impuesto_2_item.Name = "Base_Imponible"
        Me.impuesto_2_item.ReadOnly = True
        Me.impuesto_2_item.Visible = False
        '
        'tipoimpuesto_2_item
        '
        Me.tipoimpuesto_2_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipoimpuesto_2_item.DataPropertyName = "tipoimpuesto_2_item"
        Me.tipoimpuesto_2_item.HeaderText = "tipoimpuesto_2_item"
        Me.tipoimpuesto_2_item.Name = "tipoimpuesto_2_item"
        Me.tipoimpuesto_2_item.ReadOnly = True
        Me.tipoimpuesto_2_item.Visible = False
        '
        'presupuesto_item
        '
        Me.presupuesto_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.presupuesto_item.DataPropertyName = "presupuesto_item"
        Me.presupuesto_item.HeaderText = "presupuesto_item"
        Me.presupuesto_item.Name = "presupuesto_item"
        Me.presupuesto_item.ReadOnly = True
        Me.presupuesto_item.Visible = False
        '
        'indice_item
        '
        Me.indice_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.indice_item.DataPropertyName = "indice_item"
        Me.indice_item.HeaderText = "indice_item"
        Me.indice_item.Name = "indice_item"
        Me.indice_item.ReadOnly = True
        Me.indice_item.Visible = False
        '
        'NumFacturaPack_Consumo
        '
        Me.NumFacturaPack_Consumo.DataPropertyName = "NumFacturaPack_Consumo"
        Me.NumFacturaPack_Consumo.HeaderText = "NumFacturaPack_Consumo"
        Me.NumFacturaPack_Consumo.Name = "NumFacturaPack_Consumo"
        Me.NumFacturaPack_Consumo.ReadOnly = True
        Me.NumFacturaPack_Consumo.Visible = False
        '
        'CodProducto
        '
        Me.CodProducto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CodProducto.DefaultCellStyle = DataGridViewCellStyle15
        Me.CodProducto.FillWeight = 200.0!
        Me.CodProducto.HeaderText = "Stock Ud."
        Me.CodProducto.Name = "Cod_Prod"
        Me.CodProducto.ReadOnly = True
        '
        'Coste_item
        '
        Me.Coste_item.HeaderText = "Coste_Item"
        Me.Coste_item.Name = "Coste_item"
        Me.Coste_item.ReadOnly = True
        Me.Coste_item.Visible = False
        '
        'MargenComercial_Item
        '
        Me.MargenComercial_Item.HeaderText = "Margen"
        Me.MargenComercial_Item.Name = "MargenComercial_Item"
        Me.MargenComercial_Item.ReadOnly = True
        Me.MargenComercial_Item.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Label2.Location = New System.Drawing.Point(932, 461)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(544, 43)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "Productos a abonar"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Label1.Location = New System.Drawing.Point(369, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(543, 43)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "Productos de la venta"
        '
        'fr_SeparacionH2
        '
        Me.fr_SeparacionH2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH2.Location = New System.Drawing.Point(936, 81)
        Me.fr_SeparacionH2.Name = "fr_SeparacionH2"
        Me.fr_SeparacionH2.Size = New System.Drawing.Size(546, 2)
        Me.fr_SeparacionH2.TabIndex = 123
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(371, 77)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(546, 2)
        Me.fr_SeparacionH1.TabIndex = 122
        '
        'fr_SeparacionV
        '
        Me.fr_SeparacionV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionV.Location = New System.Drawing.Point(914, 33)
        Me.fr_SeparacionV.Name = "fr_SeparacionV"
        Me.fr_SeparacionV.Size = New System.Drawing.Size(2, 854)
        Me.fr_SeparacionV.TabIndex = 121
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmdCancelar.Location = New System.Drawing.Point(1802, 14)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(108, 58)
        Me.cmdCancelar.TabIndex = 99
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmdAceptar.Location = New System.Drawing.Point(1661, 14)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 58)
        Me.cmdAceptar.TabIndex = 98
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.lblTitulo.Location = New System.Drawing.Point(559, 22)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(821, 42)
        Me.lblTitulo.TabIndex = 60
        Me.lblTitulo.Text = "Abonar una venta"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(70, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 24)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "F2"
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = ""
        Me.LocucionVoz1.AudiosNomPrograma = "Abonar_una_venta.wav"
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVoz1.CambiarTextoBoton = ""
        Me.LocucionVoz1.IdAudio = "Abonar_una_venta.wav"
        Me.LocucionVoz1.Location = New System.Drawing.Point(1892, 0)
        Me.LocucionVoz1.Name = "LocucionVoz1"
        Me.LocucionVoz1.Size = New System.Drawing.Size(23, 20)
        Me.LocucionVoz1.TabIndex = 158
        '
        'frmAbonoVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1934, 932)
        Me.Controls.Add(Me.frDescuento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frAbonoVenta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frAbonoVenta"
        Me.frDescuento.ResumeLayout(False)
        Me.frDescuento.PerformLayout()
        Me.frUnidadesDevolucion.ResumeLayout(False)
        Me.frUnidadesDevolucion.PerformLayout()
        CType(Me.grid_Detalles_abono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_Detalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
