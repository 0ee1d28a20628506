Partial Class frmLupa
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLupa))
        Me.panelCambios = New System.Windows.Forms.Panel()
        Me.dgvBeneficio = New System.Windows.Forms.DataGridView()
        Me.colConceptoBeneficio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValorBeneficio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.frCambios = New System.Windows.Forms.Panel()
        Me.lblPermiso = New System.Windows.Forms.Label()
        Me.frCambioPrecio = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblNuevoDescuento = New System.Windows.Forms.Label()
        Me.lblNuevaCantidad = New System.Windows.Forms.Label()
        Me.lblNuevoPrecio = New System.Windows.Forms.Label()
        Me.txtNuevoValor = New System.Windows.Forms.TextBox()
        Me.cmdAceptarDeuda = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdescuento_item = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtunidades_item = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnomempleado_item = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtprecio_unit_item = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre_item = New System.Windows.Forms.TextBox()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionV = New System.Windows.Forms.Panel()
        Me.cmdBeneficio = New System.Windows.Forms.Button()
        Me.tmrMovimiento = New System.Windows.Forms.Timer(Me.components)
        Me.panelCambios.SuspendLayout()
        CType(Me.dgvBeneficio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCambios.SuspendLayout()
        Me.frCambioPrecio.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelCambios
        '
        Me.panelCambios.BackColor = System.Drawing.Color.Black
        Me.panelCambios.Controls.Add(Me.dgvBeneficio)
        Me.panelCambios.Controls.Add(Me.frCambios)
        Me.panelCambios.Controls.Add(Me.Label6)
        Me.panelCambios.Controls.Add(Me.txtdescuento_item)
        Me.panelCambios.Controls.Add(Me.Label5)
        Me.panelCambios.Controls.Add(Me.txtPrecio)
        Me.panelCambios.Controls.Add(Me.Label4)
        Me.panelCambios.Controls.Add(Me.txtunidades_item)
        Me.panelCambios.Controls.Add(Me.Label3)
        Me.panelCambios.Controls.Add(Me.txtnomempleado_item)
        Me.panelCambios.Controls.Add(Me.Label2)
        Me.panelCambios.Controls.Add(Me.txtprecio_unit_item)
        Me.panelCambios.Controls.Add(Me.Label1)
        Me.panelCambios.Controls.Add(Me.txtnombre_item)
        Me.panelCambios.Controls.Add(Me.cmdBorrar)
        Me.panelCambios.Controls.Add(Me.cmdOk)
        Me.panelCambios.Controls.Add(Me.PictureBox1)
        Me.panelCambios.Controls.Add(Me.Label9)
        Me.panelCambios.Controls.Add(Me.cmd_Salir)
        Me.panelCambios.Controls.Add(Me.fr_SeparacionH2)
        Me.panelCambios.Controls.Add(Me.fr_SeparacionH1)
        Me.panelCambios.Controls.Add(Me.fr_SeparacionV)
        Me.panelCambios.Controls.Add(Me.cmdBeneficio)
        Me.panelCambios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelCambios.Location = New System.Drawing.Point(0, 0)
        Me.panelCambios.Name = "panelCambios"
        Me.panelCambios.Size = New System.Drawing.Size(1024, 768)
        Me.panelCambios.TabIndex = 0
        '
        'dgvBeneficio
        '
        Me.dgvBeneficio.AllowUserToAddRows = False
        Me.dgvBeneficio.AllowUserToDeleteRows = False
        Me.dgvBeneficio.AllowUserToResizeColumns = False
        Me.dgvBeneficio.AllowUserToResizeRows = False
        Me.dgvBeneficio.BackgroundColor = System.Drawing.Color.Black
        Me.dgvBeneficio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBeneficio.ColumnHeadersVisible = False
        Me.dgvBeneficio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colConceptoBeneficio, Me.colValorBeneficio})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBeneficio.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvBeneficio.Enabled = False
        Me.dgvBeneficio.GridColor = System.Drawing.Color.Black
        Me.dgvBeneficio.Location = New System.Drawing.Point(336, 268)
        Me.dgvBeneficio.MultiSelect = False
        Me.dgvBeneficio.Name = "dgvBeneficio"
        Me.dgvBeneficio.ReadOnly = True
        Me.dgvBeneficio.RowHeadersVisible = False
        Me.dgvBeneficio.RowTemplate.Height = 70
        Me.dgvBeneficio.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvBeneficio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBeneficio.Size = New System.Drawing.Size(345, 104)
        Me.dgvBeneficio.TabIndex = 82
        Me.dgvBeneficio.TabStop = True
        Me.dgvBeneficio.Visible = False
        '
        'colConceptoBeneficio
        '
        Me.colConceptoBeneficio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colConceptoBeneficio.Name = "colConceptoBeneficio"
        Me.colConceptoBeneficio.ReadOnly = True
        Me.colConceptoBeneficio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colConceptoBeneficio.Width = 180
        '
        'colValorBeneficio
        '
        Me.colValorBeneficio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colValorBeneficio.DefaultCellStyle = DataGridViewCellStyle5
        Me.colValorBeneficio.Name = "colValorBeneficio"
        Me.colValorBeneficio.ReadOnly = True
        Me.colValorBeneficio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValorBeneficio.Width = 160
        '
        'frCambios
        '
        Me.frCambios.BackColor = System.Drawing.Color.Silver
        Me.frCambios.Controls.Add(Me.lblPermiso)
        Me.frCambios.Controls.Add(Me.frCambioPrecio)
        Me.frCambios.Location = New System.Drawing.Point(288, 200)
        Me.frCambios.Name = "frCambios"
        Me.frCambios.Size = New System.Drawing.Size(448, 396)
        Me.frCambios.TabIndex = 81
        '
        'lblPermiso
        '
        Me.lblPermiso.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblPermiso.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPermiso.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPermiso.Location = New System.Drawing.Point(16, 24)
        Me.lblPermiso.Name = "lblPermiso"
        Me.lblPermiso.Size = New System.Drawing.Size(384, 46)
        Me.lblPermiso.TabIndex = 63
        Me.lblPermiso.Text = "Permiso para cambiar"
        Me.lblPermiso.Visible = False
        '
        'frCambioPrecio
        '
        Me.frCambioPrecio.BackColor = System.Drawing.Color.Gray
        Me.frCambioPrecio.Controls.Add(Me.Panel1)
        Me.frCambioPrecio.Controls.Add(Me.cmdAceptarDeuda)
        Me.frCambioPrecio.Controls.Add(Me.Button12)
        Me.frCambioPrecio.Controls.Add(Me.Button9)
        Me.frCambioPrecio.Controls.Add(Me.Button10)
        Me.frCambioPrecio.Controls.Add(Me.Button11)
        Me.frCambioPrecio.Controls.Add(Me.Button6)
        Me.frCambioPrecio.Controls.Add(Me.Button7)
        Me.frCambioPrecio.Controls.Add(Me.Button8)
        Me.frCambioPrecio.Controls.Add(Me.Button5)
        Me.frCambioPrecio.Controls.Add(Me.Button4)
        Me.frCambioPrecio.Controls.Add(Me.Button3)
        Me.frCambioPrecio.Controls.Add(Me.Button13)
        Me.frCambioPrecio.Controls.Add(Me.Button14)
        Me.frCambioPrecio.Location = New System.Drawing.Point(0, 0)
        Me.frCambioPrecio.Name = "frCambioPrecio"
        Me.frCambioPrecio.Size = New System.Drawing.Size(448, 396)
        Me.frCambioPrecio.TabIndex = 0
        Me.frCambioPrecio.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblNuevoDescuento)
        Me.Panel1.Controls.Add(Me.lblNuevaCantidad)
        Me.Panel1.Controls.Add(Me.lblNuevoPrecio)
        Me.Panel1.Controls.Add(Me.txtNuevoValor)
        Me.Panel1.Location = New System.Drawing.Point(28, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 76)
        Me.Panel1.TabIndex = 52
        '
        'lblNuevoDescuento
        '
        Me.lblNuevoDescuento.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNuevoDescuento.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNuevoDescuento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNuevoDescuento.Location = New System.Drawing.Point(16, 8)
        Me.lblNuevoDescuento.Name = "lblNuevoDescuento"
        Me.lblNuevoDescuento.Size = New System.Drawing.Size(360, 54)
        Me.lblNuevoDescuento.TabIndex = 68
        Me.lblNuevoDescuento.Text = "NUEVO DESCUENTO"
        Me.lblNuevoDescuento.Visible = False
        '
        'lblNuevaCantidad
        '
        Me.lblNuevaCantidad.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNuevaCantidad.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNuevaCantidad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNuevaCantidad.Location = New System.Drawing.Point(16, 8)
        Me.lblNuevaCantidad.Name = "lblNuevaCantidad"
        Me.lblNuevaCantidad.Size = New System.Drawing.Size(360, 54)
        Me.lblNuevaCantidad.TabIndex = 67
        Me.lblNuevaCantidad.Text = "NUEVA CANTIDAD"
        Me.lblNuevaCantidad.Visible = False
        '
        'lblNuevoPrecio
        '
        Me.lblNuevoPrecio.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNuevoPrecio.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNuevoPrecio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNuevoPrecio.Location = New System.Drawing.Point(16, 8)
        Me.lblNuevoPrecio.Name = "lblNuevoPrecio"
        Me.lblNuevoPrecio.Size = New System.Drawing.Size(360, 54)
        Me.lblNuevoPrecio.TabIndex = 66
        Me.lblNuevoPrecio.Text = "NUEVO PRECIO"
        Me.lblNuevoPrecio.Visible = False
        '
        'txtNuevoValor
        '
        Me.txtNuevoValor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNuevoValor.Font = New System.Drawing.Font("Arial", 38.0!, System.Drawing.FontStyle.Bold)
        Me.txtNuevoValor.Location = New System.Drawing.Point(16, 13)
        Me.txtNuevoValor.MaxLength = 6
        Me.txtNuevoValor.Name = "txtNuevoValor"
        Me.txtNuevoValor.Size = New System.Drawing.Size(360, 54)
        Me.txtNuevoValor.TabIndex = 54
        Me.txtNuevoValor.Text = "99.99"
        Me.txtNuevoValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdAceptarDeuda
        '
        Me.cmdAceptarDeuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.cmdAceptarDeuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarDeuda.Image = CType(resources.GetObject("cmdAceptarDeuda.Image"), System.Drawing.Image)
        Me.cmdAceptarDeuda.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAceptarDeuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarDeuda.Location = New System.Drawing.Point(12, 8)
        Me.cmdAceptarDeuda.Name = "cmdAceptarDeuda"
        Me.cmdAceptarDeuda.Size = New System.Drawing.Size(424, 380)
        Me.cmdAceptarDeuda.TabIndex = 59
        Me.cmdAceptarDeuda.Text = "PULSE PARA VALIDAR PASE A DEUDA"
        Me.cmdAceptarDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAceptarDeuda.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button12.Location = New System.Drawing.Point(12, 240)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(68, 56)
        Me.Button12.TabIndex = 57
        Me.Button12.Tag = "-"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button9.Location = New System.Drawing.Point(4, 88)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 56)
        Me.Button9.TabIndex = 54
        Me.Button9.Tag = "9"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button10.Location = New System.Drawing.Point(4, 144)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 56)
        Me.Button10.TabIndex = 53
        Me.Button10.Tag = "0"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button11.Location = New System.Drawing.Point(120, 88)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(156, 56)
        Me.Button11.TabIndex = 52
        Me.Button11.Tag = "Back"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(120, 144)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(156, 56)
        Me.Button6.TabIndex = 51
        Me.Button6.Tag = "3"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button7.Location = New System.Drawing.Point(276, 88)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(156, 56)
        Me.Button7.TabIndex = 50
        Me.Button7.Tag = "2"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button8.Location = New System.Drawing.Point(276, 144)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(156, 56)
        Me.Button8.TabIndex = 49
        Me.Button8.Tag = "1"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(120, 240)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(156, 56)
        Me.Button5.TabIndex = 48
        Me.Button5.Tag = "6"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(276, 240)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(156, 56)
        Me.Button4.TabIndex = 47
        Me.Button4.Tag = "7"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(276, 296)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(156, 56)
        Me.Button3.TabIndex = 46
        Me.Button3.Tag = "4"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.White
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button13.Location = New System.Drawing.Point(80, 337)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(192, 56)
        Me.Button13.TabIndex = 45
        Me.Button13.Tag = "."
        Me.Button13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button14.Location = New System.Drawing.Point(276, 337)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(156, 56)
        Me.Button14.TabIndex = 44
        Me.Button14.Tag = "5"
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(148, 708)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 50)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Descuento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtdescuento_item
        '
        Me.txtdescuento_item.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdescuento_item.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtdescuento_item.Location = New System.Drawing.Point(328, 708)
        Me.txtdescuento_item.Margin = New System.Windows.Forms.Padding(0)
        Me.txtdescuento_item.Name = "txtdescuento_item"
        Me.txtdescuento_item.ReadOnly = True
        Me.txtdescuento_item.Size = New System.Drawing.Size(120, 50)
        Me.txtdescuento_item.TabIndex = 36
        Me.txtdescuento_item.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(92, 652)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(236, 52)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "En €"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrecio
        '
        Me.txtPrecio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrecio.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtPrecio.Location = New System.Drawing.Point(328, 652)
        Me.txtPrecio.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.ReadOnly = True
        Me.txtPrecio.Size = New System.Drawing.Size(122, 50)
        Me.txtPrecio.TabIndex = 34
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(436, 596)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(172, 52)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Precio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtunidades_item
        '
        Me.txtunidades_item.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtunidades_item.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtunidades_item.Location = New System.Drawing.Point(328, 596)
        Me.txtunidades_item.Margin = New System.Windows.Forms.Padding(0)
        Me.txtunidades_item.Name = "txtunidades_item"
        Me.txtunidades_item.ReadOnly = True
        Me.txtunidades_item.Size = New System.Drawing.Size(122, 50)
        Me.txtunidades_item.TabIndex = 32
        Me.txtunidades_item.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(104, 540)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 52)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Cantidad"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtnomempleado_item
        '
        Me.txtnomempleado_item.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtnomempleado_item.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtnomempleado_item.Location = New System.Drawing.Point(328, 484)
        Me.txtnomempleado_item.Margin = New System.Windows.Forms.Padding(0)
        Me.txtnomempleado_item.Name = "txtnomempleado_item"
        Me.txtnomempleado_item.ReadOnly = True
        Me.txtnomempleado_item.Size = New System.Drawing.Size(280, 50)
        Me.txtnomempleado_item.TabIndex = 30
        Me.txtnomempleado_item.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(36, 428)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(292, 52)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Empleado"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtprecio_unit_item
        '
        Me.txtprecio_unit_item.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtprecio_unit_item.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtprecio_unit_item.Location = New System.Drawing.Point(8, 372)
        Me.txtprecio_unit_item.Margin = New System.Windows.Forms.Padding(0)
        Me.txtprecio_unit_item.Name = "txtprecio_unit_item"
        Me.txtprecio_unit_item.ReadOnly = True
        Me.txtprecio_unit_item.Size = New System.Drawing.Size(442, 50)
        Me.txtprecio_unit_item.TabIndex = 28
        Me.txtprecio_unit_item.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(220, 316)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(424, 52)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Artículo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtnombre_item
        '
        Me.txtnombre_item.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtnombre_item.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtnombre_item.Location = New System.Drawing.Point(4, 262)
        Me.txtnombre_item.Margin = New System.Windows.Forms.Padding(0)
        Me.txtnombre_item.Name = "txtnombre_item"
        Me.txtnombre_item.ReadOnly = True
        Me.txtnombre_item.Size = New System.Drawing.Size(338, 50)
        Me.txtnombre_item.TabIndex = 26
        '
        'cmdBorrar
        '
        Me.cmdBorrar.BackColor = System.Drawing.Color.White
        Me.cmdBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBorrar.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdBorrar.Image = CType(resources.GetObject("cmdBorrar.Image"), System.Drawing.Image)
        Me.cmdBorrar.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdBorrar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdBorrar.Location = New System.Drawing.Point(508, 688)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(232, 72)
        Me.cmdBorrar.TabIndex = 25
        Me.cmdBorrar.Text = "Borrar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdBorrar.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.White
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdOk.Location = New System.Drawing.Point(508, 600)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(228, 76)
        Me.cmdOk.TabIndex = 24
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(456, 408)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 46)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(212, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(640, 60)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Ajustes de artículo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(868, 18)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(144, 80)
        Me.cmd_Salir.TabIndex = 10
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'fr_SeparacionH2
        '
        Me.fr_SeparacionH2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH2.Location = New System.Drawing.Point(0, 708)
        Me.fr_SeparacionH2.Name = "fr_SeparacionH2"
        Me.fr_SeparacionH2.Size = New System.Drawing.Size(1024, 4)
        Me.fr_SeparacionH2.TabIndex = 7
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(0, 80)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(1024, 4)
        Me.fr_SeparacionH1.TabIndex = 3
        '
        'fr_SeparacionV
        '
        Me.fr_SeparacionV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionV.Location = New System.Drawing.Point(86, 0)
        Me.fr_SeparacionV.Name = "fr_SeparacionV"
        Me.fr_SeparacionV.Size = New System.Drawing.Size(4, 707)
        Me.fr_SeparacionV.TabIndex = 4
        '
        'cmdBeneficio
        '
        Me.cmdBeneficio.BackColor = System.Drawing.Color.White
        Me.cmdBeneficio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBeneficio.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdBeneficio.Image = CType(resources.GetObject("cmdBeneficio.Image"), System.Drawing.Image)
        Me.cmdBeneficio.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdBeneficio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdBeneficio.Location = New System.Drawing.Point(7, 91)
        Me.cmdBeneficio.Name = "cmdBeneficio"
        Me.cmdBeneficio.Size = New System.Drawing.Size(72, 71)
        Me.cmdBeneficio.TabIndex = 83
        Me.cmdBeneficio.Text = "i"
        Me.cmdBeneficio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdBeneficio.UseVisualStyleBackColor = False
        '
        'tmrMovimiento
        '
        Me.tmrMovimiento.Interval = 30
        '
        'frmLupa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.panelCambios)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLupa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLupa"
        Me.panelCambios.ResumeLayout(False)
        Me.panelCambios.PerformLayout()
        CType(Me.dgvBeneficio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCambios.ResumeLayout(False)
        Me.frCambioPrecio.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
