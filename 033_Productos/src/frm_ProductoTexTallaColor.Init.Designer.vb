' InitializeComponent written for the controls this form declares (its designer file held none).
Partial Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.tmrPasos = New System.Windows.Forms.Timer(Me._components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCodBarrasTC = New System.Windows.Forms.TextBox()
        Me.lblColorInfo = New System.Windows.Forms.Label()
        Me.lblTallaInfo = New System.Windows.Forms.Label()
        Me.lblNomProd = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPrecioTC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCosteTC = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtImpTC = New System.Windows.Forms.TextBox()
        Me.btMuestraPrecios = New System.Windows.Forms.Button()
        Me.btMuestraStock = New System.Windows.Forms.Button()
        Me.gridPrecios = New System.Windows.Forms.DataGridView()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.frTallas = New System.Windows.Forms.Panel()
        Me.lblNomProdTallaInfo = New System.Windows.Forms.Label()
        Me.btCerrarTallas = New System.Windows.Forms.Button()
        Me.panelTallas = New PanelTactil.PanelTactil()
        Me.panelTallasAsignadas = New PanelTactil.PanelTactil()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.frColores = New System.Windows.Forms.Panel()
        Me.lblNomProdColorInfo = New System.Windows.Forms.Label()
        Me.btCerrarColor = New System.Windows.Forms.Button()
        Me.panelColores = New PanelTactil.PanelTactil()
        Me.panelColoresAsignados = New PanelTactil.PanelTactil()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btPrecios = New System.Windows.Forms.Button()
        Me.btTallas = New System.Windows.Forms.Button()
        Me.btcolores = New System.Windows.Forms.Button()
        Me.cbMarca = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodProveedor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chMostrarEnCaja = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picImagen = New System.Windows.Forms.PictureBox()
        Me.lblEjemploColor = New System.Windows.Forms.Label()
        Me.picColor = New System.Windows.Forms.PictureBox()
        Me.txtCodigoBarras = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.panelSeccionesF = New PanelTactil.PanelTactil()
        Me.panelProveedoresF = New PanelTactil.PanelTactil()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_Productos = New System.Windows.Forms.DataGridView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.lblNomSeccion = New System.Windows.Forms.Label()
        Me.lblNomProveedor = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btDatosProducto = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.panelSecciones = New PanelTactil.PanelTactil()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.panelProveedores = New PanelTactil.PanelTactil()
        Me.lblInfoEliminacion = New System.Windows.Forms.Label()
        Me.lblInfoModificacion = New System.Windows.Forms.Label()
        Me.lblInfoNuevo = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblMargen = New System.Windows.Forms.Label()
        Me.txtmargen = New System.Windows.Forms.TextBox()
        Me.cbTemporada = New System.Windows.Forms.ComboBox()
        Me.lblTemporada = New System.Windows.Forms.Label()
        Me.cmdQuitarImagen = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtBuscaNomSeccion = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtBuscaNombreProv = New System.Windows.Forms.TextBox()
        Me.cmdImprimirEtiqueta = New System.Windows.Forms.Button()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_NuevoCodigo = New System.Windows.Forms.Panel()
        Me.fr_NuevoCodigo_2 = New System.Windows.Forms.Panel()
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.cmdCancelarCod = New System.Windows.Forms.Button()
        Me.grid_Codigos = New System.Windows.Forms.DataGridView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNuevoCodigo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.fm_boton = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblMensajeEliminar = New System.Windows.Forms.Label()
        Me.cmdNuevoCodigo = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdRecuperar = New System.Windows.Forms.Button()
        Me.cmdUltimo = New System.Windows.Forms.Button()
        Me.cmdSiguiente = New System.Windows.Forms.Button()
        Me.cmdAnterior = New System.Windows.Forms.Button()
        Me.cmdPrimero = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.PanelChild = New System.Windows.Forms.Panel()
        Me.frPrecios = New System.Windows.Forms.Panel()
        Me.btCerrarPrecios = New System.Windows.Forms.Button()
        Me.frProductoTC = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdCancelarPrecio = New System.Windows.Forms.Button()
        Me.cmdAceptarPrecio = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtStockTC = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechacodbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(402, 1298)
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Label14"
        Me.Controls.Add(Me.Label14)
        '
        'txtCodBarrasTC
        '
        Me.txtCodBarrasTC.Location = New System.Drawing.Point(242, 1298)
        Me.txtCodBarrasTC.Size = New System.Drawing.Size(150, 20)
        Me.txtCodBarrasTC.Name = "txtCodBarrasTC"
        Me.Controls.Add(Me.txtCodBarrasTC)
        '
        'lblColorInfo
        '
        Me.lblColorInfo.Location = New System.Drawing.Point(128, 1298)
        Me.lblColorInfo.Size = New System.Drawing.Size(110, 20)
        Me.lblColorInfo.Name = "lblColorInfo"
        Me.lblColorInfo.Text = "Cod Barras TC"
        Me.Controls.Add(Me.lblColorInfo)
        '
        'lblTallaInfo
        '
        Me.lblTallaInfo.Location = New System.Drawing.Point(8, 1298)
        Me.lblTallaInfo.Size = New System.Drawing.Size(110, 20)
        Me.lblTallaInfo.Name = "lblTallaInfo"
        Me.lblTallaInfo.Text = "Talla Info"
        Me.Controls.Add(Me.lblTallaInfo)
        '
        'lblNomProd
        '
        Me.lblNomProd.Location = New System.Drawing.Point(956, 1272)
        Me.lblNomProd.Size = New System.Drawing.Size(110, 20)
        Me.lblNomProd.Name = "lblNomProd"
        Me.lblNomProd.Text = "Nom Prod"
        Me.Controls.Add(Me.lblNomProd)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(836, 1272)
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Label11"
        Me.Controls.Add(Me.Label11)
        '
        'txtPrecioTC
        '
        Me.txtPrecioTC.Location = New System.Drawing.Point(676, 1272)
        Me.txtPrecioTC.Size = New System.Drawing.Size(150, 20)
        Me.txtPrecioTC.Name = "txtPrecioTC"
        Me.Controls.Add(Me.txtPrecioTC)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(562, 1272)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Precio TC"
        Me.Controls.Add(Me.Label4)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(442, 1272)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Label7"
        Me.Controls.Add(Me.Label7)
        '
        'txtCosteTC
        '
        Me.txtCosteTC.Location = New System.Drawing.Point(282, 1272)
        Me.txtCosteTC.Size = New System.Drawing.Size(150, 20)
        Me.txtCosteTC.Name = "txtCosteTC"
        Me.Controls.Add(Me.txtCosteTC)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 1272)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Coste TC"
        Me.Controls.Add(Me.Label8)
        '
        'txtImpTC
        '
        Me.txtImpTC.Location = New System.Drawing.Point(8, 1272)
        Me.txtImpTC.Size = New System.Drawing.Size(150, 20)
        Me.txtImpTC.Name = "txtImpTC"
        Me.Controls.Add(Me.txtImpTC)
        '
        'btMuestraPrecios
        '
        Me.btMuestraPrecios.Location = New System.Drawing.Point(1028, 1026)
        Me.btMuestraPrecios.Size = New System.Drawing.Size(95, 30)
        Me.btMuestraPrecios.Name = "btMuestraPrecios"
        Me.btMuestraPrecios.Text = "Muestra Precios"
        Me.Controls.Add(Me.btMuestraPrecios)
        '
        'btMuestraStock
        '
        Me.btMuestraStock.Location = New System.Drawing.Point(923, 1026)
        Me.btMuestraStock.Size = New System.Drawing.Size(95, 30)
        Me.btMuestraStock.Name = "btMuestraStock"
        Me.btMuestraStock.Text = "Muestra Stock"
        Me.Controls.Add(Me.btMuestraStock)
        '
        'gridPrecios
        '
        Me.gridPrecios.Location = New System.Drawing.Point(353, 1026)
        Me.gridPrecios.Size = New System.Drawing.Size(560, 240)
        Me.gridPrecios.Name = "gridPrecios"
        Me.gridPrecios.AllowUserToAddRows = False
        Me.gridPrecios.ReadOnly = True
        Me.gridPrecios.RowHeadersVisible = False
        Me.gridPrecios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPrecios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.Controls.Add(Me.gridPrecios)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(233, 1026)
        Me.Label29.Size = New System.Drawing.Size(110, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Label29"
        Me.Controls.Add(Me.Label29)
        '
        'frTallas
        '
        Me.frTallas.Location = New System.Drawing.Point(8, 1762)
        Me.frTallas.Size = New System.Drawing.Size(330, 16)
        Me.frTallas.Name = "frTallas"
        Me.Controls.Add(Me.frTallas)
        '
        'lblNomProdTallaInfo
        '
        Me.lblNomProdTallaInfo.Location = New System.Drawing.Point(113, 1026)
        Me.lblNomProdTallaInfo.Size = New System.Drawing.Size(110, 20)
        Me.lblNomProdTallaInfo.Name = "lblNomProdTallaInfo"
        Me.lblNomProdTallaInfo.Text = "Nom Prod Talla Info"
        Me.Controls.Add(Me.lblNomProdTallaInfo)
        '
        'btCerrarTallas
        '
        Me.btCerrarTallas.Location = New System.Drawing.Point(8, 1026)
        Me.btCerrarTallas.Size = New System.Drawing.Size(95, 30)
        Me.btCerrarTallas.Name = "btCerrarTallas"
        Me.btCerrarTallas.Text = "Cerrar Tallas"
        Me.Controls.Add(Me.btCerrarTallas)
        '
        'panelTallas
        '
        Me.panelTallas.Location = New System.Drawing.Point(578, 900)
        Me.panelTallas.Size = New System.Drawing.Size(560, 120)
        Me.panelTallas.Name = "panelTallas"
        Me.Controls.Add(Me.panelTallas)
        '
        'panelTallasAsignadas
        '
        Me.panelTallasAsignadas.Location = New System.Drawing.Point(8, 900)
        Me.panelTallasAsignadas.Size = New System.Drawing.Size(560, 120)
        Me.panelTallasAsignadas.Name = "panelTallasAsignadas"
        Me.Controls.Add(Me.panelTallasAsignadas)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(923, 774)
        Me.Label22.Size = New System.Drawing.Size(110, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Label22"
        Me.Controls.Add(Me.Label22)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(803, 774)
        Me.Label27.Size = New System.Drawing.Size(110, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Label27"
        Me.Controls.Add(Me.Label27)
        '
        'frColores
        '
        Me.frColores.Location = New System.Drawing.Point(702, 1676)
        Me.frColores.Size = New System.Drawing.Size(330, 16)
        Me.frColores.Name = "frColores"
        Me.Controls.Add(Me.frColores)
        '
        'lblNomProdColorInfo
        '
        Me.lblNomProdColorInfo.Location = New System.Drawing.Point(683, 774)
        Me.lblNomProdColorInfo.Size = New System.Drawing.Size(110, 20)
        Me.lblNomProdColorInfo.Name = "lblNomProdColorInfo"
        Me.lblNomProdColorInfo.Text = "Nom Prod Color Info"
        Me.Controls.Add(Me.lblNomProdColorInfo)
        '
        'btCerrarColor
        '
        Me.btCerrarColor.Location = New System.Drawing.Point(578, 774)
        Me.btCerrarColor.Size = New System.Drawing.Size(95, 30)
        Me.btCerrarColor.Name = "btCerrarColor"
        Me.btCerrarColor.Text = "Cerrar Color"
        Me.Controls.Add(Me.btCerrarColor)
        '
        'panelColores
        '
        Me.panelColores.Location = New System.Drawing.Point(8, 774)
        Me.panelColores.Size = New System.Drawing.Size(560, 120)
        Me.panelColores.Name = "panelColores"
        Me.Controls.Add(Me.panelColores)
        '
        'panelColoresAsignados
        '
        Me.panelColoresAsignados.Location = New System.Drawing.Point(458, 648)
        Me.panelColoresAsignados.Size = New System.Drawing.Size(560, 120)
        Me.panelColoresAsignados.Name = "panelColoresAsignados"
        Me.Controls.Add(Me.panelColoresAsignados)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(338, 648)
        Me.Label28.Size = New System.Drawing.Size(110, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Label28"
        Me.Controls.Add(Me.Label28)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(218, 648)
        Me.Label30.Size = New System.Drawing.Size(110, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Label30"
        Me.Controls.Add(Me.Label30)
        '
        'btPrecios
        '
        Me.btPrecios.Location = New System.Drawing.Point(113, 648)
        Me.btPrecios.Size = New System.Drawing.Size(95, 30)
        Me.btPrecios.Name = "btPrecios"
        Me.btPrecios.Text = "Precios"
        Me.Controls.Add(Me.btPrecios)
        '
        'btTallas
        '
        Me.btTallas.Location = New System.Drawing.Point(8, 648)
        Me.btTallas.Size = New System.Drawing.Size(95, 30)
        Me.btTallas.Name = "btTallas"
        Me.btTallas.Text = "Tallas"
        Me.Controls.Add(Me.btTallas)
        '
        'btcolores
        '
        Me.btcolores.Location = New System.Drawing.Point(1020, 578)
        Me.btcolores.Size = New System.Drawing.Size(95, 30)
        Me.btcolores.Name = "btcolores"
        Me.btcolores.Text = "Colores"
        Me.Controls.Add(Me.btcolores)
        '
        'cbMarca
        '
        Me.cbMarca.Location = New System.Drawing.Point(860, 578)
        Me.cbMarca.Size = New System.Drawing.Size(150, 21)
        Me.cbMarca.Name = "cbMarca"
        Me.Controls.Add(Me.cbMarca)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(746, 578)
        Me.Label18.Size = New System.Drawing.Size(110, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Marca"
        Me.Controls.Add(Me.Label18)
        '
        'txtCodProveedor
        '
        Me.txtCodProveedor.Location = New System.Drawing.Point(586, 578)
        Me.txtCodProveedor.Size = New System.Drawing.Size(150, 20)
        Me.txtCodProveedor.Name = "txtCodProveedor"
        Me.Controls.Add(Me.txtCodProveedor)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(472, 578)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Cod Proveedor"
        Me.Controls.Add(Me.Label9)
        '
        'chMostrarEnCaja
        '
        Me.chMostrarEnCaja.Location = New System.Drawing.Point(322, 578)
        Me.chMostrarEnCaja.Size = New System.Drawing.Size(140, 20)
        Me.chMostrarEnCaja.Name = "chMostrarEnCaja"
        Me.chMostrarEnCaja.Text = "Mostrar En Caja"
        Me.Controls.Add(Me.chMostrarEnCaja)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(362, 1676)
        Me.Panel3.Size = New System.Drawing.Size(330, 80)
        Me.Panel3.Name = "Panel3"
        Me.Controls.Add(Me.Panel3)
        '
        'picImagen
        '
        Me.picImagen.Location = New System.Drawing.Point(8, 8)
        Me.picImagen.Size = New System.Drawing.Size(64, 64)
        Me.picImagen.Name = "picImagen"
        Me.picImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel3.Controls.Add(Me.picImagen)
        '
        'lblEjemploColor
        '
        Me.lblEjemploColor.Location = New System.Drawing.Point(82, 8)
        Me.lblEjemploColor.Size = New System.Drawing.Size(110, 20)
        Me.lblEjemploColor.Name = "lblEjemploColor"
        Me.lblEjemploColor.Text = "Ejemplo Color"
        Me.Panel3.Controls.Add(Me.lblEjemploColor)
        '
        'picColor
        '
        Me.picColor.Location = New System.Drawing.Point(248, 578)
        Me.picColor.Size = New System.Drawing.Size(64, 64)
        Me.picColor.Name = "picColor"
        Me.picColor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.picColor)
        '
        'txtCodigoBarras
        '
        Me.txtCodigoBarras.Location = New System.Drawing.Point(8, 8)
        Me.txtCodigoBarras.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoBarras.Name = "txtCodigoBarras"
        Me.txtCodigoBarras.Visible = False
        Me.Controls.Add(Me.txtCodigoBarras)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Codigo Barras"
        Me.Label5.Visible = False
        Me.Controls.Add(Me.Label5)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(128, 578)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Label10"
        Me.Controls.Add(Me.Label10)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 578)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Label6"
        Me.Controls.Add(Me.Label6)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Size = New System.Drawing.Size(580, 534)
        Me.Panel1.Name = "Panel1"
        Me.Controls.Add(Me.Panel1)
        '
        'lblFiltro
        '
        Me.lblFiltro.Location = New System.Drawing.Point(8, 506)
        Me.lblFiltro.Size = New System.Drawing.Size(110, 20)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Text = ""
        Me.Panel1.Controls.Add(Me.lblFiltro)
        '
        'panelSeccionesF
        '
        Me.panelSeccionesF.Location = New System.Drawing.Point(600, 452)
        Me.panelSeccionesF.Size = New System.Drawing.Size(560, 120)
        Me.panelSeccionesF.Name = "panelSeccionesF"
        Me.Controls.Add(Me.panelSeccionesF)
        '
        'panelProveedoresF
        '
        Me.panelProveedoresF.Location = New System.Drawing.Point(600, 326)
        Me.panelProveedoresF.Size = New System.Drawing.Size(560, 120)
        Me.panelProveedoresF.Name = "panelProveedoresF"
        Me.Controls.Add(Me.panelProveedoresF)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(994, 300)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        Me.Controls.Add(Me.Label1)
        '
        'grid_Productos
        '
        Me.grid_Productos.Location = New System.Drawing.Point(8, 8)
        Me.grid_Productos.Size = New System.Drawing.Size(560, 240)
        Me.grid_Productos.Name = "grid_Productos"
        Me.grid_Productos.AllowUserToAddRows = False
        Me.grid_Productos.ReadOnly = True
        Me.grid_Productos.RowHeadersVisible = False
        Me.grid_Productos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Productos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCliente, Me.Nombre, Me.Precio})
        Me.Panel1.Controls.Add(Me.grid_Productos)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(128, 506)
        Me.Label24.Size = New System.Drawing.Size(110, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Label24"
        Me.Panel1.Controls.Add(Me.Label24)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(874, 300)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Label3"
        Me.Controls.Add(Me.Label3)
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(714, 300)
        Me.txtnombre.Size = New System.Drawing.Size(150, 20)
        Me.txtnombre.Name = "txtnombre"
        Me.Controls.Add(Me.txtnombre)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(600, 300)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nombre"
        Me.Controls.Add(Me.Label2)
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(834, 274)
        Me.txtcodigo.Size = New System.Drawing.Size(150, 20)
        Me.txtcodigo.Name = "txtcodigo"
        Me.Controls.Add(Me.txtcodigo)
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(348, 1676)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(4, 4)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.Controls.Add(Me.fr_SeparacionH1)
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(720, 274)
        Me.lblCodigo.Size = New System.Drawing.Size(110, 20)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Text = "Codigo"
        Me.Controls.Add(Me.lblCodigo)
        '
        'LblInfo_Zoom2
        '
        Me.LblInfo_Zoom2.Location = New System.Drawing.Point(8, 8)
        Me.LblInfo_Zoom2.Size = New System.Drawing.Size(110, 20)
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        Me.LblInfo_Zoom2.Text = "Cambiar color"
        Me.LblInfo_Zoom2.Visible = False
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom2)
        '
        'lblInfo_bandera
        '
        Me.lblInfo_bandera.Location = New System.Drawing.Point(8, 8)
        Me.lblInfo_bandera.Size = New System.Drawing.Size(110, 20)
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        Me.lblInfo_bandera.Text = "Configuración regional"
        Me.lblInfo_bandera.Visible = False
        Me.fr_cabecera.Controls.Add(Me.lblInfo_bandera)
        '
        'LblInfo_Zoom1
        '
        Me.LblInfo_Zoom1.Location = New System.Drawing.Point(8, 8)
        Me.LblInfo_Zoom1.Size = New System.Drawing.Size(110, 20)
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        Me.LblInfo_Zoom1.Text = "Reducir resolución"
        Me.LblInfo_Zoom1.Visible = False
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        '
        'LblInfo_Zoom4
        '
        Me.LblInfo_Zoom4.Location = New System.Drawing.Point(8, 8)
        Me.LblInfo_Zoom4.Size = New System.Drawing.Size(110, 20)
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        Me.LblInfo_Zoom4.Text = "Lbl Info Zoom4"
        Me.LblInfo_Zoom4.Visible = False
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        '
        'LblInfo_Zoom3
        '
        Me.LblInfo_Zoom3.Location = New System.Drawing.Point(8, 8)
        Me.LblInfo_Zoom3.Size = New System.Drawing.Size(110, 20)
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        Me.LblInfo_Zoom3.Text = "Lbl Info Zoom3"
        Me.LblInfo_Zoom3.Visible = False
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        '
        'lblNomSeccion
        '
        Me.lblNomSeccion.Location = New System.Drawing.Point(600, 274)
        Me.lblNomSeccion.Size = New System.Drawing.Size(110, 20)
        Me.lblNomSeccion.Name = "lblNomSeccion"
        Me.lblNomSeccion.Text = "Nom Seccion"
        Me.Controls.Add(Me.lblNomSeccion)
        '
        'lblNomProveedor
        '
        Me.lblNomProveedor.Location = New System.Drawing.Point(960, 248)
        Me.lblNomProveedor.Size = New System.Drawing.Size(110, 20)
        Me.lblNomProveedor.Name = "lblNomProveedor"
        Me.lblNomProveedor.Text = "Nom Proveedor"
        Me.Controls.Add(Me.lblNomProveedor)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(840, 248)
        Me.Label31.Size = New System.Drawing.Size(110, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Label31"
        Me.Controls.Add(Me.Label31)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(720, 248)
        Me.Label21.Size = New System.Drawing.Size(110, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Label21"
        Me.Controls.Add(Me.Label21)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(600, 248)
        Me.Label20.Size = New System.Drawing.Size(110, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Label20"
        Me.Controls.Add(Me.Label20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(945, 212)
        Me.Label19.Size = New System.Drawing.Size(110, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Label19"
        Me.Controls.Add(Me.Label19)
        '
        'btDatosProducto
        '
        Me.btDatosProducto.Location = New System.Drawing.Point(840, 212)
        Me.btDatosProducto.Size = New System.Drawing.Size(95, 30)
        Me.btDatosProducto.Name = "btDatosProducto"
        Me.btDatosProducto.Text = "Datos Producto"
        Me.Controls.Add(Me.btDatosProducto)
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(8, 1676)
        Me.Panel2.Size = New System.Drawing.Size(330, 16)
        Me.Panel2.Name = "Panel2"
        Me.Controls.Add(Me.Panel2)
        '
        'panelSecciones
        '
        Me.panelSecciones.Location = New System.Drawing.Point(8, 380)
        Me.panelSecciones.Size = New System.Drawing.Size(560, 120)
        Me.panelSecciones.Name = "panelSecciones"
        Me.Panel1.Controls.Add(Me.panelSecciones)
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(688, 1654)
        Me.Panel4.Size = New System.Drawing.Size(330, 16)
        Me.Panel4.Name = "Panel4"
        Me.Controls.Add(Me.Panel4)
        '
        'panelProveedores
        '
        Me.panelProveedores.Location = New System.Drawing.Point(8, 254)
        Me.panelProveedores.Size = New System.Drawing.Size(560, 120)
        Me.panelProveedores.Name = "panelProveedores"
        Me.Panel1.Controls.Add(Me.panelProveedores)
        '
        'lblInfoEliminacion
        '
        Me.lblInfoEliminacion.Location = New System.Drawing.Point(720, 212)
        Me.lblInfoEliminacion.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoEliminacion.Name = "lblInfoEliminacion"
        Me.lblInfoEliminacion.Text = "Info Eliminacion"
        Me.Controls.Add(Me.lblInfoEliminacion)
        '
        'lblInfoModificacion
        '
        Me.lblInfoModificacion.Location = New System.Drawing.Point(600, 212)
        Me.lblInfoModificacion.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoModificacion.Name = "lblInfoModificacion"
        Me.lblInfoModificacion.Text = "Info Modificacion"
        Me.Controls.Add(Me.lblInfoModificacion)
        '
        'lblInfoNuevo
        '
        Me.lblInfoNuevo.Location = New System.Drawing.Point(960, 186)
        Me.lblInfoNuevo.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoNuevo.Name = "lblInfoNuevo"
        Me.lblInfoNuevo.Text = "Info Nuevo"
        Me.Controls.Add(Me.lblInfoNuevo)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(840, 186)
        Me.Label32.Size = New System.Drawing.Size(110, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Label32"
        Me.Controls.Add(Me.Label32)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(720, 186)
        Me.Label33.Size = New System.Drawing.Size(110, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Label33"
        Me.Controls.Add(Me.Label33)
        '
        'lblMargen
        '
        Me.lblMargen.Location = New System.Drawing.Point(600, 186)
        Me.lblMargen.Size = New System.Drawing.Size(110, 20)
        Me.lblMargen.Name = "lblMargen"
        Me.lblMargen.Text = "Margen"
        Me.Controls.Add(Me.lblMargen)
        '
        'txtmargen
        '
        Me.txtmargen.Location = New System.Drawing.Point(979, 150)
        Me.txtmargen.Size = New System.Drawing.Size(150, 20)
        Me.txtmargen.Name = "txtmargen"
        Me.Controls.Add(Me.txtmargen)
        '
        'cbTemporada
        '
        Me.cbTemporada.Location = New System.Drawing.Point(819, 150)
        Me.cbTemporada.Size = New System.Drawing.Size(150, 21)
        Me.cbTemporada.Name = "cbTemporada"
        Me.Controls.Add(Me.cbTemporada)
        '
        'lblTemporada
        '
        Me.lblTemporada.Location = New System.Drawing.Point(705, 150)
        Me.lblTemporada.Size = New System.Drawing.Size(110, 20)
        Me.lblTemporada.Name = "lblTemporada"
        Me.lblTemporada.Text = "Temporada"
        Me.Controls.Add(Me.lblTemporada)
        '
        'cmdQuitarImagen
        '
        Me.cmdQuitarImagen.Location = New System.Drawing.Point(600, 150)
        Me.cmdQuitarImagen.Size = New System.Drawing.Size(95, 30)
        Me.cmdQuitarImagen.Name = "cmdQuitarImagen"
        Me.cmdQuitarImagen.Text = "Quitar Imagen"
        Me.Controls.Add(Me.cmdQuitarImagen)
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(348, 1654)
        Me.Panel5.Size = New System.Drawing.Size(330, 16)
        Me.Panel5.Name = "Panel5"
        Me.Controls.Add(Me.Panel5)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(1108, 80)
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.PictureBox2)
        '
        'txtBuscaNomSeccion
        '
        Me.txtBuscaNomSeccion.Location = New System.Drawing.Point(948, 80)
        Me.txtBuscaNomSeccion.Size = New System.Drawing.Size(150, 20)
        Me.txtBuscaNomSeccion.Name = "txtBuscaNomSeccion"
        Me.Controls.Add(Me.txtBuscaNomSeccion)
        '
        'Panel9
        '
        Me.Panel9.Location = New System.Drawing.Point(8, 1654)
        Me.Panel9.Size = New System.Drawing.Size(330, 16)
        Me.Panel9.Name = "Panel9"
        Me.Controls.Add(Me.Panel9)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(874, 80)
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.PictureBox1)
        '
        'txtBuscaNombreProv
        '
        Me.txtBuscaNombreProv.Location = New System.Drawing.Point(714, 80)
        Me.txtBuscaNombreProv.Size = New System.Drawing.Size(150, 20)
        Me.txtBuscaNombreProv.Name = "txtBuscaNombreProv"
        Me.Controls.Add(Me.txtBuscaNombreProv)
        '
        'cmdImprimirEtiqueta
        '
        Me.cmdImprimirEtiqueta.Location = New System.Drawing.Point(113, 44)
        Me.cmdImprimirEtiqueta.Size = New System.Drawing.Size(95, 30)
        Me.cmdImprimirEtiqueta.Name = "cmdImprimirEtiqueta"
        Me.cmdImprimirEtiqueta.Text = "Etiquetas"
        Me.fr_botones.Controls.Add(Me.cmdImprimirEtiqueta)
        '
        'fr_cabecera
        '
        Me.fr_cabecera.Location = New System.Drawing.Point(8, 1324)
        Me.fr_cabecera.Size = New System.Drawing.Size(1164, 302)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.Controls.Add(Me.fr_cabecera)
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(8, 8)
        Me.lblTitulo.Size = New System.Drawing.Size(110, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Productos / Textil talla y color"
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        '
        'fr_NuevoCodigo
        '
        Me.fr_NuevoCodigo.Location = New System.Drawing.Point(8, 8)
        Me.fr_NuevoCodigo.Size = New System.Drawing.Size(330, 270)
        Me.fr_NuevoCodigo.Name = "fr_NuevoCodigo"
        Me.fr_NuevoCodigo.Visible = False
        Me.fr_cabecera.Controls.Add(Me.fr_NuevoCodigo)
        '
        'fr_NuevoCodigo_2
        '
        Me.fr_NuevoCodigo_2.Location = New System.Drawing.Point(8, 8)
        Me.fr_NuevoCodigo_2.Size = New System.Drawing.Size(314, 254)
        Me.fr_NuevoCodigo_2.Name = "fr_NuevoCodigo_2"
        Me.fr_NuevoCodigo.Controls.Add(Me.fr_NuevoCodigo_2)
        '
        'lblProducto
        '
        Me.lblProducto.Location = New System.Drawing.Point(113, 190)
        Me.lblProducto.Size = New System.Drawing.Size(110, 20)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Text = ""
        Me.fr_NuevoCodigo_2.Controls.Add(Me.lblProducto)
        '
        'cmdCancelarCod
        '
        Me.cmdCancelarCod.Location = New System.Drawing.Point(8, 190)
        Me.cmdCancelarCod.Size = New System.Drawing.Size(95, 30)
        Me.cmdCancelarCod.Name = "cmdCancelarCod"
        Me.cmdCancelarCod.Text = "Cancelar Cod"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.cmdCancelarCod)
        '
        'grid_Codigos
        '
        Me.grid_Codigos.Location = New System.Drawing.Point(8, 34)
        Me.grid_Codigos.Size = New System.Drawing.Size(330, 150)
        Me.grid_Codigos.Name = "grid_Codigos"
        Me.grid_Codigos.AllowUserToAddRows = False
        Me.grid_Codigos.ReadOnly = True
        Me.grid_Codigos.RowHeadersVisible = False
        Me.grid_Codigos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Codigos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codbarras, Me.fechacodbarras})
        Me.fr_NuevoCodigo_2.Controls.Add(Me.grid_Codigos)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(128, 226)
        Me.Label26.Size = New System.Drawing.Size(110, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Label26"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.Label26)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(600, 80)
        Me.Label25.Size = New System.Drawing.Size(110, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Busca Nombre Prov"
        Me.Controls.Add(Me.Label25)
        '
        'txtNuevoCodigo
        '
        Me.txtNuevoCodigo.Location = New System.Drawing.Point(8, 8)
        Me.txtNuevoCodigo.Size = New System.Drawing.Size(150, 20)
        Me.txtNuevoCodigo.Name = "txtNuevoCodigo"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.txtNuevoCodigo)
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 226)
        Me.Label23.Size = New System.Drawing.Size(110, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Label23"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.Label23)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(1050, 44)
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Label16"
        Me.Controls.Add(Me.Label16)
        '
        'Frame4
        '
        Me.Frame4.Location = New System.Drawing.Point(8, 132)
        Me.Frame4.Size = New System.Drawing.Size(330, 162)
        Me.Frame4.Name = "Frame4"
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        '
        'lbIdiomas
        '
        Me.lbIdiomas.Location = New System.Drawing.Point(113, 44)
        Me.lbIdiomas.Size = New System.Drawing.Size(120, 110)
        Me.lbIdiomas.Name = "lbIdiomas"
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.Location = New System.Drawing.Point(8, 44)
        Me.fr_Zoom4.Size = New System.Drawing.Size(95, 30)
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.Text = "-"
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.Location = New System.Drawing.Point(218, 8)
        Me.fr_Zoom3.Size = New System.Drawing.Size(95, 30)
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.Text = "-"
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.Location = New System.Drawing.Point(113, 8)
        Me.fr_Zoom2.Size = New System.Drawing.Size(95, 30)
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.Text = "Color"
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.Location = New System.Drawing.Point(8, 8)
        Me.fr_Zoom1.Size = New System.Drawing.Size(95, 30)
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.Text = "Zoom"
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.Location = New System.Drawing.Point(172, 8)
        Me.ImagenTitulo.Size = New System.Drawing.Size(95, 30)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Text = "Textil"
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        '
        'fr_botones
        '
        Me.fr_botones.Location = New System.Drawing.Point(8, 44)
        Me.fr_botones.Size = New System.Drawing.Size(1148, 82)
        Me.fr_botones.Name = "fr_botones"
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        '
        'fm_boton
        '
        Me.fm_boton.Location = New System.Drawing.Point(8, 8)
        Me.fm_boton.Size = New System.Drawing.Size(330, 46)
        Me.fm_boton.Name = "fm_boton"
        Me.fm_boton.Visible = False
        Me.fr_botones.Controls.Add(Me.fm_boton)
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(113, 8)
        Me.cmdCancelar.Size = New System.Drawing.Size(95, 30)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "Cancelar"
        Me.fm_boton.Controls.Add(Me.cmdCancelar)
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(8, 8)
        Me.cmdAceptar.Size = New System.Drawing.Size(95, 30)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Text = "Aceptar"
        Me.fm_boton.Controls.Add(Me.cmdAceptar)
        '
        'lblMensajeEliminar
        '
        Me.lblMensajeEliminar.Location = New System.Drawing.Point(8, 8)
        Me.lblMensajeEliminar.Size = New System.Drawing.Size(110, 20)
        Me.lblMensajeEliminar.Name = "lblMensajeEliminar"
        Me.lblMensajeEliminar.Text = "¿Desea guardar los cambios?"
        Me.lblMensajeEliminar.Visible = False
        Me.fm_boton.Controls.Add(Me.lblMensajeEliminar)
        '
        'cmdNuevoCodigo
        '
        Me.cmdNuevoCodigo.Location = New System.Drawing.Point(8, 44)
        Me.cmdNuevoCodigo.Size = New System.Drawing.Size(95, 30)
        Me.cmdNuevoCodigo.Name = "cmdNuevoCodigo"
        Me.cmdNuevoCodigo.Text = "Nuevo Codigo"
        Me.fr_botones.Controls.Add(Me.cmdNuevoCodigo)
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(953, 8)
        Me.cmdEliminar.Size = New System.Drawing.Size(95, 30)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Text = "Eliminar"
        Me.fr_botones.Controls.Add(Me.cmdEliminar)
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(848, 8)
        Me.cmdBuscar.Size = New System.Drawing.Size(95, 30)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Text = "Buscar"
        Me.fr_botones.Controls.Add(Me.cmdBuscar)
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(743, 8)
        Me.cmdNuevo.Size = New System.Drawing.Size(95, 30)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Text = "Nuevo"
        Me.fr_botones.Controls.Add(Me.cmdNuevo)
        '
        'cmdRecuperar
        '
        Me.cmdRecuperar.Location = New System.Drawing.Point(638, 8)
        Me.cmdRecuperar.Size = New System.Drawing.Size(95, 30)
        Me.cmdRecuperar.Name = "cmdRecuperar"
        Me.cmdRecuperar.Text = "Recuperar"
        Me.fr_botones.Controls.Add(Me.cmdRecuperar)
        '
        'cmdUltimo
        '
        Me.cmdUltimo.Location = New System.Drawing.Point(533, 8)
        Me.cmdUltimo.Size = New System.Drawing.Size(95, 30)
        Me.cmdUltimo.Name = "cmdUltimo"
        Me.cmdUltimo.Text = ">|"
        Me.fr_botones.Controls.Add(Me.cmdUltimo)
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.Location = New System.Drawing.Point(428, 8)
        Me.cmdSiguiente.Size = New System.Drawing.Size(95, 30)
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.Text = ">"
        Me.fr_botones.Controls.Add(Me.cmdSiguiente)
        '
        'cmdAnterior
        '
        Me.cmdAnterior.Location = New System.Drawing.Point(323, 8)
        Me.cmdAnterior.Size = New System.Drawing.Size(95, 30)
        Me.cmdAnterior.Name = "cmdAnterior"
        Me.cmdAnterior.Text = "<"
        Me.fr_botones.Controls.Add(Me.cmdAnterior)
        '
        'cmdPrimero
        '
        Me.cmdPrimero.Location = New System.Drawing.Point(218, 8)
        Me.cmdPrimero.Size = New System.Drawing.Size(95, 30)
        Me.cmdPrimero.Name = "cmdPrimero"
        Me.cmdPrimero.Text = "|<"
        Me.fr_botones.Controls.Add(Me.cmdPrimero)
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.Location = New System.Drawing.Point(113, 8)
        Me.cmd_Ayuda.Size = New System.Drawing.Size(95, 30)
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.Text = "?"
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        '
        'cmd_Salir
        '
        Me.cmd_Salir.Location = New System.Drawing.Point(8, 8)
        Me.cmd_Salir.Size = New System.Drawing.Size(95, 30)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Text = "Salir"
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        '
        'Bandera
        '
        Me.Bandera.Location = New System.Drawing.Point(122, 8)
        Me.Bandera.Size = New System.Drawing.Size(40, 28)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        '
        'PanelChild
        '
        Me.PanelChild.Location = New System.Drawing.Point(688, 1632)
        Me.PanelChild.Size = New System.Drawing.Size(330, 16)
        Me.PanelChild.Name = "PanelChild"
        Me.Controls.Add(Me.PanelChild)
        '
        'frPrecios
        '
        Me.frPrecios.Location = New System.Drawing.Point(348, 1632)
        Me.frPrecios.Size = New System.Drawing.Size(330, 16)
        Me.frPrecios.Name = "frPrecios"
        Me.Controls.Add(Me.frPrecios)
        '
        'btCerrarPrecios
        '
        Me.btCerrarPrecios.Location = New System.Drawing.Point(945, 44)
        Me.btCerrarPrecios.Size = New System.Drawing.Size(95, 30)
        Me.btCerrarPrecios.Name = "btCerrarPrecios"
        Me.btCerrarPrecios.Text = "Cerrar Precios"
        Me.Controls.Add(Me.btCerrarPrecios)
        '
        'frProductoTC
        '
        Me.frProductoTC.Location = New System.Drawing.Point(8, 1632)
        Me.frProductoTC.Size = New System.Drawing.Size(330, 16)
        Me.frProductoTC.Name = "frProductoTC"
        Me.Controls.Add(Me.frProductoTC)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(825, 44)
        Me.Label12.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Label12"
        Me.Controls.Add(Me.Label12)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(705, 44)
        Me.Label13.Size = New System.Drawing.Size(110, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Label13"
        Me.Controls.Add(Me.Label13)
        '
        'cmdCancelarPrecio
        '
        Me.cmdCancelarPrecio.Location = New System.Drawing.Point(600, 44)
        Me.cmdCancelarPrecio.Size = New System.Drawing.Size(95, 30)
        Me.cmdCancelarPrecio.Name = "cmdCancelarPrecio"
        Me.cmdCancelarPrecio.Text = "Cancelar Precio"
        Me.Controls.Add(Me.cmdCancelarPrecio)
        '
        'cmdAceptarPrecio
        '
        Me.cmdAceptarPrecio.Location = New System.Drawing.Point(994, 8)
        Me.cmdAceptarPrecio.Size = New System.Drawing.Size(95, 30)
        Me.cmdAceptarPrecio.Name = "cmdAceptarPrecio"
        Me.cmdAceptarPrecio.Text = "Aceptar Precio"
        Me.Controls.Add(Me.cmdAceptarPrecio)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(874, 8)
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Label17"
        Me.Controls.Add(Me.Label17)
        '
        'txtStockTC
        '
        Me.txtStockTC.Location = New System.Drawing.Point(714, 8)
        Me.txtStockTC.Size = New System.Drawing.Size(150, 20)
        Me.txtStockTC.Name = "txtStockTC"
        Me.Controls.Add(Me.txtStockTC)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(600, 8)
        Me.Label15.Size = New System.Drawing.Size(110, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Stock TC"
        Me.Controls.Add(Me.Label15)
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Data Grid View Text Box Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Data Grid View Text Box Column2"
        Me.CodigoCliente.Name = "CodigoCliente"
        Me.CodigoCliente.HeaderText = "Código"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.HeaderText = "Nombre"
        Me.Precio.Name = "Precio"
        Me.Precio.HeaderText = "Precio"
        Me.codbarras.Name = "codbarras"
        Me.codbarras.HeaderText = "Código de barras"
        Me.fechacodbarras.Name = "fechacodbarras"
        Me.fechacodbarras.HeaderText = "Fecha"
        Me.ClientSize = New System.Drawing.Size(1180, 760)
        Me.AutoScroll = True
        Me.Name = "frm_ProductoTexTallaColor"
        Me.Text = "Productos / Textil talla y color"
        Me.ResumeLayout(False)
    End Sub
End Class
