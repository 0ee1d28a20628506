Partial Class frmAltaTarifa
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltaTarifa))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.frProductos = New System.Windows.Forms.Panel()
        Me.frNuevoProducto = New System.Windows.Forms.Panel()
        Me.BotonAyuda2 = New BotonAyuda.BotonAyuda()
        Me.frTallas = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblTalla = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCodProducto = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNomProducto = New System.Windows.Forms.Label()
        Me.cmdCancelarProducto = New System.Windows.Forms.Button()
        Me.cmdAceptarProducto = New System.Windows.Forms.Button()
        Me.txtNuevoPrecio = New System.Windows.Forms.TextBox()
        Me.txtPrecioStandar = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdAceptarFechas = New System.Windows.Forms.Button()
        Me.dtpHastaAux = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesdeAux = New System.Windows.Forms.DateTimePicker()
        Me.cmdCambiarFechas = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblHasta = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblDesde = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNomTarifa = New System.Windows.Forms.Label()
        Me.gridSeleccionados = New System.Windows.Forms.DataGridView()
        Me.codCliSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tallaSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColorSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precioSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codhijoSeleccionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.cmdCancelarDescuento = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelProveedores = New PanelTactil.PanelTactil()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.gridProductos = New System.Windows.Forms.DataGridView()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.talla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codInterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codhijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Proveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codClienteHijo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codClientePadre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.frBusquedas = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ct_buscar_n = New System.Windows.Forms.TextBox()
        Me.ct_buscar_c = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdCancelarNombre = New System.Windows.Forms.Button()
        Me.frNombre = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.txtNomTarifa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdAceptarNombre = New System.Windows.Forms.Button()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.fr_cabecera.SuspendLayout()
        Me.frProductos.SuspendLayout()
        Me.frNuevoProducto.SuspendLayout()
        Me.frTallas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.gridSeleccionados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.gridProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frBusquedas.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frHijo.SuspendLayout()
        Me.frNombre.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.frProductos)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.frHijo)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom2)
        Me.fr_cabecera.Controls.Add(Me.lblInfo_bandera)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        Me.fr_cabecera.Location = New System.Drawing.Point(0, 0)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Size = New System.Drawing.Size(1000, 700)
        Me.fr_cabecera.TabIndex = 32
        '
        'frProductos
        '
        Me.frProductos.BackColor = System.Drawing.Color.Silver
        Me.frProductos.Controls.Add(Me.frNuevoProducto)
        Me.frProductos.Controls.Add(Me.Label17)
        Me.frProductos.Controls.Add(Me.cmdAceptarFechas)
        Me.frProductos.Controls.Add(Me.dtpHastaAux)
        Me.frProductos.Controls.Add(Me.dtpDesdeAux)
        Me.frProductos.Controls.Add(Me.cmdCambiarFechas)
        Me.frProductos.Controls.Add(Me.Label14)
        Me.frProductos.Controls.Add(Me.lblHasta)
        Me.frProductos.Controls.Add(Me.Label13)
        Me.frProductos.Controls.Add(Me.lblDesde)
        Me.frProductos.Controls.Add(Me.Label2)
        Me.frProductos.Controls.Add(Me.lblNomTarifa)
        Me.frProductos.Controls.Add(Me.gridSeleccionados)
        Me.frProductos.Controls.Add(Me.fr_SeparacionH2)
        Me.frProductos.Controls.Add(Me.cmdCancelarDescuento)
        Me.frProductos.Controls.Add(Me.Panel1)
        Me.frProductos.Controls.Add(Me.cmdAceptar)
        Me.frProductos.Controls.Add(Me.gridProductos)
        Me.frProductos.Controls.Add(Me.frBusquedas)
        Me.frProductos.Controls.Add(Me.BotonAyuda1)
        Me.frProductos.Location = New System.Drawing.Point(0, 60)
        Me.frProductos.Name = "frProductos"
        Me.frProductos.Size = New System.Drawing.Size(1000, 630)
        Me.frProductos.TabIndex = 52
        Me.frProductos.Visible = False
        '
        'frNuevoProducto
        '
        Me.frNuevoProducto.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.frNuevoProducto.Controls.Add(Me.BotonAyuda2)
        Me.frNuevoProducto.Controls.Add(Me.frTallas)
        Me.frNuevoProducto.Controls.Add(Me.Panel2)
        Me.frNuevoProducto.Controls.Add(Me.cmdCancelarProducto)
        Me.frNuevoProducto.Controls.Add(Me.cmdAceptarProducto)
        Me.frNuevoProducto.Controls.Add(Me.txtNuevoPrecio)
        Me.frNuevoProducto.Controls.Add(Me.txtPrecioStandar)
        Me.frNuevoProducto.Controls.Add(Me.Label16)
        Me.frNuevoProducto.Controls.Add(Me.Label15)
        Me.frNuevoProducto.Location = New System.Drawing.Point(500, 140)
        Me.frNuevoProducto.Name = "frNuevoProducto"
        Me.frNuevoProducto.Size = New System.Drawing.Size(490, 250)
        Me.frNuevoProducto.TabIndex = 88
        Me.frNuevoProducto.Visible = False
        '
        'BotonAyuda2
        '
        Me.BotonAyuda2.Location = New System.Drawing.Point(440, 10)
        Me.BotonAyuda2.Name = "BotonAyuda2"
        Me.BotonAyuda2.Size = New System.Drawing.Size(35, 35)
        Me.BotonAyuda2.TabIndex = 112
        Me.BotonAyuda2.WebAyuda = "http://ayuda.example/docs/listas/agregar_producto_lista.pdf"
        '
        'frTallas
        '
        Me.frTallas.Controls.Add(Me.Label18)
        Me.frTallas.Controls.Add(Me.lblTalla)
        Me.frTallas.Controls.Add(Me.Label20)
        Me.frTallas.Controls.Add(Me.lblColor)
        Me.frTallas.Location = New System.Drawing.Point(10, 75)
        Me.frTallas.Name = "frTallas"
        Me.frTallas.Size = New System.Drawing.Size(470, 30)
        Me.frTallas.TabIndex = 132
        Me.frTallas.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(0, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 20)
        Me.Label18.TabIndex = 176
        Me.Label18.Text = "Talla"
        '
        'lblTalla
        '
        Me.lblTalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTalla.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTalla.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTalla.Location = New System.Drawing.Point(55, 5)
        Me.lblTalla.Name = "lblTalla"
        Me.lblTalla.Size = New System.Drawing.Size(100, 20)
        Me.lblTalla.TabIndex = 216
        Me.lblTalla.Text = "lblTalla"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(170, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 20)
        Me.Label20.TabIndex = 256
        Me.Label20.Text = "Color"
        '
        'lblColor
        '
        Me.lblColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblColor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblColor.Location = New System.Drawing.Point(225, 5)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(150, 20)
        Me.lblColor.TabIndex = 296
        Me.lblColor.Text = "lblColor"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblCodProducto)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.lblNomProducto)
        Me.Panel2.Location = New System.Drawing.Point(10, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 60)
        Me.Panel2.TabIndex = 316
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 20)
        Me.Label12.TabIndex = 356
        Me.Label12.Text = "Código Producto"
        '
        'lblCodProducto
        '
        Me.lblCodProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodProducto.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCodProducto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCodProducto.Location = New System.Drawing.Point(130, 0)
        Me.lblCodProducto.Name = "lblCodProducto"
        Me.lblCodProducto.Size = New System.Drawing.Size(280, 20)
        Me.lblCodProducto.TabIndex = 396
        Me.lblCodProducto.Text = "lblCodProducto"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 20)
        Me.Label9.TabIndex = 436
        Me.Label9.Text = "Producto"
        '
        'lblNomProducto
        '
        Me.lblNomProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomProducto.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomProducto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomProducto.Location = New System.Drawing.Point(130, 30)
        Me.lblNomProducto.Name = "lblNomProducto"
        Me.lblNomProducto.Size = New System.Drawing.Size(280, 20)
        Me.lblNomProducto.TabIndex = 476
        Me.lblNomProducto.Text = "lblNomProducto"
        '
        'cmdCancelarProducto
        '
        Me.cmdCancelarProducto.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdCancelarProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarProducto.Image = CType(resources.GetObject("cmdCancelarProducto.Image"), System.Drawing.Image)
        Me.cmdCancelarProducto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarProducto.Location = New System.Drawing.Point(170, 185)
        Me.cmdCancelarProducto.Name = "cmdCancelarProducto"
        Me.cmdCancelarProducto.Size = New System.Drawing.Size(150, 45)
        Me.cmdCancelarProducto.TabIndex = 532
        Me.cmdCancelarProducto.Text = "Cancelar"
        Me.cmdCancelarProducto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancelarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.cmdCancelarProducto.UseVisualStyleBackColor = False
        '
        'cmdAceptarProducto
        '
        Me.cmdAceptarProducto.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdAceptarProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarProducto.Image = CType(resources.GetObject("cmdAceptarProducto.Image"), System.Drawing.Image)
        Me.cmdAceptarProducto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarProducto.Location = New System.Drawing.Point(10, 185)
        Me.cmdAceptarProducto.Name = "cmdAceptarProducto"
        Me.cmdAceptarProducto.Size = New System.Drawing.Size(150, 45)
        Me.cmdAceptarProducto.TabIndex = 600
        Me.cmdAceptarProducto.Text = "Aceptar"
        Me.cmdAceptarProducto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptarProducto.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.cmdAceptarProducto.UseVisualStyleBackColor = False
        '
        'txtNuevoPrecio
        '
        Me.txtNuevoPrecio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNuevoPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNuevoPrecio.Location = New System.Drawing.Point(140, 143)
        Me.txtNuevoPrecio.Name = "txtNuevoPrecio"
        Me.txtNuevoPrecio.Size = New System.Drawing.Size(100, 20)
        Me.txtNuevoPrecio.TabIndex = 652
        Me.txtNuevoPrecio.Text = "0"
        Me.txtNuevoPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrecioStandar
        '
        Me.txtPrecioStandar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrecioStandar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecioStandar.Location = New System.Drawing.Point(140, 113)
        Me.txtPrecioStandar.Name = "txtPrecioStandar"
        Me.txtPrecioStandar.ReadOnly = True
        Me.txtPrecioStandar.Size = New System.Drawing.Size(100, 20)
        Me.txtPrecioStandar.TabIndex = 700
        Me.txtPrecioStandar.Text = "0"
        Me.txtPrecioStandar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        Me.Label16.TabIndex = 744
        Me.Label16.Text = "Precio Standar"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 145)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        Me.Label15.TabIndex = 784
        Me.Label15.Text = "Nuevo Precio"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(500, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(400, 20)
        Me.Label17.TabIndex = 824
        Me.Label17.Text = "Añadir un nuevo producto a la lista"
        '
        'cmdAceptarFechas
        '
        Me.cmdAceptarFechas.BackColor = System.Drawing.Color.White
        Me.cmdAceptarFechas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarFechas.Image = CType(resources.GetObject("cmdAceptarFechas.Image"), System.Drawing.Image)
        Me.cmdAceptarFechas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarFechas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarFechas.Location = New System.Drawing.Point(780, 32)
        Me.cmdAceptarFechas.Name = "cmdAceptarFechas"
        Me.cmdAceptarFechas.Size = New System.Drawing.Size(100, 28)
        Me.cmdAceptarFechas.TabIndex = 856
        Me.cmdAceptarFechas.Text = "Aceptar"
        Me.cmdAceptarFechas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptarFechas.UseVisualStyleBackColor = False
        Me.cmdAceptarFechas.Visible = False
        '
        'dtpHastaAux
        '
        Me.dtpHastaAux.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpHastaAux.CustomFormat = "yyy-MM-dd HH:mm:ss"
        Me.dtpHastaAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHastaAux.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaAux.Location = New System.Drawing.Point(650, 35)
        Me.dtpHastaAux.Name = "dtpHastaAux"
        Me.dtpHastaAux.Size = New System.Drawing.Size(120, 20)
        Me.dtpHastaAux.TabIndex = 912
        Me.dtpHastaAux.Visible = False
        '
        'dtpDesdeAux
        '
        Me.dtpDesdeAux.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpDesdeAux.CustomFormat = "yyy-MM-dd HH:mm:ss"
        Me.dtpDesdeAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesdeAux.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeAux.Location = New System.Drawing.Point(520, 35)
        Me.dtpDesdeAux.Name = "dtpDesdeAux"
        Me.dtpDesdeAux.Size = New System.Drawing.Size(120, 20)
        Me.dtpDesdeAux.TabIndex = 960
        Me.dtpDesdeAux.Visible = False
        '
        'cmdCambiarFechas
        '
        Me.cmdCambiarFechas.BackColor = System.Drawing.Color.White
        Me.cmdCambiarFechas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCambiarFechas.Image = CType(resources.GetObject("cmdCambiarFechas.Image"), System.Drawing.Image)
        Me.cmdCambiarFechas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCambiarFechas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCambiarFechas.Location = New System.Drawing.Point(770, 0)
        Me.cmdCambiarFechas.Name = "cmdCambiarFechas"
        Me.cmdCambiarFechas.Size = New System.Drawing.Size(150, 30)
        Me.cmdCambiarFechas.TabIndex = 996
        Me.cmdCambiarFechas.Text = "Cambiar Período"
        Me.cmdCambiarFechas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCambiarFechas.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(380, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 20)
        Me.Label14.TabIndex = 1044
        Me.Label14.Text = "Período de Vigencia"
        '
        'lblHasta
        '
        Me.lblHasta.AutoSize = True
        Me.lblHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHasta.Location = New System.Drawing.Point(670, 5)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(90, 20)
        Me.lblHasta.TabIndex = 1084
        Me.lblHasta.Text = "Hasta:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(520, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 1124
        Me.Label13.Text = "Desde:"
        '
        'lblDesde
        '
        Me.lblDesde.AutoSize = True
        Me.lblDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesde.Location = New System.Drawing.Point(570, 5)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(90, 20)
        Me.lblDesde.TabIndex = 1164
        Me.lblDesde.Text = "Hasta:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 1204
        Me.Label2.Text = "Tarifa:  "
        '
        'lblNomTarifa
        '
        Me.lblNomTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomTarifa.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomTarifa.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomTarifa.Location = New System.Drawing.Point(70, 5)
        Me.lblNomTarifa.Name = "lblNomTarifa"
        Me.lblNomTarifa.Size = New System.Drawing.Size(300, 20)
        Me.lblNomTarifa.TabIndex = 1236
        Me.lblNomTarifa.Text = "TARIFA "
        Me.lblNomTarifa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gridSeleccionados
        '
        Me.gridSeleccionados.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gridSeleccionados.AllowUserToAddRows = False
        Me.gridSeleccionados.AllowUserToDeleteRows = False
        Me.gridSeleccionados.AllowUserToOrderColumns = True
        Me.gridSeleccionados.AllowUserToResizeColumns = False
        Me.gridSeleccionados.AllowUserToResizeRows = False
        Me.gridSeleccionados.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gridSeleccionados.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridSeleccionados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridSeleccionados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSeleccionados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codCliSeleccionado, Me.nombreSeleccionado, Me.tallaSeleccionado, Me.ColorSeleccionado, Me.precioSeleccionado, Me.codSeleccionado, Me.codhijoSeleccionado})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridSeleccionados.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridSeleccionados.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridSeleccionados.Location = New System.Drawing.Point(500, 140)
        Me.gridSeleccionados.Name = "gridSeleccionados"
        Me.gridSeleccionados.ReadOnly = True
        Me.gridSeleccionados.RowHeadersVisible = False
        Me.gridSeleccionados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridSeleccionados.Size = New System.Drawing.Size(490, 330)
        Me.gridSeleccionados.TabIndex = 1384
        '
        'codCliSeleccionado
        '
        Me.codCliSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codCliSeleccionado.DataPropertyName = "CODIGO_INTERNO"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.codCliSeleccionado.DefaultCellStyle = DataGridViewCellStyle3
        Me.codCliSeleccionado.FillWeight = 1396.0!
        Me.codCliSeleccionado.HeaderText = "Codigo Cliente"
        Me.codCliSeleccionado.Name = "codCliSeleccionado"
        Me.codCliSeleccionado.ReadOnly = True
        '
        'nombreSeleccionado
        '
        Me.nombreSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombreSeleccionado.DataPropertyName = "NOMBRE"
        Me.nombreSeleccionado.HeaderText = "NOMBRE"
        Me.nombreSeleccionado.Name = "nombreSeleccionado"
        Me.nombreSeleccionado.ReadOnly = True
        '
        'tallaSeleccionado
        '
        Me.tallaSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tallaSeleccionado.FillWeight = 1416.0!
        Me.tallaSeleccionado.HeaderText = "Talla"
        Me.tallaSeleccionado.Name = "tallaSeleccionado"
        Me.tallaSeleccionado.ReadOnly = True
        Me.tallaSeleccionado.Visible = False
        '
        'ColorSeleccionado
        '
        Me.ColorSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColorSeleccionado.FillWeight = 1432.0!
        Me.ColorSeleccionado.HeaderText = "Color"
        Me.ColorSeleccionado.Name = "ColorSeleccionado"
        Me.ColorSeleccionado.ReadOnly = True
        Me.ColorSeleccionado.Visible = False
        '
        'precioSeleccionado
        '
        Me.precioSeleccionado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.precioSeleccionado.DataPropertyName = "PRECIO_VENTA"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.precioSeleccionado.DefaultCellStyle = DataGridViewCellStyle4
        Me.precioSeleccionado.FillWeight = 1452.0!
        Me.precioSeleccionado.HeaderText = "PRECIO_VENTA"
        Me.precioSeleccionado.Name = "precioSeleccionado"
        Me.precioSeleccionado.ReadOnly = True
        '
        'codSeleccionado
        '
        Me.codSeleccionado.DataPropertyName = "CODIGO_PRODUCTO"
        Me.codSeleccionado.HeaderText = "Código Producto"
        Me.codSeleccionado.Name = "codSeleccionado"
        Me.codSeleccionado.ReadOnly = True
        Me.codSeleccionado.Visible = False
        '
        'codhijoSeleccionado
        '
        Me.codhijoSeleccionado.HeaderText = "codhijo"
        Me.codhijoSeleccionado.Name = "codhijoSeleccionado"
        Me.codhijoSeleccionado.ReadOnly = True
        Me.codhijoSeleccionado.Visible = False
        '
        'fr_SeparacionH2
        '
        Me.fr_SeparacionH2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH2.Location = New System.Drawing.Point(10, 65)
        Me.fr_SeparacionH2.Name = "fr_SeparacionH2"
        Me.fr_SeparacionH2.Size = New System.Drawing.Size(980, 3)
        Me.fr_SeparacionH2.TabIndex = 1492
        '
        'cmdCancelarDescuento
        '
        Me.cmdCancelarDescuento.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdCancelarDescuento.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarDescuento.Image = CType(resources.GetObject("cmdCancelarDescuento.Image"), System.Drawing.Image)
        Me.cmdCancelarDescuento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarDescuento.Location = New System.Drawing.Point(660, 580)
        Me.cmdCancelarDescuento.Name = "cmdCancelarDescuento"
        Me.cmdCancelarDescuento.Size = New System.Drawing.Size(150, 45)
        Me.cmdCancelarDescuento.TabIndex = 1548
        Me.cmdCancelarDescuento.Text = "Cancelar"
        Me.cmdCancelarDescuento.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.cmdCancelarDescuento.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.panelProveedores)
        Me.Panel1.Location = New System.Drawing.Point(10, 475)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 100)
        Me.Panel1.TabIndex = 1576
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.TabIndex = 1608
        Me.Label1.Text = "FILTRAR POR PROVEEDOR"
        '
        'panelProveedores
        '
        Me.panelProveedores.BackColor = System.Drawing.Color.Silver
        Me.panelProveedores.ColorActivado = True
        Me.panelProveedores.ColorFondoPanel = System.Drawing.Color.Silver
        Me.panelProveedores.ColorVisible = True
        Me.panelProveedores.FlechaDerVisible = True
        Me.panelProveedores.FlechaIzqVisible = True
        Me.panelProveedores.Location = New System.Drawing.Point(0, 22)
        Me.panelProveedores.MovimientoActivado = True
        Me.panelProveedores.MovimientoVisible = True
        Me.panelProveedores.Name = "panelProveedores"
        Me.panelProveedores.NumColumnasPanelInterno = 6
        Me.panelProveedores.NumFilasPanelInterno = 1
        Me.panelProveedores.Size = New System.Drawing.Size(480, 78)
        Me.panelProveedores.TabIndex = 1660
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptar.Location = New System.Drawing.Point(500, 580)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(150, 45)
        Me.cmdAceptar.TabIndex = 1716
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'gridProductos
        '
        Me.gridProductos.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gridProductos.AllowUserToAddRows = False
        Me.gridProductos.AllowUserToDeleteRows = False
        Me.gridProductos.AllowUserToOrderColumns = True
        Me.gridProductos.AllowUserToResizeColumns = False
        Me.gridProductos.AllowUserToResizeRows = False
        Me.gridProductos.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gridProductos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridProductos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gridProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProductos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCliente, Me.Nombre, Me.talla, Me.color, Me.Precio, Me.codInterno, Me.codhijo, Me.Proveedor, Me.codClienteHijo, Me.codClientePadre})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridProductos.DefaultCellStyle = DataGridViewCellStyle6
        Me.gridProductos.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridProductos.Location = New System.Drawing.Point(10, 140)
        Me.gridProductos.Name = "gridProductos"
        Me.gridProductos.ReadOnly = True
        Me.gridProductos.RowHeadersVisible = False
        Me.gridProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridProductos.Size = New System.Drawing.Size(480, 330)
        Me.gridProductos.TabIndex = 1880
        '
        'CodigoCliente
        '
        Me.CodigoCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodigoCliente.DataPropertyName = "CODIGO_INTERNO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CodigoCliente.DefaultCellStyle = DataGridViewCellStyle7
        Me.CodigoCliente.FillWeight = 1892.0!
        Me.CodigoCliente.HeaderText = "Codigo Cliente"
        Me.CodigoCliente.Name = "CODIGO_INTERNO"
        Me.CodigoCliente.ReadOnly = True
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.DataPropertyName = "NOMBRE"
        Me.Nombre.HeaderText = "NOMBRE"
        Me.Nombre.Name = "NOMBRE"
        Me.Nombre.ReadOnly = True
        '
        'talla
        '
        Me.talla.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.talla.DataPropertyName = "CODIGO_TALLA"
        Me.talla.FillWeight = 1912.0!
        Me.talla.HeaderText = "Talla"
        Me.talla.Name = "CODIGO_TALLA"
        Me.talla.ReadOnly = True
        Me.talla.Visible = False
        '
        'color
        '
        Me.color.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.color.DataPropertyName = "CODIGO_COLOR"
        Me.color.FillWeight = 1928.0!
        Me.color.HeaderText = "Color"
        Me.color.Name = "CODIGO_COLOR"
        Me.color.ReadOnly = True
        Me.color.Visible = False
        '
        'Precio
        '
        Me.Precio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Precio.DataPropertyName = "PRECIO_VENTA"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle8
        Me.Precio.FillWeight = 1948.0!
        Me.Precio.HeaderText = "PRECIO_VENTA"
        Me.Precio.Name = "PRECIO_VENTA"
        Me.Precio.ReadOnly = True
        '
        'codInterno
        '
        Me.codInterno.DataPropertyName = "CODIGO_PRODUCTO"
        Me.codInterno.HeaderText = "Código Producto"
        Me.codInterno.Name = "codInterno"
        Me.codInterno.ReadOnly = True
        Me.codInterno.Visible = False
        '
        'codhijo
        '
        Me.codhijo.DataPropertyName = "hijo"
        Me.codhijo.HeaderText = "codhijo"
        Me.codhijo.Name = "codhijo"
        Me.codhijo.ReadOnly = True
        Me.codhijo.Visible = False
        '
        'Proveedor
        '
        Me.Proveedor.DataPropertyName = "Proveedor"
        Me.Proveedor.HeaderText = "Proveedor"
        Me.Proveedor.Name = "Proveedor"
        Me.Proveedor.ReadOnly = True
        Me.Proveedor.Visible = False
        '
        'codClienteHijo
        '
        Me.codClienteHijo.DataPropertyName = "CODIGO_CLIENTE_HIJO"
        Me.codClienteHijo.HeaderText = "CODIGO_CLIENTE_HIJO"
        Me.codClienteHijo.Name = "CODIGO_CLIENTE_HIJO"
        Me.codClienteHijo.ReadOnly = True
        Me.codClienteHijo.Visible = False
        '
        'codClientePadre
        '
        Me.codClientePadre.DataPropertyName = "CODIGO_CLIENTE_PADRE"
        Me.codClientePadre.HeaderText = "CODIGO_CLIENTE_PADRE"
        Me.codClientePadre.Name = "CODIGO_CLIENTE_PADRE"
        Me.codClientePadre.ReadOnly = True
        Me.codClientePadre.Visible = False
        '
        'frBusquedas
        '
        Me.frBusquedas.Controls.Add(Me.Label8)
        Me.frBusquedas.Controls.Add(Me.ct_buscar_n)
        Me.frBusquedas.Controls.Add(Me.ct_buscar_c)
        Me.frBusquedas.Controls.Add(Me.Label7)
        Me.frBusquedas.Controls.Add(Me.Label6)
        Me.frBusquedas.Controls.Add(Me.Label5)
        Me.frBusquedas.Controls.Add(Me.Label4)
        Me.frBusquedas.Location = New System.Drawing.Point(10, 75)
        Me.frBusquedas.Name = "frBusquedas"
        Me.frBusquedas.Size = New System.Drawing.Size(480, 60)
        Me.frBusquedas.TabIndex = 2012
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 2044
        Me.Label8.Text = "Buscar por:"
        '
        'ct_buscar_n
        '
        Me.ct_buscar_n.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_buscar_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ct_buscar_n.Location = New System.Drawing.Point(60, 28)
        Me.ct_buscar_n.MaxLength = 12
        Me.ct_buscar_n.Name = "ct_buscar_n"
        Me.ct_buscar_n.Size = New System.Drawing.Size(180, 20)
        Me.ct_buscar_n.TabIndex = 2076
        '
        'ct_buscar_c
        '
        Me.ct_buscar_c.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct_buscar_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ct_buscar_c.Location = New System.Drawing.Point(310, 28)
        Me.ct_buscar_c.MaxLength = 12
        Me.ct_buscar_c.Name = "ct_buscar_c"
        Me.ct_buscar_c.Size = New System.Drawing.Size(160, 20)
        Me.ct_buscar_c.TabIndex = 2108
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(250, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 2144
        Me.Label7.Text = "Código:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(110, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 2180
        Me.Label6.Text = "Materia:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(200, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 2212
        Me.Label5.Text = "Remate:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(0, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 2244
        Me.Label4.Text = "Nombre:"
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(950, 580)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(35, 35)
        Me.BotonAyuda1.TabIndex = 2264
        Me.BotonAyuda1.WebAyuda = "http://ayuda.example/docs/listas/agregar_producto_lista.pdf"
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ImagenTitulo.Image = CType(resources.GetObject("ImagenTitulo.Image"), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImagenTitulo.Location = New System.Drawing.Point(500, 5)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Size = New System.Drawing.Size(40, 40)
        Me.ImagenTitulo.TabIndex = 2292
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(10, 10)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(480, 32)
        Me.lblTitulo.TabIndex = 2332
        Me.lblTitulo.Text = "NUEVA TARIFA"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        Me.Frame4.Location = New System.Drawing.Point(600, 5)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(230, 40)
        Me.Frame4.TabIndex = 2364
        '
        'lbIdiomas
        '
        Me.lbIdiomas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbIdiomas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbIdiomas.FormattingEnabled = True
        Me.lbIdiomas.ItemHeight = 16
        Me.lbIdiomas.Items.AddRange(New Object() {"Español", "Português", "English", "Català", "Galego", "Euskara", "Français"})
        Me.lbIdiomas.Location = New System.Drawing.Point(0, 41)
        Me.lbIdiomas.Name = "lbIdiomas"
        Me.lbIdiomas.Size = New System.Drawing.Size(160, 60)
        Me.lbIdiomas.TabIndex = 2436
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        Me.fr_Zoom4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.fr_Zoom4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom4.Location = New System.Drawing.Point(120, 5)
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.Size = New System.Drawing.Size(35, 30)
        Me.fr_Zoom4.TabIndex = 2464
        Me.fr_Zoom4.UseVisualStyleBackColor = False
        Me.fr_Zoom4.Visible = False
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        Me.fr_Zoom3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.fr_Zoom3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom3.Location = New System.Drawing.Point(80, 5)
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.Size = New System.Drawing.Size(35, 30)
        Me.fr_Zoom3.TabIndex = 2500
        Me.fr_Zoom3.UseVisualStyleBackColor = False
        Me.fr_Zoom3.Visible = False
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.fr_Zoom2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.fr_Zoom2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom2.Location = New System.Drawing.Point(40, 5)
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.Size = New System.Drawing.Size(35, 30)
        Me.fr_Zoom2.TabIndex = 2536
        Me.fr_Zoom2.UseVisualStyleBackColor = False
        Me.fr_Zoom2.Visible = False
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        Me.fr_Zoom1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.fr_Zoom1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom1.Location = New System.Drawing.Point(0, 5)
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.Size = New System.Drawing.Size(35, 30)
        Me.fr_Zoom1.TabIndex = 2572
        Me.fr_Zoom1.UseVisualStyleBackColor = False
        Me.fr_Zoom1.Visible = False
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject("Bandera.Image"), System.Drawing.Image)
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Bandera.Location = New System.Drawing.Point(550, 5)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(40, 40)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Bandera.TabIndex = 2608
        Me.Bandera.TabStop = False
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.frHijo.Controls.Add(Me.Button1)
        Me.frHijo.Controls.Add(Me.cmdCancelarNombre)
        Me.frHijo.Controls.Add(Me.frNombre)
        Me.frHijo.Controls.Add(Me.cmdAceptarNombre)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        Me.frHijo.Location = New System.Drawing.Point(0, 60)
        Me.frHijo.Name = "frHijo"
        Me.frHijo.Size = New System.Drawing.Size(1000, 630)
        Me.frHijo.TabIndex = 2644
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(330, 190)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 45)
        Me.Button1.TabIndex = 2688
        Me.Button1.Text = "Añadir Producto"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'cmdCancelarNombre
        '
        Me.cmdCancelarNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdCancelarNombre.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarNombre.Image = CType(resources.GetObject("cmdCancelarNombre.Image"), System.Drawing.Image)
        Me.cmdCancelarNombre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelarNombre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarNombre.Location = New System.Drawing.Point(170, 190)
        Me.cmdCancelarNombre.Name = "cmdCancelarNombre"
        Me.cmdCancelarNombre.Size = New System.Drawing.Size(150, 45)
        Me.cmdCancelarNombre.TabIndex = 2744
        Me.cmdCancelarNombre.Text = "Cancelar"
        Me.cmdCancelarNombre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancelarNombre.UseVisualStyleBackColor = False
        '
        'frNombre
        '
        Me.frNombre.Controls.Add(Me.Label11)
        Me.frNombre.Controls.Add(Me.Label10)
        Me.frNombre.Controls.Add(Me.dtpHasta)
        Me.frNombre.Controls.Add(Me.dtpDesde)
        Me.frNombre.Controls.Add(Me.txtNomTarifa)
        Me.frNombre.Controls.Add(Me.Label3)
        Me.frNombre.Location = New System.Drawing.Point(10, 20)
        Me.frNombre.Name = "frNombre"
        Me.frNombre.Size = New System.Drawing.Size(600, 150)
        Me.frNombre.TabIndex = 2772
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(10, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.TabIndex = 2808
        Me.Label11.Text = "Desde:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(10, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.TabIndex = 2844
        Me.Label10.Text = "Hasta:"
        '
        'dtpHasta
        '
        Me.dtpHasta.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpHasta.CustomFormat = "yyy-MM-dd HH:mm:ss"
        Me.dtpHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHasta.Location = New System.Drawing.Point(170, 88)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(200, 20)
        Me.dtpHasta.TabIndex = 2876
        '
        'dtpDesde
        '
        Me.dtpDesde.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpDesde.CustomFormat = "yyy-MM-dd HH:mm:ss"
        Me.dtpDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesde.Location = New System.Drawing.Point(170, 48)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(200, 20)
        Me.dtpDesde.TabIndex = 2908
        '
        'txtNomTarifa
        '
        Me.txtNomTarifa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNomTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomTarifa.Location = New System.Drawing.Point(170, 8)
        Me.txtNomTarifa.MaxLength = 10
        Me.txtNomTarifa.Name = "txtNomTarifa"
        Me.txtNomTarifa.Size = New System.Drawing.Size(400, 20)
        Me.txtNomTarifa.TabIndex = 2952
        Me.txtNomTarifa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(10, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 3000
        Me.Label3.Text = "Nombre Tarifa:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptarNombre
        '
        Me.cmdAceptarNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(166, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(43, Byte), Integer))
        Me.cmdAceptarNombre.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarNombre.Image = CType(resources.GetObject("cmdAceptarNombre.Image"), System.Drawing.Image)
        Me.cmdAceptarNombre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarNombre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarNombre.Location = New System.Drawing.Point(10, 190)
        Me.cmdAceptarNombre.Name = "cmdAceptarNombre"
        Me.cmdAceptarNombre.Size = New System.Drawing.Size(150, 45)
        Me.cmdAceptarNombre.TabIndex = 3048
        Me.cmdAceptarNombre.Text = "Aceptar"
        Me.cmdAceptarNombre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptarNombre.UseVisualStyleBackColor = False
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(10, 5)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(980, 3)
        Me.fr_SeparacionH1.TabIndex = 3076
        '
        'LblInfo_Zoom2
        '
        Me.LblInfo_Zoom2.AutoSize = True
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom2.Location = New System.Drawing.Point(600, 45)
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.LblInfo_Zoom2.Size = New System.Drawing.Size(230, 15)
        Me.LblInfo_Zoom2.TabIndex = 3104
        Me.LblInfo_Zoom2.Text = "Apariencia General del Vídeo Predeterminada"
        Me.LblInfo_Zoom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom2.Visible = False
        '
        'lblInfo_bandera
        '
        Me.lblInfo_bandera.AutoSize = True
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfo_bandera.Location = New System.Drawing.Point(550, 45)
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.lblInfo_bandera.Size = New System.Drawing.Size(230, 15)
        Me.lblInfo_bandera.TabIndex = 3140
        Me.lblInfo_bandera.Text = "Selecciona el Idioma del Sistema"
        Me.lblInfo_bandera.Visible = False
        '
        'LblInfo_Zoom1
        '
        Me.LblInfo_Zoom1.AutoSize = True
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom1.Location = New System.Drawing.Point(600, 45)
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.LblInfo_Zoom1.Size = New System.Drawing.Size(230, 15)
        Me.LblInfo_Zoom1.TabIndex = 3172
        Me.LblInfo_Zoom1.Text = "Tamaño Normal"
        Me.LblInfo_Zoom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom1.Visible = False
        '
        'LblInfo_Zoom4
        '
        Me.LblInfo_Zoom4.AutoSize = True
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom4.Location = New System.Drawing.Point(600, 45)
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.LblInfo_Zoom4.Size = New System.Drawing.Size(230, 15)
        Me.LblInfo_Zoom4.TabIndex = 3208
        Me.LblInfo_Zoom4.Text = "Herramienta,Texto..."
        Me.LblInfo_Zoom4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom4.Visible = False
        '
        'LblInfo_Zoom3
        '
        Me.LblInfo_Zoom3.AutoSize = True
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom3.Location = New System.Drawing.Point(600, 45)
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.LblInfo_Zoom3.Size = New System.Drawing.Size(230, 15)
        Me.LblInfo_Zoom3.TabIndex = 3244
        Me.LblInfo_Zoom3.Text = "Resolución Full HD"
        Me.LblInfo_Zoom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom3.Visible = False
        '
        'frmAltaTarifa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1016, 739)
        Me.Name = "frmAltaTarifa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Galileo Make - NUEVA TARIFA"
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.frProductos.ResumeLayout(False)
        Me.frProductos.PerformLayout()
        Me.frNuevoProducto.ResumeLayout(False)
        Me.frNuevoProducto.PerformLayout()
        Me.frTallas.ResumeLayout(False)
        Me.frTallas.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.gridSeleccionados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gridProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frBusquedas.ResumeLayout(False)
        Me.frBusquedas.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frHijo.ResumeLayout(False)
        Me.frNombre.ResumeLayout(False)
        Me.frNombre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
