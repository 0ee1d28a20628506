' InitializeComponent written for the controls this form declares (its designer file held none).
Partial Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.picColor = New System.Windows.Forms.PictureBox()
        Me.txtCI = New System.Windows.Forms.TextBox()
        Me.lblStockCI = New System.Windows.Forms.Label()
        Me.txtStockMinimo = New System.Windows.Forms.TextBox()
        Me.txtSalida = New System.Windows.Forms.TextBox()
        Me.lblPorcentajeImpuesto2 = New System.Windows.Forms.Label()
        Me.txtSegundoImpuesto = New System.Windows.Forms.TextBox()
        Me.lblImpuesto2 = New System.Windows.Forms.Label()
        Me.lblPorcentajeImpuesto = New System.Windows.Forms.Label()
        Me.cbProveedor = New System.Windows.Forms.ComboBox()
        Me.cbSeccion = New System.Windows.Forms.ComboBox()
        Me.txtCodigoBarras = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStock = New System.Windows.Forms.TextBox()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.lblStockMinimo = New System.Windows.Forms.Label()
        Me.lblSalida = New System.Windows.Forms.Label()
        Me.txtEntrada = New System.Windows.Forms.TextBox()
        Me.lblEntrada = New System.Windows.Forms.Label()
        Me.txtmargen = New System.Windows.Forms.TextBox()
        Me.lblMargen = New System.Windows.Forms.Label()
        Me.txtCoste = New System.Windows.Forms.TextBox()
        Me.lblCoste = New System.Windows.Forms.Label()
        Me.txtImpuesto = New System.Windows.Forms.TextBox()
        Me.lblImpuesto = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.lblPrecio = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.panelSecciones = New PanelTactil.PanelTactil()
        Me.panelProveedores = New PanelTactil.PanelTactil()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_Productos = New System.Windows.Forms.DataGridView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.chMostrarEnCaja = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblEjemploColor = New System.Windows.Forms.Label()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.cbMarca = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodProveedor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picImagen = New System.Windows.Forms.PictureBox()
        Me.lblTituloTextil = New System.Windows.Forms.Label()
        Me.lblInfoEliminando = New System.Windows.Forms.Label()
        Me.lblInfoModificando = New System.Windows.Forms.Label()
        Me.lblInfoAlta = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbTemporada = New System.Windows.Forms.ComboBox()
        Me.lblTemporada = New System.Windows.Forms.Label()
        Me.cmdQuitarImagen = New System.Windows.Forms.Button()
        Me.cmdImprimirEtiqueta = New System.Windows.Forms.Button()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechacodbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        '
        'picColor
        '
        Me.picColor.Location = New System.Drawing.Point(962, 664)
        Me.picColor.Size = New System.Drawing.Size(64, 64)
        Me.picColor.Name = "picColor"
        Me.picColor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.frHijo.Controls.Add(Me.picColor)
        '
        'txtCI
        '
        Me.txtCI.Location = New System.Drawing.Point(648, 575)
        Me.txtCI.Size = New System.Drawing.Size(150, 20)
        Me.txtCI.Name = "txtCI"
        Me.frHijo.Controls.Add(Me.txtCI)
        '
        'lblStockCI
        '
        Me.lblStockCI.Location = New System.Drawing.Point(848, 664)
        Me.lblStockCI.Size = New System.Drawing.Size(110, 20)
        Me.lblStockCI.Name = "lblStockCI"
        Me.lblStockCI.Text = "Color"
        Me.frHijo.Controls.Add(Me.lblStockCI)
        '
        'txtStockMinimo
        '
        Me.txtStockMinimo.Location = New System.Drawing.Point(488, 575)
        Me.txtStockMinimo.Size = New System.Drawing.Size(150, 20)
        Me.txtStockMinimo.Name = "txtStockMinimo"
        Me.frHijo.Controls.Add(Me.txtStockMinimo)
        '
        'txtSalida
        '
        Me.txtSalida.Location = New System.Drawing.Point(328, 575)
        Me.txtSalida.Size = New System.Drawing.Size(150, 20)
        Me.txtSalida.Name = "txtSalida"
        Me.frHijo.Controls.Add(Me.txtSalida)
        '
        'lblPorcentajeImpuesto2
        '
        Me.lblPorcentajeImpuesto2.Location = New System.Drawing.Point(728, 664)
        Me.lblPorcentajeImpuesto2.Size = New System.Drawing.Size(110, 20)
        Me.lblPorcentajeImpuesto2.Name = "lblPorcentajeImpuesto2"
        Me.lblPorcentajeImpuesto2.Text = "Porcentaje Impuesto2"
        Me.frHijo.Controls.Add(Me.lblPorcentajeImpuesto2)
        '
        'txtSegundoImpuesto
        '
        Me.txtSegundoImpuesto.Location = New System.Drawing.Point(168, 575)
        Me.txtSegundoImpuesto.Size = New System.Drawing.Size(150, 20)
        Me.txtSegundoImpuesto.Name = "txtSegundoImpuesto"
        Me.frHijo.Controls.Add(Me.txtSegundoImpuesto)
        '
        'lblImpuesto2
        '
        Me.lblImpuesto2.Location = New System.Drawing.Point(608, 664)
        Me.lblImpuesto2.Size = New System.Drawing.Size(110, 20)
        Me.lblImpuesto2.Name = "lblImpuesto2"
        Me.lblImpuesto2.Text = "Impuesto2"
        Me.frHijo.Controls.Add(Me.lblImpuesto2)
        '
        'lblPorcentajeImpuesto
        '
        Me.lblPorcentajeImpuesto.Location = New System.Drawing.Point(488, 664)
        Me.lblPorcentajeImpuesto.Size = New System.Drawing.Size(110, 20)
        Me.lblPorcentajeImpuesto.Name = "lblPorcentajeImpuesto"
        Me.lblPorcentajeImpuesto.Text = "Porcentaje Impuesto"
        Me.frHijo.Controls.Add(Me.lblPorcentajeImpuesto)
        '
        'cbProveedor
        '
        Me.cbProveedor.Location = New System.Drawing.Point(8, 575)
        Me.cbProveedor.Size = New System.Drawing.Size(150, 21)
        Me.cbProveedor.Name = "cbProveedor"
        Me.frHijo.Controls.Add(Me.cbProveedor)
        '
        'cbSeccion
        '
        Me.cbSeccion.Location = New System.Drawing.Point(968, 548)
        Me.cbSeccion.Size = New System.Drawing.Size(150, 21)
        Me.cbSeccion.Name = "cbSeccion"
        Me.frHijo.Controls.Add(Me.cbSeccion)
        '
        'txtCodigoBarras
        '
        Me.txtCodigoBarras.Location = New System.Drawing.Point(8, 8)
        Me.txtCodigoBarras.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoBarras.Name = "txtCodigoBarras"
        Me.txtCodigoBarras.Visible = False
        Me.frHijo.Controls.Add(Me.txtCodigoBarras)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        Me.frHijo.Controls.Add(Me.Label5)
        '
        'txtStock
        '
        Me.txtStock.Location = New System.Drawing.Point(808, 548)
        Me.txtStock.Size = New System.Drawing.Size(150, 20)
        Me.txtStock.Name = "txtStock"
        Me.frHijo.Controls.Add(Me.txtStock)
        '
        'lblStock
        '
        Me.lblStock.Location = New System.Drawing.Point(368, 664)
        Me.lblStock.Size = New System.Drawing.Size(110, 20)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Text = "Stock"
        Me.frHijo.Controls.Add(Me.lblStock)
        '
        'lblStockMinimo
        '
        Me.lblStockMinimo.Location = New System.Drawing.Point(248, 664)
        Me.lblStockMinimo.Size = New System.Drawing.Size(110, 20)
        Me.lblStockMinimo.Name = "lblStockMinimo"
        Me.lblStockMinimo.Text = "Stock Minimo"
        Me.frHijo.Controls.Add(Me.lblStockMinimo)
        '
        'lblSalida
        '
        Me.lblSalida.Location = New System.Drawing.Point(128, 664)
        Me.lblSalida.Size = New System.Drawing.Size(110, 20)
        Me.lblSalida.Name = "lblSalida"
        Me.lblSalida.Text = "Salida"
        Me.frHijo.Controls.Add(Me.lblSalida)
        '
        'txtEntrada
        '
        Me.txtEntrada.Location = New System.Drawing.Point(648, 548)
        Me.txtEntrada.Size = New System.Drawing.Size(150, 20)
        Me.txtEntrada.Name = "txtEntrada"
        Me.frHijo.Controls.Add(Me.txtEntrada)
        '
        'lblEntrada
        '
        Me.lblEntrada.Location = New System.Drawing.Point(8, 664)
        Me.lblEntrada.Size = New System.Drawing.Size(110, 20)
        Me.lblEntrada.Name = "lblEntrada"
        Me.lblEntrada.Text = "Entrada"
        Me.frHijo.Controls.Add(Me.lblEntrada)
        '
        'txtmargen
        '
        Me.txtmargen.Location = New System.Drawing.Point(488, 548)
        Me.txtmargen.Size = New System.Drawing.Size(150, 20)
        Me.txtmargen.Name = "txtmargen"
        Me.frHijo.Controls.Add(Me.txtmargen)
        '
        'lblMargen
        '
        Me.lblMargen.Location = New System.Drawing.Point(968, 638)
        Me.lblMargen.Size = New System.Drawing.Size(110, 20)
        Me.lblMargen.Name = "lblMargen"
        Me.lblMargen.Text = "Margen"
        Me.frHijo.Controls.Add(Me.lblMargen)
        '
        'txtCoste
        '
        Me.txtCoste.Location = New System.Drawing.Point(328, 548)
        Me.txtCoste.Size = New System.Drawing.Size(150, 20)
        Me.txtCoste.Name = "txtCoste"
        Me.frHijo.Controls.Add(Me.txtCoste)
        '
        'lblCoste
        '
        Me.lblCoste.Location = New System.Drawing.Point(848, 638)
        Me.lblCoste.Size = New System.Drawing.Size(110, 20)
        Me.lblCoste.Name = "lblCoste"
        Me.lblCoste.Text = "Coste"
        Me.frHijo.Controls.Add(Me.lblCoste)
        '
        'txtImpuesto
        '
        Me.txtImpuesto.Location = New System.Drawing.Point(168, 548)
        Me.txtImpuesto.Size = New System.Drawing.Size(150, 20)
        Me.txtImpuesto.Name = "txtImpuesto"
        Me.frHijo.Controls.Add(Me.txtImpuesto)
        '
        'lblImpuesto
        '
        Me.lblImpuesto.Location = New System.Drawing.Point(728, 638)
        Me.lblImpuesto.Size = New System.Drawing.Size(110, 20)
        Me.lblImpuesto.Name = "lblImpuesto"
        Me.lblImpuesto.Text = "Impuesto"
        Me.frHijo.Controls.Add(Me.lblImpuesto)
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(8, 548)
        Me.txtPrecio.Size = New System.Drawing.Size(150, 20)
        Me.txtPrecio.Name = "txtPrecio"
        Me.frHijo.Controls.Add(Me.txtPrecio)
        '
        'lblPrecio
        '
        Me.lblPrecio.Location = New System.Drawing.Point(608, 638)
        Me.lblPrecio.Size = New System.Drawing.Size(110, 20)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Text = "Precio"
        Me.frHijo.Controls.Add(Me.lblPrecio)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(488, 638)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Label10"
        Me.frHijo.Controls.Add(Me.Label10)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(368, 638)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Label6"
        Me.frHijo.Controls.Add(Me.Label6)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Size = New System.Drawing.Size(580, 534)
        Me.Panel1.Name = "Panel1"
        Me.frHijo.Controls.Add(Me.Panel1)
        '
        'lblFiltro
        '
        Me.lblFiltro.Location = New System.Drawing.Point(8, 506)
        Me.lblFiltro.Size = New System.Drawing.Size(110, 20)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Text = ""
        Me.Panel1.Controls.Add(Me.lblFiltro)
        '
        'panelSecciones
        '
        Me.panelSecciones.Location = New System.Drawing.Point(8, 380)
        Me.panelSecciones.Size = New System.Drawing.Size(560, 120)
        Me.panelSecciones.Name = "panelSecciones"
        Me.Panel1.Controls.Add(Me.panelSecciones)
        '
        'panelProveedores
        '
        Me.panelProveedores.Location = New System.Drawing.Point(8, 254)
        Me.panelProveedores.Size = New System.Drawing.Size(560, 120)
        Me.panelProveedores.Name = "panelProveedores"
        Me.Panel1.Controls.Add(Me.panelProveedores)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(248, 506)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        Me.Panel1.Controls.Add(Me.Label1)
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
        Me.Label3.Location = New System.Drawing.Point(248, 638)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Label3"
        Me.frHijo.Controls.Add(Me.Label3)
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(872, 8)
        Me.txtnombre.Size = New System.Drawing.Size(150, 20)
        Me.txtnombre.Name = "txtnombre"
        Me.frHijo.Controls.Add(Me.txtnombre)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 638)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Label2"
        Me.frHijo.Controls.Add(Me.Label2)
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(712, 8)
        Me.txtcodigo.Size = New System.Drawing.Size(150, 20)
        Me.txtcodigo.Name = "txtcodigo"
        Me.frHijo.Controls.Add(Me.txtcodigo)
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(1036, 664)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(4, 4)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        '
        'fr_cabecera
        '
        Me.fr_cabecera.Location = New System.Drawing.Point(8, 8)
        Me.fr_cabecera.Size = New System.Drawing.Size(1164, 1130)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.Controls.Add(Me.fr_cabecera)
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
        Me.Label25.Location = New System.Drawing.Point(8, 638)
        Me.Label25.Size = New System.Drawing.Size(110, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Label25"
        Me.frHijo.Controls.Add(Me.Label25)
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
        Me.Label16.Location = New System.Drawing.Point(950, 611)
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Label16"
        Me.frHijo.Controls.Add(Me.Label16)
        '
        'Frame4
        '
        Me.Frame4.Location = New System.Drawing.Point(8, 960)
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
        Me.fr_botones.Location = New System.Drawing.Point(8, 872)
        Me.fr_botones.Size = New System.Drawing.Size(1148, 82)
        Me.fr_botones.Name = "fr_botones"
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        '
        'fm_boton
        '
        Me.fm_boton.Location = New System.Drawing.Point(8, 8)
        Me.fm_boton.Size = New System.Drawing.Size(330, 72)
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
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(8, 8)
        Me.lblTitulo.Size = New System.Drawing.Size(110, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Productos / Textil"
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        '
        'frHijo
        '
        Me.frHijo.Location = New System.Drawing.Point(8, 44)
        Me.frHijo.Size = New System.Drawing.Size(1148, 822)
        Me.frHijo.Name = "frHijo"
        Me.fr_cabecera.Controls.Add(Me.frHijo)
        '
        'chMostrarEnCaja
        '
        Me.chMostrarEnCaja.Location = New System.Drawing.Point(808, 575)
        Me.chMostrarEnCaja.Size = New System.Drawing.Size(140, 20)
        Me.chMostrarEnCaja.Name = "chMostrarEnCaja"
        Me.chMostrarEnCaja.Text = "Mostrar En Caja"
        Me.frHijo.Controls.Add(Me.chMostrarEnCaja)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(8, 734)
        Me.Panel3.Size = New System.Drawing.Size(330, 80)
        Me.Panel3.Name = "Panel3"
        Me.frHijo.Controls.Add(Me.Panel3)
        '
        'lblEjemploColor
        '
        Me.lblEjemploColor.Location = New System.Drawing.Point(82, 8)
        Me.lblEjemploColor.Size = New System.Drawing.Size(110, 20)
        Me.lblEjemploColor.Name = "lblEjemploColor"
        Me.lblEjemploColor.Text = "Ejemplo Color"
        Me.Panel3.Controls.Add(Me.lblEjemploColor)
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(598, 8)
        Me.lblCodigo.Size = New System.Drawing.Size(110, 20)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Text = "Codigo"
        Me.frHijo.Controls.Add(Me.lblCodigo)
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
        'cbMarca
        '
        Me.cbMarca.Location = New System.Drawing.Point(790, 611)
        Me.cbMarca.Size = New System.Drawing.Size(150, 21)
        Me.cbMarca.Name = "cbMarca"
        Me.frHijo.Controls.Add(Me.cbMarca)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(676, 611)
        Me.Label18.Size = New System.Drawing.Size(110, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Marca"
        Me.frHijo.Controls.Add(Me.Label18)
        '
        'txtCodProveedor
        '
        Me.txtCodProveedor.Location = New System.Drawing.Point(516, 611)
        Me.txtCodProveedor.Size = New System.Drawing.Size(150, 20)
        Me.txtCodProveedor.Name = "txtCodProveedor"
        Me.frHijo.Controls.Add(Me.txtCodProveedor)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(402, 611)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Cod Proveedor"
        Me.frHijo.Controls.Add(Me.Label9)
        '
        'picImagen
        '
        Me.picImagen.Location = New System.Drawing.Point(8, 8)
        Me.picImagen.Size = New System.Drawing.Size(64, 64)
        Me.picImagen.Name = "picImagen"
        Me.picImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel3.Controls.Add(Me.picImagen)
        '
        'lblTituloTextil
        '
        Me.lblTituloTextil.Location = New System.Drawing.Point(282, 611)
        Me.lblTituloTextil.Size = New System.Drawing.Size(110, 20)
        Me.lblTituloTextil.Name = "lblTituloTextil"
        Me.lblTituloTextil.Text = "Titulo Textil"
        Me.frHijo.Controls.Add(Me.lblTituloTextil)
        '
        'lblInfoEliminando
        '
        Me.lblInfoEliminando.Location = New System.Drawing.Point(8, 8)
        Me.lblInfoEliminando.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoEliminando.Name = "lblInfoEliminando"
        Me.lblInfoEliminando.Text = "Eliminando"
        Me.lblInfoEliminando.Visible = False
        Me.fm_boton.Controls.Add(Me.lblInfoEliminando)
        '
        'lblInfoModificando
        '
        Me.lblInfoModificando.Location = New System.Drawing.Point(8, 8)
        Me.lblInfoModificando.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoModificando.Name = "lblInfoModificando"
        Me.lblInfoModificando.Text = "Modificando"
        Me.lblInfoModificando.Visible = False
        Me.fm_boton.Controls.Add(Me.lblInfoModificando)
        '
        'lblInfoAlta
        '
        Me.lblInfoAlta.Location = New System.Drawing.Point(8, 8)
        Me.lblInfoAlta.Size = New System.Drawing.Size(110, 20)
        Me.lblInfoAlta.Name = "lblInfoAlta"
        Me.lblInfoAlta.Text = "Alta"
        Me.lblInfoAlta.Visible = False
        Me.fm_boton.Controls.Add(Me.lblInfoAlta)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 44)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Label4"
        Me.fm_boton.Controls.Add(Me.Label4)
        '
        'cbTemporada
        '
        Me.cbTemporada.Location = New System.Drawing.Point(122, 611)
        Me.cbTemporada.Size = New System.Drawing.Size(150, 21)
        Me.cbTemporada.Name = "cbTemporada"
        Me.frHijo.Controls.Add(Me.cbTemporada)
        '
        'lblTemporada
        '
        Me.lblTemporada.Location = New System.Drawing.Point(8, 611)
        Me.lblTemporada.Size = New System.Drawing.Size(110, 20)
        Me.lblTemporada.Name = "lblTemporada"
        Me.lblTemporada.Text = "Temporada"
        Me.frHijo.Controls.Add(Me.lblTemporada)
        '
        'cmdQuitarImagen
        '
        Me.cmdQuitarImagen.Location = New System.Drawing.Point(958, 575)
        Me.cmdQuitarImagen.Size = New System.Drawing.Size(95, 30)
        Me.cmdQuitarImagen.Name = "cmdQuitarImagen"
        Me.cmdQuitarImagen.Text = "Quitar Imagen"
        Me.frHijo.Controls.Add(Me.cmdQuitarImagen)
        '
        'cmdImprimirEtiqueta
        '
        Me.cmdImprimirEtiqueta.Location = New System.Drawing.Point(113, 44)
        Me.cmdImprimirEtiqueta.Size = New System.Drawing.Size(95, 30)
        Me.cmdImprimirEtiqueta.Name = "cmdImprimirEtiqueta"
        Me.cmdImprimirEtiqueta.Text = "Etiquetas"
        Me.fr_botones.Controls.Add(Me.cmdImprimirEtiqueta)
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
        Me.Name = "frm_ProductoTexGenerico"
        Me.Text = "Productos / Textil"
        Me.ResumeLayout(False)
    End Sub
End Class
