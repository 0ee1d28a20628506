Partial Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientesConDeuda))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ChildFrame = New System.Windows.Forms.Panel()
        Me.lblDll = New System.Windows.Forms.Label()
        Me.frModificarImporte = New System.Windows.Forms.Panel()
        Me.lblInfoEliminar = New System.Windows.Forms.Label()
        Me.cmdAceptarImporte = New System.Windows.Forms.Button()
        Me.cmdCancelarImporte = New System.Windows.Forms.Button()
        Me.frNuevoImporte = New System.Windows.Forms.Panel()
        Me.txtImporteNuevo = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPagado = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFactura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNomClienteMod = New System.Windows.Forms.Label()
        Me.lblInfoModificar = New System.Windows.Forms.Label()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.frPagos = New System.Windows.Forms.Panel()
        Me.cmdCobro = New System.Windows.Forms.Button()
        Me.txtPendientePago = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gridPagos = New System.Windows.Forms.DataGridView()
        Me.fechapago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importePagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empleadoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.formaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codempleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Modificar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Eliminar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Reimprimir = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frMotivos = New System.Windows.Forms.Panel()
        Me.grid_Motivos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Motivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaMotivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmpleadoMotivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.frDeudas = New System.Windows.Forms.Panel()
        Me.CmdHistoritoDeudasPagadas = New System.Windows.Forms.Button()
        Me.cmdVerTodos = New System.Windows.Forms.Button()
        Me.grid_Deudas = New System.Windows.Forms.DataGridView()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enviar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ct_buscar_n = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.cmdEliminarDeuda = New System.Windows.Forms.Button()
        Me.cmdModificarDeuda = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.cmdAsistenteIA = New System.Windows.Forms.Button()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.fr_cabecera.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChildFrame.SuspendLayout()
        Me.frModificarImporte.SuspendLayout()
        Me.frNuevoImporte.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frPagos.SuspendLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frMotivos.SuspendLayout()
        CType(Me.grid_Motivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frDeudas.SuspendLayout()
        CType(Me.grid_Deudas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.LocucionVoz1)
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.ChildFrame)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom2)
        Me.fr_cabecera.Controls.Add(Me.lblInfo_bandera)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        Me.fr_cabecera.Dock = System.Windows.Forms.DockStyle.Top
        Me.fr_cabecera.Location = New System.Drawing.Point(0, 0)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Size = New System.Drawing.Size(1204, 576)
        Me.fr_cabecera.TabIndex = 27
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = "Botones\Ayuda.ogg"
        Me.LocucionVoz1.AudiosNomPrograma = "Ventas\NombresVentas\Clientes.ogg"
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = "Ayudas\AyudasVentas\Clientes.ogg"
        Me.LocucionVoz1.CambiarTextoBoton = ""
        Me.LocucionVoz1.IdAudio = ""
        Me.LocucionVoz1.Location = New System.Drawing.Point(137, 14)
        Me.LocucionVoz1.Name = "LocucionVoz1"
        Me.LocucionVoz1.Size = New System.Drawing.Size(60, 64)
        Me.LocucionVoz1.TabIndex = 42
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        Me.Frame4.Location = New System.Drawing.Point(84, 88)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(92, 96)
        Me.Frame4.TabIndex = 37
        Me.Frame4.Visible = False
        '
        'lbIdiomas
        '
        Me.lbIdiomas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbIdiomas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbIdiomas.FormattingEnabled = True
        Me.lbIdiomas.ItemHeight = 14
        Me.lbIdiomas.Items.AddRange(New Object() {"es-ES", "en-US", "en-GB", "ca-ES", "de-DE", "it-IT", "ru-RU"})
        Me.lbIdiomas.Location = New System.Drawing.Point(160, 164)
        Me.lbIdiomas.Name = "lbIdiomas"
        Me.lbIdiomas.Size = New System.Drawing.Size(168, 172)
        Me.lbIdiomas.TabIndex = 41
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        Me.fr_Zoom4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_Zoom4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom4.Location = New System.Drawing.Point(188, 192)
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.Size = New System.Drawing.Size(196, 200)
        Me.fr_Zoom4.TabIndex = 32
        Me.fr_Zoom4.UseVisualStyleBackColor = False
        Me.fr_Zoom4.Visible = False
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        Me.fr_Zoom3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_Zoom3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom3.Location = New System.Drawing.Point(224, 228)
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.Size = New System.Drawing.Size(232, 236)
        Me.fr_Zoom3.TabIndex = 31
        Me.fr_Zoom3.UseVisualStyleBackColor = False
        Me.fr_Zoom3.Visible = False
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.fr_Zoom2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_Zoom2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom2.Location = New System.Drawing.Point(260, 264)
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.Size = New System.Drawing.Size(268, 272)
        Me.fr_Zoom2.TabIndex = 30
        Me.fr_Zoom2.UseVisualStyleBackColor = False
        Me.fr_Zoom2.Visible = False
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        Me.fr_Zoom1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_Zoom1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fr_Zoom1.Location = New System.Drawing.Point(296, 300)
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.Size = New System.Drawing.Size(304, 308)
        Me.fr_Zoom1.TabIndex = 29
        Me.fr_Zoom1.UseVisualStyleBackColor = False
        Me.fr_Zoom1.Visible = False
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImagenTitulo.Image = CType(resources.GetObject("ImagenTitulo.Image"), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImagenTitulo.Location = New System.Drawing.Point(332, 336)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Size = New System.Drawing.Size(340, 344)
        Me.ImagenTitulo.TabIndex = 21
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject("Bandera.Image"), System.Drawing.Image)
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Bandera.Location = New System.Drawing.Point(360, 364)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(368, 372)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Bandera.TabIndex = 20
        Me.Bandera.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(404, 408)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(412, 416)
        Me.lblTitulo.TabIndex = 19
        Me.lblTitulo.Text = "Label1"
        '
        'ChildFrame
        '
        Me.ChildFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ChildFrame.Controls.Add(Me.lblDll)
        Me.ChildFrame.Controls.Add(Me.frModificarImporte)
        Me.ChildFrame.Controls.Add(Me.cmd_Salir)
        Me.ChildFrame.Controls.Add(Me.frPagos)
        Me.ChildFrame.Controls.Add(Me.frMotivos)
        Me.ChildFrame.Controls.Add(Me.frDeudas)
        Me.ChildFrame.Controls.Add(Me.fr_SeparacionH1)
        Me.ChildFrame.Controls.Add(Me.cmdEliminarDeuda)
        Me.ChildFrame.Controls.Add(Me.cmdModificarDeuda)
        Me.ChildFrame.Controls.Add(Me.cmd_Ayuda)
        Me.ChildFrame.Controls.Add(Me.BotonAyuda1)
        Me.ChildFrame.Controls.Add(Me.cmdAsistenteIA)
        Me.ChildFrame.Location = New System.Drawing.Point(436, 440)
        Me.ChildFrame.Name = "frHijo"
        Me.ChildFrame.Size = New System.Drawing.Size(444, 448)
        Me.ChildFrame.TabIndex = 31
        '
        'lblDll
        '
        Me.lblDll.AutoSize = True
        Me.lblDll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblDll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDll.Location = New System.Drawing.Point(468, 472)
        Me.lblDll.Name = "lblDll"
        Me.lblDll.Size = New System.Drawing.Size(476, 480)
        Me.lblDll.TabIndex = 44
        Me.lblDll.Text = "lblDll"
        Me.lblDll.Visible = False
        '
        'frModificarImporte
        '
        Me.frModificarImporte.Controls.Add(Me.lblInfoEliminar)
        Me.frModificarImporte.Controls.Add(Me.cmdAceptarImporte)
        Me.frModificarImporte.Controls.Add(Me.cmdCancelarImporte)
        Me.frModificarImporte.Controls.Add(Me.frNuevoImporte)
        Me.frModificarImporte.Controls.Add(Me.Panel3)
        Me.frModificarImporte.Controls.Add(Me.lblNomClienteMod)
        Me.frModificarImporte.Controls.Add(Me.lblInfoModificar)
        Me.frModificarImporte.Location = New System.Drawing.Point(492, 496)
        Me.frModificarImporte.Name = "frModificarImporte"
        Me.frModificarImporte.Size = New System.Drawing.Size(500, 504)
        Me.frModificarImporte.TabIndex = 508
        Me.frModificarImporte.Visible = False
        '
        'lblInfoEliminar
        '
        Me.lblInfoEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfoEliminar.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfoEliminar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfoEliminar.Location = New System.Drawing.Point(528, 532)
        Me.lblInfoEliminar.Name = "lblInfoEliminar"
        Me.lblInfoEliminar.Size = New System.Drawing.Size(536, 540)
        Me.lblInfoEliminar.TabIndex = 544
        Me.lblInfoEliminar.Text = "Label5"
        Me.lblInfoEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblInfoEliminar.Visible = False
        '
        'cmdAceptarImporte
        '
        Me.cmdAceptarImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdAceptarImporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarImporte.Image = CType(resources.GetObject("cmdAceptarImporte.Image"), System.Drawing.Image)
        Me.cmdAceptarImporte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarImporte.Location = New System.Drawing.Point(596, 600)
        Me.cmdAceptarImporte.Name = "cmdAceptarImporte"
        Me.cmdAceptarImporte.Size = New System.Drawing.Size(604, 608)
        Me.cmdAceptarImporte.TabIndex = 616
        Me.cmdAceptarImporte.Text = "Aceptar"
        Me.cmdAceptarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarImporte.UseVisualStyleBackColor = False
        '
        'cmdCancelarImporte
        '
        Me.cmdCancelarImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdCancelarImporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarImporte.Image = CType(resources.GetObject("cmdCancelarImporte.Image"), System.Drawing.Image)
        Me.cmdCancelarImporte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelarImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarImporte.Location = New System.Drawing.Point(664, 672)
        Me.cmdCancelarImporte.Name = "cmdCancelarImporte"
        Me.cmdCancelarImporte.Size = New System.Drawing.Size(672, 680)
        Me.cmdCancelarImporte.TabIndex = 680
        Me.cmdCancelarImporte.Text = "Cancelar"
        Me.cmdCancelarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarImporte.UseVisualStyleBackColor = False
        '
        'frNuevoImporte
        '
        Me.frNuevoImporte.Controls.Add(Me.txtImporteNuevo)
        Me.frNuevoImporte.Location = New System.Drawing.Point(692, 696)
        Me.frNuevoImporte.Name = "frNuevoImporte"
        Me.frNuevoImporte.Size = New System.Drawing.Size(700, 704)
        Me.frNuevoImporte.TabIndex = 708
        '
        'txtImporteNuevo
        '
        Me.txtImporteNuevo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImporteNuevo.Font = New System.Drawing.Font("MS Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporteNuevo.Location = New System.Drawing.Point(732, 736)
        Me.txtImporteNuevo.MaxLength = 740
        Me.txtImporteNuevo.Name = "txtImporteNuevo"
        Me.txtImporteNuevo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtImporteNuevo.Size = New System.Drawing.Size(748, 752)
        Me.txtImporteNuevo.TabIndex = 756
        Me.txtImporteNuevo.Text = "0,00"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtPagado)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtImporte)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtFecha)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtFactura)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(760, 764)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(768, 772)
        Me.Panel3.TabIndex = 776
        '
        'txtPagado
        '
        Me.txtPagado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtPagado.Location = New System.Drawing.Point(788, 792)
        Me.txtPagado.MaxLength = 796
        Me.txtPagado.Name = "txtPagado"
        Me.txtPagado.ReadOnly = True
        Me.txtPagado.Size = New System.Drawing.Size(804, 808)
        Me.txtPagado.TabIndex = 812
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(828, 832)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(836, 840)
        Me.Label9.TabIndex = 844
        Me.Label9.Text = "Pagado:"
        '
        'txtImporte
        '
        Me.txtImporte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtImporte.Location = New System.Drawing.Point(856, 860)
        Me.txtImporte.MaxLength = 864
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.ReadOnly = True
        Me.txtImporte.Size = New System.Drawing.Size(872, 876)
        Me.txtImporte.TabIndex = 880
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(896, 900)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(904, 908)
        Me.Label8.TabIndex = 912
        Me.Label8.Text = "Importe:"
        '
        'txtFecha
        '
        Me.txtFecha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtFecha.Location = New System.Drawing.Point(924, 928)
        Me.txtFecha.MaxLength = 932
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.Size = New System.Drawing.Size(940, 944)
        Me.txtFecha.TabIndex = 948
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(964, 968)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(972, 976)
        Me.Label7.TabIndex = 980
        Me.Label7.Text = "Fecha:"
        '
        'txtFactura
        '
        Me.txtFactura.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtFactura.Location = New System.Drawing.Point(992, 996)
        Me.txtFactura.MaxLength = 1000
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.ReadOnly = True
        Me.txtFactura.Size = New System.Drawing.Size(1008, 1012)
        Me.txtFactura.TabIndex = 1016
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(1032, 1036)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1040, 1044)
        Me.Label6.TabIndex = 1048
        Me.Label6.Text = "Factura:"
        '
        'lblNomClienteMod
        '
        Me.lblNomClienteMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomClienteMod.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomClienteMod.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomClienteMod.Location = New System.Drawing.Point(1064, 1068)
        Me.lblNomClienteMod.Name = "lblNomClienteMod"
        Me.lblNomClienteMod.Size = New System.Drawing.Size(1072, 1076)
        Me.lblNomClienteMod.TabIndex = 1080
        Me.lblNomClienteMod.Text = "Tienda Modelo"
        Me.lblNomClienteMod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfoModificar
        '
        Me.lblInfoModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfoModificar.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfoModificar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfoModificar.Location = New System.Drawing.Point(1100, 1104)
        Me.lblInfoModificar.Name = "lblInfoModificar"
        Me.lblInfoModificar.Size = New System.Drawing.Size(1108, 1112)
        Me.lblInfoModificar.TabIndex = 1116
        Me.lblInfoModificar.Text = "Importe del Pago que se va a cambiar:"
        Me.lblInfoModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(1164, 1168)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(1172, 1176)
        Me.cmd_Salir.TabIndex = 1180
        Me.cmd_Salir.Text = "Cerrar"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'frPagos
        '
        Me.frPagos.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.frPagos.Controls.Add(Me.cmdCobro)
        Me.frPagos.Controls.Add(Me.txtPendientePago)
        Me.frPagos.Controls.Add(Me.Label2)
        Me.frPagos.Controls.Add(Me.gridPagos)
        Me.frPagos.Controls.Add(Me.Label1)
        Me.frPagos.Location = New System.Drawing.Point(1204, 1208)
        Me.frPagos.Name = "frPagos"
        Me.frPagos.Size = New System.Drawing.Size(1212, 1216)
        Me.frPagos.TabIndex = 1220
        Me.frPagos.Visible = False
        '
        'cmdCobro
        '
        Me.cmdCobro.BackColor = System.Drawing.Color.White
        Me.cmdCobro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCobro.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCobro.Image = CType(resources.GetObject("cmdCobro.Image"), System.Drawing.Image)
        Me.cmdCobro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCobro.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCobro.Location = New System.Drawing.Point(1256, 1260)
        Me.cmdCobro.Name = "cmdCobro"
        Me.cmdCobro.Size = New System.Drawing.Size(1264, 1268)
        Me.cmdCobro.TabIndex = 1272
        Me.cmdCobro.Text = "Cobrar"
        Me.cmdCobro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCobro.UseVisualStyleBackColor = False
        '
        'txtPendientePago
        '
        Me.txtPendientePago.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPendientePago.Font = New System.Drawing.Font("MS Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPendientePago.Location = New System.Drawing.Point(1304, 1308)
        Me.txtPendientePago.MaxLength = 1312
        Me.txtPendientePago.Name = "txtPendientePago"
        Me.txtPendientePago.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPendientePago.Size = New System.Drawing.Size(1320, 1324)
        Me.txtPendientePago.TabIndex = 1328
        Me.txtPendientePago.Text = "0,00"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(1352, 1356)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1360, 1364)
        Me.Label2.TabIndex = 1368
        Me.Label2.Text = "Pendiente"
        '
        'gridPagos
        '
        Me.gridPagos.AllowUserToAddRows = False
        Me.gridPagos.AllowUserToDeleteRows = False
        Me.gridPagos.AllowUserToOrderColumns = False
        Me.gridPagos.AllowUserToResizeColumns = False
        Me.gridPagos.AllowUserToResizeRows = False
        Me.gridPagos.BackgroundColor = System.Drawing.Color.White
        Me.gridPagos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fechapago, Me.importePagado, Me.empleadoPago, Me.formaPago, Me.codempleado, Me.num_pago, Me.Modificar, Me.Eliminar, Me.Reimprimir})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPagos.DefaultCellStyle = DataGridViewCellStyle1
        Me.gridPagos.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridPagos.Location = New System.Drawing.Point(1464, 1468)
        Me.gridPagos.Name = "gridPagos"
        Me.gridPagos.ReadOnly = True
        Me.gridPagos.RowHeadersVisible = False
        Me.gridPagos.RowTemplate.Height = 1480
        Me.gridPagos.Size = New System.Drawing.Size(1484, 1488)
        Me.gridPagos.TabIndex = 1492
        '
        'fechapago
        '
        Me.fechapago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fechapago.DataPropertyName = "fecha_pago"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.Format = "dd/MM/yy HH:mm:ss"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.fechapago.DefaultCellStyle = DataGridViewCellStyle2
        Me.fechapago.FillWeight = 1520.0!
        Me.fechapago.HeaderText = "Fecha y Hora"
        Me.fechapago.Name = "fechapago"
        Me.fechapago.ReadOnly = True
        '
        'importePagado
        '
        Me.importePagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.importePagado.DataPropertyName = "importe_pagado"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.importePagado.DefaultCellStyle = DataGridViewCellStyle3
        Me.importePagado.HeaderText = "Importe"
        Me.importePagado.Name = "importePagado"
        Me.importePagado.ReadOnly = True
        '
        'empleadoPago
        '
        Me.empleadoPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.empleadoPago.DataPropertyName = "nombre_empleado"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.empleadoPago.DefaultCellStyle = DataGridViewCellStyle4
        Me.empleadoPago.FillWeight = 1560.0!
        Me.empleadoPago.HeaderText = "Atendido Por:"
        Me.empleadoPago.Name = "nombre_empleado"
        Me.empleadoPago.ReadOnly = True
        '
        'formaPago
        '
        Me.formaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.formaPago.DataPropertyName = "forma_pago"
        DataGridViewCellStyle5.Format = "T"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.formaPago.DefaultCellStyle = DataGridViewCellStyle5
        Me.formaPago.FillWeight = 1572.0!
        Me.formaPago.HeaderText = "Forma Pago"
        Me.formaPago.Name = "formaPago"
        Me.formaPago.ReadOnly = True
        '
        'codempleado
        '
        Me.codempleado.DataPropertyName = "codigo_empleado"
        Me.codempleado.HeaderText = " "
        Me.codempleado.Name = " "
        Me.codempleado.ReadOnly = True
        Me.codempleado.Visible = False
        '
        'num_pago
        '
        Me.num_pago.DataPropertyName = "numero_pago"
        Me.num_pago.HeaderText = "numero_pago"
        Me.num_pago.Name = "numero_pago"
        Me.num_pago.ReadOnly = True
        Me.num_pago.Visible = False
        '
        'Modificar
        '
        Me.Modificar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Modificar.FillWeight = 1600.0!
        Me.Modificar.HeaderText = "Modificar"
        Me.Modificar.Image = CType(resources.GetObject("Modificar.Image"), System.Drawing.Image)
        Me.Modificar.Name = "Modificar"
        Me.Modificar.ReadOnly = True
        Me.Modificar.Width = 1608
        '
        'Eliminar
        '
        Me.Eliminar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Eliminar.HeaderText = "Eliminar"
        Me.Eliminar.Image = CType(resources.GetObject("Eliminar.Image"), System.Drawing.Image)
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Width = 1620
        '
        'Reimprimir
        '
        Me.Reimprimir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Reimprimir.FillWeight = 1628.0!
        Me.Reimprimir.HeaderText = "Reimprimir"
        Me.Reimprimir.Image = CType(resources.GetObject("Reimprimir.Image"), System.Drawing.Image)
        Me.Reimprimir.Name = "Reimprimir"
        Me.Reimprimir.ReadOnly = True
        Me.Reimprimir.Width = 1636
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(1660, 1664)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1668, 1672)
        Me.Label1.TabIndex = 1676
        Me.Label1.Text = "Pagos realizados:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frMotivos
        '
        Me.frMotivos.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.frMotivos.Controls.Add(Me.grid_Motivos)
        Me.frMotivos.Controls.Add(Me.lblNomCliente)
        Me.frMotivos.Location = New System.Drawing.Point(1696, 1700)
        Me.frMotivos.Name = "frMotivos"
        Me.frMotivos.Size = New System.Drawing.Size(1704, 1708)
        Me.frMotivos.TabIndex = 1712
        Me.frMotivos.Visible = False
        '
        'grid_Motivos
        '
        Me.grid_Motivos.AllowUserToAddRows = False
        Me.grid_Motivos.AllowUserToDeleteRows = False
        Me.grid_Motivos.AllowUserToOrderColumns = False
        Me.grid_Motivos.AllowUserToResizeColumns = False
        Me.grid_Motivos.AllowUserToResizeRows = False
        Me.grid_Motivos.BackgroundColor = System.Drawing.Color.White
        Me.grid_Motivos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grid_Motivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Motivos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Motivo, Me.fechaMotivo, Me.EmpleadoMotivo})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_Motivos.DefaultCellStyle = DataGridViewCellStyle6
        Me.grid_Motivos.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Motivos.Location = New System.Drawing.Point(1792, 1796)
        Me.grid_Motivos.Name = "grid_Motivos"
        Me.grid_Motivos.ReadOnly = True
        Me.grid_Motivos.RowHeadersVisible = False
        Me.grid_Motivos.Size = New System.Drawing.Size(1808, 1812)
        Me.grid_Motivos.TabIndex = 1816
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "numero_cliente"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "Número"
        Me.DataGridViewTextBoxColumn1.Name = "numero_pago"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Motivo
        '
        Me.Motivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Motivo.DataPropertyName = "Motivo"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Motivo.DefaultCellStyle = DataGridViewCellStyle8
        Me.Motivo.FillWeight = 1852.0!
        Me.Motivo.HeaderText = "Motivo"
        Me.Motivo.Name = "Motivo"
        Me.Motivo.ReadOnly = True
        '
        'fechaMotivo
        '
        Me.fechaMotivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fechaMotivo.DataPropertyName = "fecha_pago"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Format = "dd/MM/yy HH:mm:ss"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.fechaMotivo.DefaultCellStyle = DataGridViewCellStyle9
        Me.fechaMotivo.HeaderText = "Fecha y Hora"
        Me.fechaMotivo.Name = "fechapago1"
        Me.fechaMotivo.ReadOnly = True
        '
        'EmpleadoMotivo
        '
        Me.EmpleadoMotivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EmpleadoMotivo.DataPropertyName = "Atendido Por:"
        DataGridViewCellStyle10.Format = "T"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.EmpleadoMotivo.DefaultCellStyle = DataGridViewCellStyle10
        Me.EmpleadoMotivo.FillWeight = 1876.0!
        Me.EmpleadoMotivo.HeaderText = "Atendido Por:"
        Me.EmpleadoMotivo.Name = "Empleado"
        Me.EmpleadoMotivo.ReadOnly = True
        '
        'lblNomCliente
        '
        Me.lblNomCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomCliente.Location = New System.Drawing.Point(1904, 1908)
        Me.lblNomCliente.Name = "lblNomCliente"
        Me.lblNomCliente.Size = New System.Drawing.Size(1912, 1916)
        Me.lblNomCliente.TabIndex = 1920
        Me.lblNomCliente.Text = "Tienda Modelo"
        Me.lblNomCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frDeudas
        '
        Me.frDeudas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.frDeudas.Controls.Add(Me.CmdHistoritoDeudasPagadas)
        Me.frDeudas.Controls.Add(Me.cmdVerTodos)
        Me.frDeudas.Controls.Add(Me.grid_Deudas)
        Me.frDeudas.Controls.Add(Me.ct_buscar_n)
        Me.frDeudas.Controls.Add(Me.Label4)
        Me.frDeudas.Controls.Add(Me.Label24)
        Me.frDeudas.Location = New System.Drawing.Point(1928, 1932)
        Me.frDeudas.Name = "frDeudas"
        Me.frDeudas.Padding = New System.Windows.Forms.Padding(1936)
        Me.frDeudas.Size = New System.Drawing.Size(1940, 1944)
        Me.frDeudas.TabIndex = 1948
        '
        'CmdHistoritoDeudasPagadas
        '
        Me.CmdHistoritoDeudasPagadas.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CmdHistoritoDeudasPagadas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdHistoritoDeudasPagadas.Image = CType(resources.GetObject("CmdHistoritoDeudasPagadas.Image"), System.Drawing.Image)
        Me.CmdHistoritoDeudasPagadas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdHistoritoDeudasPagadas.Location = New System.Drawing.Point(1972, 1976)
        Me.CmdHistoritoDeudasPagadas.Name = "CmdHistoritoDeudasPagadas"
        Me.CmdHistoritoDeudasPagadas.Size = New System.Drawing.Size(1980, 1984)
        Me.CmdHistoritoDeudasPagadas.TabIndex = 1988
        Me.CmdHistoritoDeudasPagadas.Text = "Historial de Deudas"
        Me.CmdHistoritoDeudasPagadas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CmdHistoritoDeudasPagadas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdHistoritoDeudasPagadas.UseVisualStyleBackColor = False
        '
        'cmdVerTodos
        '
        Me.cmdVerTodos.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdVerTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdVerTodos.Image = CType(resources.GetObject("cmdVerTodos.Image"), System.Drawing.Image)
        Me.cmdVerTodos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdVerTodos.Location = New System.Drawing.Point(2024, 2028)
        Me.cmdVerTodos.Name = "cmdVerTodos"
        Me.cmdVerTodos.Size = New System.Drawing.Size(2032, 2036)
        Me.cmdVerTodos.TabIndex = 2040
        Me.cmdVerTodos.Text = "Mostrar Todos"
        Me.cmdVerTodos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdVerTodos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdVerTodos.UseVisualStyleBackColor = False
        '
        'grid_Deudas
        '
        Me.grid_Deudas.AllowUserToAddRows = False
        Me.grid_Deudas.AllowUserToDeleteRows = False
        Me.grid_Deudas.AllowUserToOrderColumns = False
        Me.grid_Deudas.AllowUserToResizeColumns = False
        Me.grid_Deudas.AllowUserToResizeRows = False
        Me.grid_Deudas.BackgroundColor = System.Drawing.Color.White
        Me.grid_Deudas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grid_Deudas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Deudas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.nomCliente, Me.fecha, Me.importe, Me.Pagado, Me.codCliente, Me.numPago, Me.Enviar})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_Deudas.DefaultCellStyle = DataGridViewCellStyle11
        Me.grid_Deudas.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Deudas.Location = New System.Drawing.Point(2144, 2148)
        Me.grid_Deudas.Name = "grid_Deudas"
        Me.grid_Deudas.ReadOnly = True
        Me.grid_Deudas.RowHeadersVisible = False
        Me.grid_Deudas.Size = New System.Drawing.Size(2160, 2164)
        Me.grid_Deudas.TabIndex = 2168
        '
        'Numero
        '
        Me.Numero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Numero.DataPropertyName = "numero_cliente"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Numero.DefaultCellStyle = DataGridViewCellStyle12
        Me.Numero.HeaderText = "Número"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        '
        'nomCliente
        '
        Me.nomCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomCliente.DataPropertyName = "Cliente"
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.NullValue = Nothing
        Me.nomCliente.DefaultCellStyle = DataGridViewCellStyle13
        Me.nomCliente.FillWeight = 2204.0!
        Me.nomCliente.HeaderText = "Nombre"
        Me.nomCliente.Name = "Cliente"
        Me.nomCliente.ReadOnly = True
        '
        'fecha
        '
        Me.fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fecha.DataPropertyName = "fecha_pago"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Format = "dd/MM/yy HH:mm:ss"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.fecha.DefaultCellStyle = DataGridViewCellStyle14
        Me.fecha.HeaderText = "Fecha y Hora"
        Me.fecha.Name = "fecha_pago"
        Me.fecha.ReadOnly = True
        '
        'importe
        '
        Me.importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.importe.DataPropertyName = "importe_total"
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.importe.DefaultCellStyle = DataGridViewCellStyle15
        Me.importe.HeaderText = "importe_total"
        Me.importe.Name = "importe_pagado"
        Me.importe.ReadOnly = True
        '
        'Pagado
        '
        Me.Pagado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Pagado.DataPropertyName = "pagado"
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.Pagado.DefaultCellStyle = DataGridViewCellStyle16
        Me.Pagado.HeaderText = "Pagado"
        Me.Pagado.Name = "Pagado"
        Me.Pagado.ReadOnly = True
        '
        'codCliente
        '
        Me.codCliente.DataPropertyName = "codigo_cliente"
        Me.codCliente.HeaderText = "codigo_cliente"
        Me.codCliente.Name = "codigo_cliente"
        Me.codCliente.ReadOnly = True
        Me.codCliente.Visible = False
        '
        'numPago
        '
        Me.numPago.DataPropertyName = "numero_pago"
        Me.numPago.HeaderText = "numero_pago"
        Me.numPago.Name = "numero_pago"
        Me.numPago.ReadOnly = True
        Me.numPago.Visible = False
        '
        'Enviar
        '
        Me.Enviar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Enviar.HeaderText = "Enviar"
        Me.Enviar.Image = CType(resources.GetObject("Enviar.Image"), System.Drawing.Image)
        Me.Enviar.Name = "Enviar"
        Me.Enviar.ReadOnly = True
        Me.Enviar.Width = 2280
        '
        'ct_buscar_n
        '
        Me.ct_buscar_n.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ct_buscar_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ct_buscar_n.Location = New System.Drawing.Point(2292, 2296)
        Me.ct_buscar_n.MaxLength = 2300
        Me.ct_buscar_n.Name = "ct_buscar_n"
        Me.ct_buscar_n.Size = New System.Drawing.Size(2304, 2308)
        Me.ct_buscar_n.TabIndex = 2312
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(2328, 2332)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(2336, 2340)
        Me.Label4.TabIndex = 2344
        Me.Label4.Text = "Buscar Cliente:"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(2368, 2372)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(2376, 2380)
        Me.Label24.TabIndex = 2384
        Me.Label24.Text = "Deudas del Cliente:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(2392, 2396)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(2400, 2404)
        Me.fr_SeparacionH1.TabIndex = 2408
        '
        'cmdEliminarDeuda
        '
        Me.cmdEliminarDeuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdEliminarDeuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminarDeuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminarDeuda.Image = CType(resources.GetObject("cmdEliminarDeuda.Image"), System.Drawing.Image)
        Me.cmdEliminarDeuda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEliminarDeuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdEliminarDeuda.Location = New System.Drawing.Point(2452, 2456)
        Me.cmdEliminarDeuda.Name = "cmdEliminarDeuda"
        Me.cmdEliminarDeuda.Size = New System.Drawing.Size(2460, 2464)
        Me.cmdEliminarDeuda.TabIndex = 2468
        Me.cmdEliminarDeuda.Text = "Eliminar"
        Me.cmdEliminarDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEliminarDeuda.UseVisualStyleBackColor = False
        Me.cmdEliminarDeuda.Visible = False
        '
        'cmdModificarDeuda
        '
        Me.cmdModificarDeuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdModificarDeuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificarDeuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificarDeuda.Image = CType(resources.GetObject("cmdModificarDeuda.Image"), System.Drawing.Image)
        Me.cmdModificarDeuda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarDeuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdModificarDeuda.Location = New System.Drawing.Point(2524, 2528)
        Me.cmdModificarDeuda.Name = "cmdModificarDeuda"
        Me.cmdModificarDeuda.Size = New System.Drawing.Size(2532, 2536)
        Me.cmdModificarDeuda.TabIndex = 2540
        Me.cmdModificarDeuda.Text = "Importe del Pago que se va a cambiar:"
        Me.cmdModificarDeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdModificarDeuda.UseVisualStyleBackColor = False
        Me.cmdModificarDeuda.Visible = False
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_Ayuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Ayuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Ayuda.Image = CType(resources.GetObject("cmd_Ayuda.Image"), System.Drawing.Image)
        Me.cmd_Ayuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Ayuda.Location = New System.Drawing.Point(2592, 2596)
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.Size = New System.Drawing.Size(2600, 2604)
        Me.cmd_Ayuda.TabIndex = 2608
        Me.cmd_Ayuda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        Me.cmd_Ayuda.Visible = False
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(2624, 2628)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(2632, 2636)
        Me.BotonAyuda1.TabIndex = 2640
        Me.BotonAyuda1.WebAyuda = "BUSCARcodigoProducto"
        '
        'cmdAsistenteIA
        '
        Me.cmdAsistenteIA.BackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdAsistenteIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAsistenteIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAsistenteIA.Image = CType(resources.GetObject("cmdAsistenteIA.Image"), System.Drawing.Image)
        Me.cmdAsistenteIA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAsistenteIA.Location = New System.Drawing.Point(2680, 2684)
        Me.cmdAsistenteIA.Name = "cmdAsistenteIA"
        Me.cmdAsistenteIA.Size = New System.Drawing.Size(2688, 2692)
        Me.cmdAsistenteIA.TabIndex = 2696
        Me.cmdAsistenteIA.Text = "Asistente IA"
        Me.cmdAsistenteIA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAsistenteIA.UseVisualStyleBackColor = False
        Me.cmdAsistenteIA.Visible = False
        '
        'LblInfo_Zoom2
        '
        Me.LblInfo_Zoom2.AutoSize = True
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom2.Location = New System.Drawing.Point(2720, 2724)
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.LblInfo_Zoom2.Size = New System.Drawing.Size(2728, 2732)
        Me.LblInfo_Zoom2.TabIndex = 2736
        Me.LblInfo_Zoom2.Text = "Label1"
        Me.LblInfo_Zoom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom2.Visible = False
        '
        'lblInfo_bandera
        '
        Me.lblInfo_bandera.AutoSize = True
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfo_bandera.Location = New System.Drawing.Point(2756, 2760)
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.lblInfo_bandera.Size = New System.Drawing.Size(2764, 2768)
        Me.lblInfo_bandera.TabIndex = 2772
        Me.lblInfo_bandera.Text = "Zoom"
        Me.lblInfo_bandera.Visible = False
        '
        'LblInfo_Zoom1
        '
        Me.LblInfo_Zoom1.AutoSize = True
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom1.Location = New System.Drawing.Point(2788, 2792)
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.LblInfo_Zoom1.Size = New System.Drawing.Size(2796, 2800)
        Me.LblInfo_Zoom1.TabIndex = 2804
        Me.LblInfo_Zoom1.Text = "Label1"
        Me.LblInfo_Zoom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom1.Visible = False
        '
        'LblInfo_Zoom4
        '
        Me.LblInfo_Zoom4.AutoSize = True
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom4.Location = New System.Drawing.Point(2824, 2828)
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.LblInfo_Zoom4.Size = New System.Drawing.Size(2832, 2836)
        Me.LblInfo_Zoom4.TabIndex = 2840
        Me.LblInfo_Zoom4.Text = "Label1"
        Me.LblInfo_Zoom4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom4.Visible = False
        '
        'LblInfo_Zoom3
        '
        Me.LblInfo_Zoom3.AutoSize = True
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfo_Zoom3.Location = New System.Drawing.Point(2860, 2864)
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.LblInfo_Zoom3.Size = New System.Drawing.Size(2868, 2872)
        Me.LblInfo_Zoom3.TabIndex = 2876
        Me.LblInfo_Zoom3.Text = "Label1"
        Me.LblInfo_Zoom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblInfo_Zoom3.Visible = False
        '
        'frmClientesConDeuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(2888.0!, 2888.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2900, 2904)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(2908, 2912)
        Me.Name = "frmClientesConDeuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label1"
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChildFrame.ResumeLayout(False)
        Me.ChildFrame.PerformLayout()
        Me.frModificarImporte.ResumeLayout(False)
        Me.frNuevoImporte.ResumeLayout(False)
        Me.frNuevoImporte.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.frPagos.ResumeLayout(False)
        Me.frPagos.PerformLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frMotivos.ResumeLayout(False)
        CType(Me.grid_Motivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frDeudas.ResumeLayout(False)
        Me.frDeudas.PerformLayout()
        CType(Me.grid_Deudas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
