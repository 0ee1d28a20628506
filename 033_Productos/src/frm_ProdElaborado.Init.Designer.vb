' InitializeComponent written for the controls this form declares (its designer file held none).
Partial Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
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
        Me.ChildPanel = New System.Windows.Forms.Panel()
        Me.cmbUnidad = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.frCaracteristicas = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtStockMinimo = New System.Windows.Forms.TextBox()
        Me.txtCI = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.frPrecio = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSegundoImpuesto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtImpuesto = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCoste = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmargen = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chMostrarEnCaja = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.optPeso = New System.Windows.Forms.RadioButton()
        Me.optUnidades = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblPos = New System.Windows.Forms.Label()
        Me.bt_botonSig = New System.Windows.Forms.Button()
        Me.bt_botonAnt = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblEjemploColor = New System.Windows.Forms.Label()
        Me.picImagen = New System.Windows.Forms.PictureBox()
        Me.cbSeccion = New System.Windows.Forms.ComboBox()
        Me.txtCodigoBarras = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.frGrids = New System.Windows.Forms.Panel()
        Me.frCantidad = New System.Windows.Forms.Panel()
        Me.cmdAceptarCantidad = New System.Windows.Forms.Button()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblUnidades = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.gridIngredientes = New System.Windows.Forms.DataGridView()
        Me.grid_Productos = New System.Windows.Forms.DataGridView()
        Me.Label24 = New System.Windows.Forms.Label()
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
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.gridIngDisponibles = New System.Windows.Forms.DataGridView()
        Me.lblTitIngDisponibles = New System.Windows.Forms.Label()
        Me.frIngredientes = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtStock = New System.Windows.Forms.Label()
        Me.txtSalida = New System.Windows.Forms.Label()
        Me.txtEntrada = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtBuscaNombre = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtBuscaCod = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.codbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechacodbarras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codclienteIngrediente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreIngrediente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codingrediente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidadmedida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codclienteIng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreIng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CantidadIng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigoIngrediente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.Location = New System.Drawing.Point(8, 8)
        Me.fr_cabecera.Size = New System.Drawing.Size(1164, 1748)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.Controls.Add(Me.fr_cabecera)
        '
        'fr_NuevoCodigo_2
        '
        Me.fr_NuevoCodigo_2.Location = New System.Drawing.Point(8, 8)
        Me.fr_NuevoCodigo_2.Size = New System.Drawing.Size(564, 202)
        Me.fr_NuevoCodigo_2.Name = "fr_NuevoCodigo_2"
        Me.ChildPanel.Controls.Add(Me.fr_NuevoCodigo_2)
        '
        'lblProducto
        '
        Me.lblProducto.Location = New System.Drawing.Point(113, 164)
        Me.lblProducto.Size = New System.Drawing.Size(110, 20)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Text = ""
        Me.fr_NuevoCodigo_2.Controls.Add(Me.lblProducto)
        '
        'cmdCancelarCod
        '
        Me.cmdCancelarCod.Location = New System.Drawing.Point(8, 164)
        Me.cmdCancelarCod.Size = New System.Drawing.Size(95, 30)
        Me.cmdCancelarCod.Name = "cmdCancelarCod"
        Me.cmdCancelarCod.Text = "Cancelar Cod"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.cmdCancelarCod)
        '
        'grid_Codigos
        '
        Me.grid_Codigos.Location = New System.Drawing.Point(168, 8)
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
        Me.Label26.Location = New System.Drawing.Point(353, 164)
        Me.Label26.Size = New System.Drawing.Size(110, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Label26"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.Label26)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(402, 1339)
        Me.Label25.Size = New System.Drawing.Size(110, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Label25"
        Me.ChildPanel.Controls.Add(Me.Label25)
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
        Me.Label23.Location = New System.Drawing.Point(233, 164)
        Me.Label23.Size = New System.Drawing.Size(110, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Label23"
        Me.fr_NuevoCodigo_2.Controls.Add(Me.Label23)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(282, 1339)
        Me.Label16.Size = New System.Drawing.Size(110, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Label16"
        Me.ChildPanel.Controls.Add(Me.Label16)
        '
        'Frame4
        '
        Me.Frame4.Location = New System.Drawing.Point(600, 96)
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
        Me.ImagenTitulo.Location = New System.Drawing.Point(764, 8)
        Me.ImagenTitulo.Size = New System.Drawing.Size(95, 30)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Text = "Elaborados"
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        '
        'fr_botones
        '
        Me.fr_botones.Location = New System.Drawing.Point(600, 44)
        Me.fr_botones.Size = New System.Drawing.Size(1148, 46)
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
        Me.cmdNuevoCodigo.Location = New System.Drawing.Point(953, 8)
        Me.cmdNuevoCodigo.Size = New System.Drawing.Size(95, 30)
        Me.cmdNuevoCodigo.Name = "cmdNuevoCodigo"
        Me.cmdNuevoCodigo.Text = "Nuevo Codigo"
        Me.fr_botones.Controls.Add(Me.cmdNuevoCodigo)
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(848, 8)
        Me.cmdEliminar.Size = New System.Drawing.Size(95, 30)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Text = "Eliminar"
        Me.fr_botones.Controls.Add(Me.cmdEliminar)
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
        Me.Bandera.Location = New System.Drawing.Point(714, 8)
        Me.Bandera.Size = New System.Drawing.Size(40, 28)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(600, 8)
        Me.lblTitulo.Size = New System.Drawing.Size(110, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Productos / Elaborados"
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        '
        'ChildPanel
        '
        Me.ChildPanel.Location = New System.Drawing.Point(8, 8)
        Me.ChildPanel.Size = New System.Drawing.Size(580, 1732)
        Me.ChildPanel.Name = "ChildPanel"
        Me.fr_cabecera.Controls.Add(Me.ChildPanel)
        '
        'cmbUnidad
        '
        Me.cmbUnidad.Location = New System.Drawing.Point(122, 1339)
        Me.cmbUnidad.Size = New System.Drawing.Size(150, 21)
        Me.cmbUnidad.Name = "cmbUnidad"
        Me.ChildPanel.Controls.Add(Me.cmbUnidad)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 1339)
        Me.Label29.Size = New System.Drawing.Size(110, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Unidad"
        Me.ChildPanel.Controls.Add(Me.Label29)
        '
        'frCaracteristicas
        '
        Me.frCaracteristicas.Location = New System.Drawing.Point(8, 1708)
        Me.frCaracteristicas.Size = New System.Drawing.Size(330, 16)
        Me.frCaracteristicas.Name = "frCaracteristicas"
        Me.ChildPanel.Controls.Add(Me.frCaracteristicas)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(248, 1313)
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Label17"
        Me.ChildPanel.Controls.Add(Me.Label17)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(128, 1313)
        Me.Label19.Size = New System.Drawing.Size(110, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Label19"
        Me.ChildPanel.Controls.Add(Me.Label19)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 1313)
        Me.Label21.Size = New System.Drawing.Size(110, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Label21"
        Me.ChildPanel.Controls.Add(Me.Label21)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(442, 1287)
        Me.Label20.Size = New System.Drawing.Size(110, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Label20"
        Me.ChildPanel.Controls.Add(Me.Label20)
        '
        'txtStockMinimo
        '
        Me.txtStockMinimo.Location = New System.Drawing.Point(282, 1287)
        Me.txtStockMinimo.Size = New System.Drawing.Size(150, 20)
        Me.txtStockMinimo.Name = "txtStockMinimo"
        Me.ChildPanel.Controls.Add(Me.txtStockMinimo)
        '
        'txtCI
        '
        Me.txtCI.Location = New System.Drawing.Point(122, 1287)
        Me.txtCI.Size = New System.Drawing.Size(150, 20)
        Me.txtCI.Name = "txtCI"
        Me.ChildPanel.Controls.Add(Me.txtCI)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 1287)
        Me.Label15.Size = New System.Drawing.Size(110, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "CI"
        Me.ChildPanel.Controls.Add(Me.Label15)
        '
        'frPrecio
        '
        Me.frPrecio.Location = New System.Drawing.Point(8, 1686)
        Me.frPrecio.Size = New System.Drawing.Size(330, 16)
        Me.frPrecio.Name = "frPrecio"
        Me.ChildPanel.Controls.Add(Me.frPrecio)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(402, 1261)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Label7"
        Me.ChildPanel.Controls.Add(Me.Label7)
        '
        'txtSegundoImpuesto
        '
        Me.txtSegundoImpuesto.Location = New System.Drawing.Point(242, 1261)
        Me.txtSegundoImpuesto.Size = New System.Drawing.Size(150, 20)
        Me.txtSegundoImpuesto.Name = "txtSegundoImpuesto"
        Me.ChildPanel.Controls.Add(Me.txtSegundoImpuesto)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(128, 1261)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Segundo Impuesto"
        Me.ChildPanel.Controls.Add(Me.Label8)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 1261)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Label4"
        Me.ChildPanel.Controls.Add(Me.Label4)
        '
        'txtImpuesto
        '
        Me.txtImpuesto.Location = New System.Drawing.Point(396, 1235)
        Me.txtImpuesto.Size = New System.Drawing.Size(150, 20)
        Me.txtImpuesto.Name = "txtImpuesto"
        Me.ChildPanel.Controls.Add(Me.txtImpuesto)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(282, 1235)
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Impuesto"
        Me.ChildPanel.Controls.Add(Me.Label11)
        '
        'txtPrecio
        '
        Me.txtPrecio.Location = New System.Drawing.Point(122, 1235)
        Me.txtPrecio.Size = New System.Drawing.Size(150, 20)
        Me.txtPrecio.Name = "txtPrecio"
        Me.ChildPanel.Controls.Add(Me.txtPrecio)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 1235)
        Me.Label12.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Precio"
        Me.ChildPanel.Controls.Add(Me.Label12)
        '
        'txtCoste
        '
        Me.txtCoste.Location = New System.Drawing.Point(396, 1209)
        Me.txtCoste.Size = New System.Drawing.Size(150, 20)
        Me.txtCoste.Name = "txtCoste"
        Me.ChildPanel.Controls.Add(Me.txtCoste)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(282, 1209)
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Coste"
        Me.ChildPanel.Controls.Add(Me.Label14)
        '
        'txtmargen
        '
        Me.txtmargen.Location = New System.Drawing.Point(122, 1209)
        Me.txtmargen.Size = New System.Drawing.Size(150, 20)
        Me.txtmargen.Name = "txtmargen"
        Me.ChildPanel.Controls.Add(Me.txtmargen)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 1209)
        Me.Label13.Size = New System.Drawing.Size(110, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Margen"
        Me.ChildPanel.Controls.Add(Me.Label13)
        '
        'chMostrarEnCaja
        '
        Me.chMostrarEnCaja.Location = New System.Drawing.Point(288, 1182)
        Me.chMostrarEnCaja.Size = New System.Drawing.Size(140, 20)
        Me.chMostrarEnCaja.Name = "chMostrarEnCaja"
        Me.chMostrarEnCaja.Text = "Mostrar En Caja"
        Me.ChildPanel.Controls.Add(Me.chMostrarEnCaja)
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(8, 1618)
        Me.Panel5.Size = New System.Drawing.Size(330, 62)
        Me.Panel5.Name = "Panel5"
        Me.ChildPanel.Controls.Add(Me.Panel5)
        '
        'optPeso
        '
        Me.optPeso.Location = New System.Drawing.Point(128, 8)
        Me.optPeso.Size = New System.Drawing.Size(110, 20)
        Me.optPeso.Name = "optPeso"
        Me.optPeso.Text = "Peso"
        Me.Panel5.Controls.Add(Me.optPeso)
        '
        'optUnidades
        '
        Me.optUnidades.Location = New System.Drawing.Point(8, 8)
        Me.optUnidades.Size = New System.Drawing.Size(110, 20)
        Me.optUnidades.Name = "optUnidades"
        Me.optUnidades.Text = "Unidades"
        Me.Panel5.Controls.Add(Me.optUnidades)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 34)
        Me.Label22.Size = New System.Drawing.Size(110, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Label22"
        Me.Panel5.Controls.Add(Me.Label22)
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(8, 1540)
        Me.Panel4.Size = New System.Drawing.Size(330, 72)
        Me.Panel4.Name = "Panel4"
        Me.ChildPanel.Controls.Add(Me.Panel4)
        '
        'lblPos
        '
        Me.lblPos.Location = New System.Drawing.Point(8, 44)
        Me.lblPos.Size = New System.Drawing.Size(110, 20)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Text = "Pos"
        Me.Panel4.Controls.Add(Me.lblPos)
        '
        'bt_botonSig
        '
        Me.bt_botonSig.Location = New System.Drawing.Point(113, 8)
        Me.bt_botonSig.Size = New System.Drawing.Size(95, 30)
        Me.bt_botonSig.Name = "bt_botonSig"
        Me.bt_botonSig.Text = "Boton Sig"
        Me.Panel4.Controls.Add(Me.bt_botonSig)
        '
        'bt_botonAnt
        '
        Me.bt_botonAnt.Location = New System.Drawing.Point(8, 8)
        Me.bt_botonAnt.Size = New System.Drawing.Size(95, 30)
        Me.bt_botonAnt.Name = "bt_botonAnt"
        Me.bt_botonAnt.Text = "Boton Ant"
        Me.Panel4.Controls.Add(Me.bt_botonAnt)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(128, 44)
        Me.Label18.Size = New System.Drawing.Size(110, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Label18"
        Me.Panel4.Controls.Add(Me.Label18)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(8, 1454)
        Me.Panel3.Size = New System.Drawing.Size(330, 80)
        Me.Panel3.Name = "Panel3"
        Me.ChildPanel.Controls.Add(Me.Panel3)
        '
        'lblEjemploColor
        '
        Me.lblEjemploColor.Location = New System.Drawing.Point(82, 8)
        Me.lblEjemploColor.Size = New System.Drawing.Size(110, 20)
        Me.lblEjemploColor.Name = "lblEjemploColor"
        Me.lblEjemploColor.Text = "Ejemplo Color"
        Me.Panel3.Controls.Add(Me.lblEjemploColor)
        '
        'picImagen
        '
        Me.picImagen.Location = New System.Drawing.Point(8, 8)
        Me.picImagen.Size = New System.Drawing.Size(64, 64)
        Me.picImagen.Name = "picImagen"
        Me.picImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel3.Controls.Add(Me.picImagen)
        '
        'cbSeccion
        '
        Me.cbSeccion.Location = New System.Drawing.Point(128, 1182)
        Me.cbSeccion.Size = New System.Drawing.Size(150, 21)
        Me.cbSeccion.Name = "cbSeccion"
        Me.ChildPanel.Controls.Add(Me.cbSeccion)
        '
        'txtCodigoBarras
        '
        Me.txtCodigoBarras.Location = New System.Drawing.Point(8, 8)
        Me.txtCodigoBarras.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigoBarras.Name = "txtCodigoBarras"
        Me.txtCodigoBarras.Visible = False
        Me.ChildPanel.Controls.Add(Me.txtCodigoBarras)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Codigo Barras"
        Me.Label5.Visible = False
        Me.ChildPanel.Controls.Add(Me.Label5)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 1182)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Label6"
        Me.ChildPanel.Controls.Add(Me.Label6)
        '
        'frGrids
        '
        Me.frGrids.Location = New System.Drawing.Point(8, 1432)
        Me.frGrids.Size = New System.Drawing.Size(330, 16)
        Me.frGrids.Name = "frGrids"
        Me.ChildPanel.Controls.Add(Me.frGrids)
        '
        'frCantidad
        '
        Me.frCantidad.Location = New System.Drawing.Point(8, 1410)
        Me.frCantidad.Size = New System.Drawing.Size(330, 16)
        Me.frCantidad.Name = "frCantidad"
        Me.ChildPanel.Controls.Add(Me.frCantidad)
        '
        'cmdAceptarCantidad
        '
        Me.cmdAceptarCantidad.Location = New System.Drawing.Point(402, 1146)
        Me.cmdAceptarCantidad.Size = New System.Drawing.Size(95, 30)
        Me.cmdAceptarCantidad.Name = "cmdAceptarCantidad"
        Me.cmdAceptarCantidad.Text = "Aceptar Cantidad"
        Me.ChildPanel.Controls.Add(Me.cmdAceptarCantidad)
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(242, 1146)
        Me.txtCantidad.Size = New System.Drawing.Size(150, 20)
        Me.txtCantidad.Name = "txtCantidad"
        Me.ChildPanel.Controls.Add(Me.txtCantidad)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(128, 1146)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Cantidad"
        Me.ChildPanel.Controls.Add(Me.Label10)
        '
        'lblUnidades
        '
        Me.lblUnidades.Location = New System.Drawing.Point(8, 1146)
        Me.lblUnidades.Size = New System.Drawing.Size(110, 20)
        Me.lblUnidades.Name = "lblUnidades"
        Me.lblUnidades.Text = "Unidades"
        Me.ChildPanel.Controls.Add(Me.lblUnidades)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(353, 1110)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Label9"
        Me.ChildPanel.Controls.Add(Me.Label9)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(233, 1110)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Label3"
        Me.ChildPanel.Controls.Add(Me.Label3)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(113, 1110)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        Me.ChildPanel.Controls.Add(Me.Label1)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 1110)
        Me.Button1.Size = New System.Drawing.Size(95, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        Me.ChildPanel.Controls.Add(Me.Button1)
        '
        'gridIngredientes
        '
        Me.gridIngredientes.Location = New System.Drawing.Point(8, 864)
        Me.gridIngredientes.Size = New System.Drawing.Size(560, 240)
        Me.gridIngredientes.Name = "gridIngredientes"
        Me.gridIngredientes.AllowUserToAddRows = False
        Me.gridIngredientes.ReadOnly = True
        Me.gridIngredientes.RowHeadersVisible = False
        Me.gridIngredientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridIngredientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codclienteIng, Me.NombreIng, Me.CantidadIng, Me.codigoIngrediente})
        Me.ChildPanel.Controls.Add(Me.gridIngredientes)
        '
        'grid_Productos
        '
        Me.grid_Productos.Location = New System.Drawing.Point(8, 618)
        Me.grid_Productos.Size = New System.Drawing.Size(560, 240)
        Me.grid_Productos.Name = "grid_Productos"
        Me.grid_Productos.AllowUserToAddRows = False
        Me.grid_Productos.ReadOnly = True
        Me.grid_Productos.RowHeadersVisible = False
        Me.grid_Productos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Productos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCliente, Me.Nombre, Me.Precio})
        Me.ChildPanel.Controls.Add(Me.grid_Productos)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(282, 592)
        Me.Label24.Size = New System.Drawing.Size(110, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Label24"
        Me.ChildPanel.Controls.Add(Me.Label24)
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(122, 592)
        Me.txtnombre.Size = New System.Drawing.Size(150, 20)
        Me.txtnombre.Name = "txtnombre"
        Me.ChildPanel.Controls.Add(Me.txtnombre)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 592)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nombre"
        Me.ChildPanel.Controls.Add(Me.Label2)
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(242, 566)
        Me.txtcodigo.Size = New System.Drawing.Size(150, 20)
        Me.txtcodigo.Name = "txtcodigo"
        Me.ChildPanel.Controls.Add(Me.txtcodigo)
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(348, 1388)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(4, 4)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.ChildPanel.Controls.Add(Me.fr_SeparacionH1)
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(128, 566)
        Me.lblCodigo.Size = New System.Drawing.Size(110, 20)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Text = "Codigo"
        Me.ChildPanel.Controls.Add(Me.lblCodigo)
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
        'Panel8
        '
        Me.Panel8.Location = New System.Drawing.Point(8, 1388)
        Me.Panel8.Size = New System.Drawing.Size(330, 16)
        Me.Panel8.Name = "Panel8"
        Me.ChildPanel.Controls.Add(Me.Panel8)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 566)
        Me.Label30.Size = New System.Drawing.Size(110, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Label30"
        Me.ChildPanel.Controls.Add(Me.Label30)
        '
        'gridIngDisponibles
        '
        Me.gridIngDisponibles.Location = New System.Drawing.Point(8, 320)
        Me.gridIngDisponibles.Size = New System.Drawing.Size(560, 240)
        Me.gridIngDisponibles.Name = "gridIngDisponibles"
        Me.gridIngDisponibles.AllowUserToAddRows = False
        Me.gridIngDisponibles.ReadOnly = True
        Me.gridIngDisponibles.RowHeadersVisible = False
        Me.gridIngDisponibles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridIngDisponibles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codclienteIngrediente, Me.nombreIngrediente, Me.codingrediente, Me.unidadmedida})
        Me.ChildPanel.Controls.Add(Me.gridIngDisponibles)
        '
        'lblTitIngDisponibles
        '
        Me.lblTitIngDisponibles.Location = New System.Drawing.Point(248, 294)
        Me.lblTitIngDisponibles.Size = New System.Drawing.Size(110, 20)
        Me.lblTitIngDisponibles.Name = "lblTitIngDisponibles"
        Me.lblTitIngDisponibles.Text = "Tit Ing Disponibles"
        Me.ChildPanel.Controls.Add(Me.lblTitIngDisponibles)
        '
        'frIngredientes
        '
        Me.frIngredientes.Location = New System.Drawing.Point(8, 1366)
        Me.frIngredientes.Size = New System.Drawing.Size(330, 16)
        Me.frIngredientes.Name = "frIngredientes"
        Me.ChildPanel.Controls.Add(Me.frIngredientes)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(128, 294)
        Me.Label31.Size = New System.Drawing.Size(110, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Label31"
        Me.ChildPanel.Controls.Add(Me.Label31)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 294)
        Me.Label27.Size = New System.Drawing.Size(110, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Label27"
        Me.ChildPanel.Controls.Add(Me.Label27)
        '
        'txtStock
        '
        Me.txtStock.Location = New System.Drawing.Point(368, 268)
        Me.txtStock.Size = New System.Drawing.Size(110, 20)
        Me.txtStock.Name = "txtStock"
        Me.txtStock.Text = "Stock"
        Me.ChildPanel.Controls.Add(Me.txtStock)
        '
        'txtSalida
        '
        Me.txtSalida.Location = New System.Drawing.Point(248, 268)
        Me.txtSalida.Size = New System.Drawing.Size(110, 20)
        Me.txtSalida.Name = "txtSalida"
        Me.txtSalida.Text = "Salida"
        Me.ChildPanel.Controls.Add(Me.txtSalida)
        '
        'txtEntrada
        '
        Me.txtEntrada.Location = New System.Drawing.Point(128, 268)
        Me.txtEntrada.Size = New System.Drawing.Size(110, 20)
        Me.txtEntrada.Name = "txtEntrada"
        Me.txtEntrada.Text = "Entrada"
        Me.ChildPanel.Controls.Add(Me.txtEntrada)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 268)
        Me.Label32.Size = New System.Drawing.Size(110, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Label32"
        Me.ChildPanel.Controls.Add(Me.Label32)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(368, 242)
        Me.Label33.Size = New System.Drawing.Size(110, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Label33"
        Me.ChildPanel.Controls.Add(Me.Label33)
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(248, 242)
        Me.Label35.Size = New System.Drawing.Size(110, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Label35"
        Me.ChildPanel.Controls.Add(Me.Label35)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(128, 242)
        Me.Label34.Size = New System.Drawing.Size(110, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Label34"
        Me.ChildPanel.Controls.Add(Me.Label34)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 242)
        Me.Label28.Size = New System.Drawing.Size(110, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Label28"
        Me.ChildPanel.Controls.Add(Me.Label28)
        '
        'txtBuscaNombre
        '
        Me.txtBuscaNombre.Location = New System.Drawing.Point(396, 216)
        Me.txtBuscaNombre.Size = New System.Drawing.Size(150, 20)
        Me.txtBuscaNombre.Name = "txtBuscaNombre"
        Me.ChildPanel.Controls.Add(Me.txtBuscaNombre)
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(282, 216)
        Me.Label36.Size = New System.Drawing.Size(110, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Busca Nombre"
        Me.ChildPanel.Controls.Add(Me.Label36)
        '
        'txtBuscaCod
        '
        Me.txtBuscaCod.Location = New System.Drawing.Point(122, 216)
        Me.txtBuscaCod.Size = New System.Drawing.Size(150, 20)
        Me.txtBuscaCod.Name = "txtBuscaCod"
        Me.ChildPanel.Controls.Add(Me.txtBuscaCod)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 216)
        Me.Label37.Size = New System.Drawing.Size(110, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Busca Cod"
        Me.ChildPanel.Controls.Add(Me.Label37)
        Me.codbarras.Name = "codbarras"
        Me.codbarras.HeaderText = "Código de barras"
        Me.fechacodbarras.Name = "fechacodbarras"
        Me.fechacodbarras.HeaderText = "Fecha"
        Me.CodigoCliente.Name = "CodigoCliente"
        Me.CodigoCliente.HeaderText = "Código"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.HeaderText = "Nombre"
        Me.Precio.Name = "Precio"
        Me.Precio.HeaderText = "Precio"
        Me.codclienteIngrediente.Name = "codclienteIngrediente"
        Me.codclienteIngrediente.HeaderText = "Codcliente Ingrediente"
        Me.nombreIngrediente.Name = "nombreIngrediente"
        Me.nombreIngrediente.HeaderText = "Nombre Ingrediente"
        Me.codingrediente.Name = "codingrediente"
        Me.codingrediente.HeaderText = "Codingrediente"
        Me.unidadmedida.Name = "unidadmedida"
        Me.unidadmedida.HeaderText = "Unidadmedida"
        Me.codclienteIng.Name = "codclienteIng"
        Me.codclienteIng.HeaderText = "Codcliente Ing"
        Me.NombreIng.Name = "NombreIng"
        Me.NombreIng.HeaderText = "Nombre Ing"
        Me.CantidadIng.Name = "CantidadIng"
        Me.CantidadIng.HeaderText = "Cantidad Ing"
        Me.codigoIngrediente.Name = "codigoIngrediente"
        Me.codigoIngrediente.HeaderText = "Codigo Ingrediente"
        Me.ClientSize = New System.Drawing.Size(1180, 760)
        Me.AutoScroll = True
        Me.Name = "frm_ProdElaborado"
        Me.Text = "Productos / Elaborados"
        Me.ResumeLayout(False)
    End Sub
End Class
