<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private txtBusq As TextBox
    Private conn As Utilidades.ConexionBD
    Private consulta As String
    Private dato As String
    Private Tabla As String
    Private conex As OleDb.OleDbConnection
    Private reescala As Utilidades.Redimensionar
    Private colores As Utilidades.Colorear
    Private iniciar As Utilidades.VariablesIniciales
    Private seccion As String
    Private campo As String
    Private ancho As Double
    Private alto As Double
    Private titulo As String
    Private vIdioma As Utilidades.Idiomas
    Private codtest As String
    Public tipo_programa As String
    Private ImagenId_ As String
    Private arranca As Boolean

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'The plainest working layout of the declared controls: header, one filter panel at a time
    '(ConfigurarPaneles stacks them at frClientes' place), buttons, results grid, on-screen keyboard.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fr_cabecera = New Panel() : Me.fr_cabecera.Name = "fr_cabecera"
        Me.lblTitulo = New Label() : Me.lblTitulo.Name = "lblTitulo"
        Me.frHijo = New Panel() : Me.frHijo.Name = "frHijo"
        Me.fr_botones = New Panel() : Me.fr_botones.Name = "fr_botones"
        Me.ImagenTitulo = New Button() : Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.cmd_Salir = New Button() : Me.cmd_Salir.Name = "cmd_Salir"
        Me.frClientes = New Panel() : Me.frClientes.Name = "frClientes"
        Me.Label2 = New Label() : Me.Label2.Name = "Label2"
        Me.txtNombre = New TextBox() : Me.txtNombre.Name = "txtNombre"
        Me.Label1 = New Label() : Me.Label1.Name = "Label1"
        Me.bt_letra44 = New Button() : Me.bt_letra44.Name = "bt_letra44"
        Me.bt_letra51 = New Button() : Me.bt_letra51.Name = "bt_letra51"
        Me.bt_letra50 = New Button() : Me.bt_letra50.Name = "bt_letra50"
        Me.bt_letra49 = New Button() : Me.bt_letra49.Name = "bt_letra49"
        Me.bt_letra54 = New Button() : Me.bt_letra54.Name = "bt_letra54"
        Me.bt_letra53 = New Button() : Me.bt_letra53.Name = "bt_letra53"
        Me.bt_letra52 = New Button() : Me.bt_letra52.Name = "bt_letra52"
        Me.bt_letra48 = New Button() : Me.bt_letra48.Name = "bt_letra48"
        Me.bt_letra57 = New Button() : Me.bt_letra57.Name = "bt_letra57"
        Me.bt_letra56 = New Button() : Me.bt_letra56.Name = "bt_letra56"
        Me.bt_letra55 = New Button() : Me.bt_letra55.Name = "bt_letra55"
        Me.bt_letra13 = New Button() : Me.bt_letra13.Name = "bt_letra13"
        Me.bt_letra8 = New Button() : Me.bt_letra8.Name = "bt_letra8"
        Me.bt_letra32 = New Button() : Me.bt_letra32.Name = "bt_letra32"
        Me.bt_letra77 = New Button() : Me.bt_letra77.Name = "bt_letra77"
        Me.bt_letra78 = New Button() : Me.bt_letra78.Name = "bt_letra78"
        Me.bt_letra66 = New Button() : Me.bt_letra66.Name = "bt_letra66"
        Me.bt_letra86 = New Button() : Me.bt_letra86.Name = "bt_letra86"
        Me.bt_letra67 = New Button() : Me.bt_letra67.Name = "bt_letra67"
        Me.bt_letra88 = New Button() : Me.bt_letra88.Name = "bt_letra88"
        Me.bt_letra90 = New Button() : Me.bt_letra90.Name = "bt_letra90"
        Me.bt_letra209 = New Button() : Me.bt_letra209.Name = "bt_letra209"
        Me.bt_letra76 = New Button() : Me.bt_letra76.Name = "bt_letra76"
        Me.bt_letra75 = New Button() : Me.bt_letra75.Name = "bt_letra75"
        Me.bt_letra74 = New Button() : Me.bt_letra74.Name = "bt_letra74"
        Me.bt_letra72 = New Button() : Me.bt_letra72.Name = "bt_letra72"
        Me.bt_letra71 = New Button() : Me.bt_letra71.Name = "bt_letra71"
        Me.bt_letra70 = New Button() : Me.bt_letra70.Name = "bt_letra70"
        Me.bt_letra68 = New Button() : Me.bt_letra68.Name = "bt_letra68"
        Me.bt_letra83 = New Button() : Me.bt_letra83.Name = "bt_letra83"
        Me.bt_letra65 = New Button() : Me.bt_letra65.Name = "bt_letra65"
        Me.bt_letra80 = New Button() : Me.bt_letra80.Name = "bt_letra80"
        Me.bt_letra79 = New Button() : Me.bt_letra79.Name = "bt_letra79"
        Me.bt_letra73 = New Button() : Me.bt_letra73.Name = "bt_letra73"
        Me.bt_letra85 = New Button() : Me.bt_letra85.Name = "bt_letra85"
        Me.bt_letra89 = New Button() : Me.bt_letra89.Name = "bt_letra89"
        Me.bt_letra84 = New Button() : Me.bt_letra84.Name = "bt_letra84"
        Me.bt_letra82 = New Button() : Me.bt_letra82.Name = "bt_letra82"
        Me.bt_letra69 = New Button() : Me.bt_letra69.Name = "bt_letra69"
        Me.bt_letra87 = New Button() : Me.bt_letra87.Name = "bt_letra87"
        Me.bt_letra81 = New Button() : Me.bt_letra81.Name = "bt_letra81"
        Me.Panel2 = New Panel() : Me.Panel2.Name = "Panel2"
        Me.grid_resultado = New DataGridView() : Me.grid_resultado.Name = "grid_resultado"
        Me.Label11 = New Label() : Me.Label11.Name = "Label11"
        Me.cmdLimpiar = New Button() : Me.cmdLimpiar.Name = "cmdLimpiar"
        Me.cmdBuscar = New Button() : Me.cmdBuscar.Name = "cmdBuscar"
        Me.fechaHasta = New DateTimePicker() : Me.fechaHasta.Name = "fechaHasta"
        Me.Label10 = New Label() : Me.Label10.Name = "Label10"
        Me.fechaDesde = New DateTimePicker() : Me.fechaDesde.Name = "fechaDesde"
        Me.Label9 = New Label() : Me.Label9.Name = "Label9"
        Me.txtDNI = New TextBox() : Me.txtDNI.Name = "txtDNI"
        Me.Label8 = New Label() : Me.Label8.Name = "Label8"
        Me.txtEmail = New TextBox() : Me.txtEmail.Name = "txtEmail"
        Me.Label7 = New Label() : Me.Label7.Name = "Label7"
        Me.txtCodigo = New TextBox() : Me.txtCodigo.Name = "txtCodigo"
        Me.Label6 = New Label() : Me.Label6.Name = "Label6"
        Me.txtMovil = New TextBox() : Me.txtMovil.Name = "txtMovil"
        Me.Label5 = New Label() : Me.Label5.Name = "Label5"
        Me.txtTelefono = New TextBox() : Me.txtTelefono.Name = "txtTelefono"
        Me.Label4 = New Label() : Me.Label4.Name = "Label4"
        Me.txtApellidos = New TextBox() : Me.txtApellidos.Name = "txtApellidos"
        Me.Label3 = New Label() : Me.Label3.Name = "Label3"
        Me.Label12 = New Label() : Me.Label12.Name = "Label12"
        Me.frEmpleados = New Panel() : Me.frEmpleados.Name = "frEmpleados"
        Me.txtDNIEmp = New TextBox() : Me.txtDNIEmp.Name = "txtDNIEmp"
        Me.Label15 = New Label() : Me.Label15.Name = "Label15"
        Me.txtCodEmp = New TextBox() : Me.txtCodEmp.Name = "txtCodEmp"
        Me.Label17 = New Label() : Me.Label17.Name = "Label17"
        Me.txtMovilEmp = New TextBox() : Me.txtMovilEmp.Name = "txtMovilEmp"
        Me.Label18 = New Label() : Me.Label18.Name = "Label18"
        Me.txtTlfEmp = New TextBox() : Me.txtTlfEmp.Name = "txtTlfEmp"
        Me.Label19 = New Label() : Me.Label19.Name = "Label19"
        Me.txtApeEmp = New TextBox() : Me.txtApeEmp.Name = "txtApeEmp"
        Me.Label20 = New Label() : Me.Label20.Name = "Label20"
        Me.Label21 = New Label() : Me.Label21.Name = "Label21"
        Me.txtNomEmp = New TextBox() : Me.txtNomEmp.Name = "txtNomEmp"
        Me.Label22 = New Label() : Me.Label22.Name = "Label22"
        Me.frServicios = New Panel() : Me.frServicios.Name = "frServicios"
        Me.txtSecServ = New ComboBox() : Me.txtSecServ.Name = "txtSecServ"
        Me.txtCodServ = New TextBox() : Me.txtCodServ.Name = "txtCodServ"
        Me.Label14 = New Label() : Me.Label14.Name = "Label14"
        Me.Label29 = New Label() : Me.Label29.Name = "Label29"
        Me.Label30 = New Label() : Me.Label30.Name = "Label30"
        Me.Label31 = New Label() : Me.Label31.Name = "Label31"
        Me.txtNomServ = New TextBox() : Me.txtNomServ.Name = "txtNomServ"
        Me.Label32 = New Label() : Me.Label32.Name = "Label32"
        Me.frProductos = New Panel() : Me.frProductos.Name = "frProductos"
        Me.txtSecProd = New ComboBox() : Me.txtSecProd.Name = "txtSecProd"
        Me.txtCodBarrasProd = New TextBox() : Me.txtCodBarrasProd.Name = "txtCodBarrasProd"
        Me.Label23 = New Label() : Me.Label23.Name = "Label23"
        Me.txtcodProd = New TextBox() : Me.txtcodProd.Name = "txtcodProd"
        Me.Label24 = New Label() : Me.Label24.Name = "Label24"
        Me.Label25 = New Label() : Me.Label25.Name = "Label25"
        Me.Label26 = New Label() : Me.Label26.Name = "Label26"
        Me.Label27 = New Label() : Me.Label27.Name = "Label27"
        Me.txtNomProd = New TextBox() : Me.txtNomProd.Name = "txtNomProd"
        Me.Label28 = New Label() : Me.Label28.Name = "Label28"
        Me.frProveedores = New Panel() : Me.frProveedores.Name = "frProveedores"
        Me.txtNIFProv = New TextBox() : Me.txtNIFProv.Name = "txtNIFProv"
        Me.Label34 = New Label() : Me.Label34.Name = "Label34"
        Me.txtCodProv = New TextBox() : Me.txtCodProv.Name = "txtCodProv"
        Me.Label36 = New Label() : Me.Label36.Name = "Label36"
        Me.txtContactoProv = New TextBox() : Me.txtContactoProv.Name = "txtContactoProv"
        Me.Label37 = New Label() : Me.Label37.Name = "Label37"
        Me.txtTlfProv = New TextBox() : Me.txtTlfProv.Name = "txtTlfProv"
        Me.Label38 = New Label() : Me.Label38.Name = "Label38"
        Me.Label40 = New Label() : Me.Label40.Name = "Label40"
        Me.txtNomProv = New TextBox() : Me.txtNomProv.Name = "txtNomProv"
        Me.Label41 = New Label() : Me.Label41.Name = "Label41"
        Me.txtPrecioProd = New TextBox() : Me.txtPrecioProd.Name = "txtPrecioProd"
        Me.txtPrecioServ = New TextBox() : Me.txtPrecioServ.Name = "txtPrecioServ"
        Me.txtProvProd = New ComboBox() : Me.txtProvProd.Name = "txtProvProd"
        Me.Label16 = New Label() : Me.Label16.Name = "Label16"
        Me.frPackServicios = New Panel() : Me.frPackServicios.Name = "frPackServicios"
        Me.txtPrecioPackS = New TextBox() : Me.txtPrecioPackS.Name = "txtPrecioPackS"
        Me.cbSeccionPackS = New ComboBox() : Me.cbSeccionPackS.Name = "cbSeccionPackS"
        Me.txtCodigoPackS = New TextBox() : Me.txtCodigoPackS.Name = "txtCodigoPackS"
        Me.Label13 = New Label() : Me.Label13.Name = "Label13"
        Me.Label33 = New Label() : Me.Label33.Name = "Label33"
        Me.Label35 = New Label() : Me.Label35.Name = "Label35"
        Me.Label39 = New Label() : Me.Label39.Name = "Label39"
        Me.txtNomPackS = New TextBox() : Me.txtNomPackS.Name = "txtNomPackS"
        Me.Label42 = New Label() : Me.Label42.Name = "Label42"
        Me.frPackSPA = New Panel() : Me.frPackSPA.Name = "frPackSPA"
        Me.txtPrecioSPA = New TextBox() : Me.txtPrecioSPA.Name = "txtPrecioSPA"
        Me.cbSeccionSPA = New ComboBox() : Me.cbSeccionSPA.Name = "cbSeccionSPA"
        Me.txtCodSpa = New TextBox() : Me.txtCodSpa.Name = "txtCodSpa"
        Me.Label43 = New Label() : Me.Label43.Name = "Label43"
        Me.Label44 = New Label() : Me.Label44.Name = "Label44"
        Me.Label45 = New Label() : Me.Label45.Name = "Label45"
        Me.Label46 = New Label() : Me.Label46.Name = "Label46"
        Me.txtNomSPA = New TextBox() : Me.txtNomSPA.Name = "txtNomSPA"
        Me.Label47 = New Label() : Me.Label47.Name = "Label47"
        Me.frMarca = New Panel() : Me.frMarca.Name = "frMarca"
        Me.txtCodMarca = New TextBox() : Me.txtCodMarca.Name = "txtCodMarca"
        Me.Label49 = New Label() : Me.Label49.Name = "Label49"
        Me.Label52 = New Label() : Me.Label52.Name = "Label52"
        Me.txtNomMarca = New TextBox() : Me.txtNomMarca.Name = "txtNomMarca"
        Me.Label53 = New Label() : Me.Label53.Name = "Label53"
        Me.frTallas = New Panel() : Me.frTallas.Name = "frTallas"
        Me.txtDescCortaTalla = New TextBox() : Me.txtDescCortaTalla.Name = "txtDescCortaTalla"
        Me.Label48 = New Label() : Me.Label48.Name = "Label48"
        Me.Label50 = New Label() : Me.Label50.Name = "Label50"
        Me.txtNombreTalla = New TextBox() : Me.txtNombreTalla.Name = "txtNombreTalla"
        Me.Label51 = New Label() : Me.Label51.Name = "Label51"
        Me.frColoresTextil = New Panel() : Me.frColoresTextil.Name = "frColoresTextil"
        Me.Label55 = New Label() : Me.Label55.Name = "Label55"
        Me.txtColoresTextil = New TextBox() : Me.txtColoresTextil.Name = "txtColoresTextil"
        Me.Label56 = New Label() : Me.Label56.Name = "Label56"
        Me.frArreglos = New Panel() : Me.frArreglos.Name = "frArreglos"
        Me.txtPrecioArreglo = New TextBox() : Me.txtPrecioArreglo.Name = "txtPrecioArreglo"
        Me.txtcodArreglo = New TextBox() : Me.txtcodArreglo.Name = "txtcodArreglo"
        Me.Label54 = New Label() : Me.Label54.Name = "Label54"
        Me.Label57 = New Label() : Me.Label57.Name = "Label57"
        Me.Label59 = New Label() : Me.Label59.Name = "Label59"
        Me.txtNomArreglo = New TextBox() : Me.txtNomArreglo.Name = "txtNomArreglo"
        Me.Label60 = New Label() : Me.Label60.Name = "Label60"
        Me.frSecciones = New Panel() : Me.frSecciones.Name = "frSecciones"
        Me.Label58 = New Label() : Me.Label58.Name = "Label58"
        Me.txtNomSeccion = New TextBox() : Me.txtNomSeccion.Name = "txtNomSeccion"
        Me.Label61 = New Label() : Me.Label61.Name = "Label61"
        Me.frFormaPago = New Panel() : Me.frFormaPago.Name = "frFormaPago"
        Me.Label62 = New Label() : Me.Label62.Name = "Label62"
        Me.txtNomFormaPago = New TextBox() : Me.txtNomFormaPago.Name = "txtNomFormaPago"
        Me.Label63 = New Label() : Me.Label63.Name = "Label63"
        Me.frTemporadas = New Panel() : Me.frTemporadas.Name = "frTemporadas"
        Me.Label64 = New Label() : Me.Label64.Name = "Label64"
        Me.txtNomTemporada = New TextBox() : Me.txtNomTemporada.Name = "txtNomTemporada"
        Me.Label65 = New Label() : Me.Label65.Name = "Label65"
        Me.frAutor = New Panel() : Me.frAutor.Name = "frAutor"
        Me.txtApeAutor = New TextBox() : Me.txtApeAutor.Name = "txtApeAutor"
        Me.Label68 = New Label() : Me.Label68.Name = "Label68"
        Me.Label66 = New Label() : Me.Label66.Name = "Label66"
        Me.txtNomAutor = New TextBox() : Me.txtNomAutor.Name = "txtNomAutor"
        Me.Label67 = New Label() : Me.Label67.Name = "Label67"
        Me.frLenguas = New Panel() : Me.frLenguas.Name = "frLenguas"
        Me.Label76 = New Label() : Me.Label76.Name = "Label76"
        Me.txtNomLengua = New TextBox() : Me.txtNomLengua.Name = "txtNomLengua"
        Me.Label77 = New Label() : Me.Label77.Name = "Label77"
        Me.frGeneros = New Panel() : Me.frGeneros.Name = "frGeneros"
        Me.Label74 = New Label() : Me.Label74.Name = "Label74"
        Me.txtNomGenero = New TextBox() : Me.txtNomGenero.Name = "txtNomGenero"
        Me.Label75 = New Label() : Me.Label75.Name = "Label75"
        Me.frEditoriales = New Panel() : Me.frEditoriales.Name = "frEditoriales"
        Me.Label69 = New Label() : Me.Label69.Name = "Label69"
        Me.txtNomEditorial = New TextBox() : Me.txtNomEditorial.Name = "txtNomEditorial"
        Me.Label70 = New Label() : Me.Label70.Name = "Label70"
        Me.txtIsbn = New TextBox() : Me.txtIsbn.Name = "txtIsbn"
        Me.lblIsbn = New Label() : Me.lblIsbn.Name = "lblIsbn"
        Me.frRazas = New Panel() : Me.frRazas.Name = "frRazas"
        Me.Label71 = New Label() : Me.Label71.Name = "Label71"
        Me.txtNomRaza = New TextBox() : Me.txtNomRaza.Name = "txtNomRaza"
        Me.Label72 = New Label() : Me.Label72.Name = "Label72"
        Me.cmdNuevoCliente = New Button() : Me.cmdNuevoCliente.Name = "cmdNuevoCliente"
        Me.txtTipoImpuestoProd = New ComboBox() : Me.txtTipoImpuestoProd.Name = "txtTipoImpuestoProd"
        Me.Label73 = New Label() : Me.Label73.Name = "Label73"
        Me.cbMarca = New ComboBox() : Me.cbMarca.Name = "cbMarca"
        Me.lblMArca = New Label() : Me.lblMArca.Name = "lblMArca"
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Dock = DockStyle.Top
        Me.fr_cabecera.Height = 50
        Me.fr_cabecera.Controls.AddRange(New Control() {Me.ImagenTitulo, Me.lblTitulo})
        Me.ImagenTitulo.SetBounds(5, 5, 40, 40)
        Me.ImagenTitulo.BackColor = Color.WhiteSmoke
        Me.lblTitulo.SetBounds(55, 12, 600, 28)
        Me.lblTitulo.ForeColor = Color.WhiteSmoke
        Me.lblTitulo.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lblTitulo.Text = "Buscar"
        '
        'frHijo
        '
        Me.frHijo.BackColor = Color.FromArgb(64, 64, 64)
        Me.frHijo.Dock = DockStyle.Fill
        Me.frHijo.Controls.AddRange(New Control() {Me.frClientes, Me.frEmpleados, Me.frServicios, Me.frProductos, Me.frProveedores,
            Me.frPackServicios, Me.frPackSPA, Me.frMarca, Me.frTallas, Me.frColoresTextil, Me.frArreglos, Me.frSecciones,
            Me.frFormaPago, Me.frTemporadas, Me.frAutor, Me.frLenguas, Me.frGeneros, Me.frEditoriales, Me.frRazas,
            Me.fr_botones, Me.grid_resultado, Me.Label11, Me.Panel2})
        Panel_Filtro(Me.frClientes, Me.Label1, "Clientes", Me.Label2, "Nombre", Me.txtNombre, Me.Label3, "Apellidos", Me.txtApellidos,
            Me.Label4, "Teléfono", Me.txtTelefono, Me.Label5, "Móvil", Me.txtMovil, Me.Label6, "Código postal", Me.txtCodigo,
            Me.Label7, "Email", Me.txtEmail, Me.Label8, "DNI", Me.txtDNI, Me.Label9, "Nacimiento desde", Me.fechaDesde,
            Me.Label10, "Nacimiento hasta", Me.fechaHasta, Me.Label12, "", Nothing)
        Panel_Filtro(Me.frEmpleados, Me.Label21, "Empleados", Me.Label22, "Nombre", Me.txtNomEmp, Me.Label20, "Apellidos", Me.txtApeEmp,
            Me.Label19, "Teléfono", Me.txtTlfEmp, Me.Label18, "Móvil", Me.txtMovilEmp, Me.Label17, "Código", Me.txtCodEmp,
            Me.Label15, "DNI", Me.txtDNIEmp)
        Panel_Filtro(Me.frServicios, Me.Label31, "Servicios", Me.Label32, "Nombre", Me.txtNomServ, Me.Label14, "Código", Me.txtCodServ,
            Me.Label30, "Precio", Me.txtPrecioServ, Me.Label29, "Sección", Me.txtSecServ)
        Panel_Filtro(Me.frProductos, Me.Label27, "Productos", Me.Label28, "Nombre", Me.txtNomProd, Me.Label24, "Código", Me.txtcodProd,
            Me.Label23, "Código de barras", Me.txtCodBarrasProd, Me.Label25, "Precio", Me.txtPrecioProd, Me.Label26, "Sección", Me.txtSecProd,
            Me.Label16, "Proveedor", Me.txtProvProd, Me.Label73, "Impuesto", Me.txtTipoImpuestoProd, Me.lblIsbn, "ISBN", Me.txtIsbn,
            Me.lblMArca, "Marca", Me.cbMarca)
        Me.lblIsbn.Visible = False : Me.txtIsbn.Visible = False : Me.lblMArca.Visible = False : Me.cbMarca.Visible = False
        Panel_Filtro(Me.frProveedores, Me.Label40, "Proveedores", Me.Label41, "Nombre", Me.txtNomProv, Me.Label37, "Contacto", Me.txtContactoProv,
            Me.Label38, "Teléfono", Me.txtTlfProv, Me.Label36, "Código", Me.txtCodProv, Me.Label34, "NIF", Me.txtNIFProv)
        Panel_Filtro(Me.frPackServicios, Me.Label39, "Packs de servicios", Me.Label42, "Nombre", Me.txtNomPackS, Me.Label13, "Código", Me.txtCodigoPackS,
            Me.Label33, "Precio", Me.txtPrecioPackS, Me.Label35, "Sección", Me.cbSeccionPackS)
        Panel_Filtro(Me.frPackSPA, Me.Label46, "Packs SPA", Me.Label47, "Nombre", Me.txtNomSPA, Me.Label43, "Código", Me.txtCodSpa,
            Me.Label44, "Precio", Me.txtPrecioSPA, Me.Label45, "Sección", Me.cbSeccionSPA)
        Panel_Filtro(Me.frMarca, Me.Label52, "Marcas", Me.Label53, "Nombre", Me.txtNomMarca, Me.Label49, "Código", Me.txtCodMarca)
        Panel_Filtro(Me.frTallas, Me.Label50, "Tallas", Me.Label51, "Nombre", Me.txtNombreTalla, Me.Label48, "Descripción corta", Me.txtDescCortaTalla)
        Panel_Filtro(Me.frColoresTextil, Me.Label55, "Colores", Me.Label56, "Color", Me.txtColoresTextil)
        Panel_Filtro(Me.frArreglos, Me.Label59, "Arreglos", Me.Label60, "Nombre", Me.txtNomArreglo, Me.Label54, "Código", Me.txtcodArreglo,
            Me.Label57, "Precio", Me.txtPrecioArreglo)
        Panel_Filtro(Me.frSecciones, Me.Label58, "Secciones", Me.Label61, "Nombre", Me.txtNomSeccion)
        Panel_Filtro(Me.frFormaPago, Me.Label62, "Formas de pago", Me.Label63, "Nombre", Me.txtNomFormaPago)
        Panel_Filtro(Me.frTemporadas, Me.Label64, "Temporadas", Me.Label65, "Nombre", Me.txtNomTemporada)
        Panel_Filtro(Me.frAutor, Me.Label66, "Autores", Me.Label67, "Nombre", Me.txtNomAutor, Me.Label68, "Apellidos", Me.txtApeAutor)
        Panel_Filtro(Me.frLenguas, Me.Label76, "Lenguas", Me.Label77, "Nombre", Me.txtNomLengua)
        Panel_Filtro(Me.frGeneros, Me.Label74, "Géneros", Me.Label75, "Nombre", Me.txtNomGenero)
        Panel_Filtro(Me.frEditoriales, Me.Label69, "Editoriales", Me.Label70, "Nombre", Me.txtNomEditorial)
        Panel_Filtro(Me.frRazas, Me.Label71, "Razas", Me.Label72, "Nombre", Me.txtNomRaza)
        '
        'fr_botones
        '
        Me.fr_botones.SetBounds(10, 345, 470, 50)
        Me.fr_botones.Controls.AddRange(New Control() {Me.cmdBuscar, Me.cmdLimpiar, Me.cmdNuevoCliente, Me.cmd_Salir})
        Me.cmdBuscar.SetBounds(0, 5, 110, 40) : Me.cmdBuscar.Text = "Buscar"
        Me.cmdLimpiar.SetBounds(118, 5, 110, 40) : Me.cmdLimpiar.Text = "Limpiar"
        Me.cmdNuevoCliente.SetBounds(236, 5, 110, 40) : Me.cmdNuevoCliente.Text = "Nuevo"
        Me.cmd_Salir.SetBounds(354, 5, 110, 40) : Me.cmd_Salir.Text = "Salir"
        For Each b As Button In Me.fr_botones.Controls
            b.BackColor = Color.White
        Next
        '
        'grid_resultado
        '
        Me.grid_resultado.SetBounds(490, 10, 520, 400)
        Me.grid_resultado.AllowUserToAddRows = False
        Me.grid_resultado.AllowUserToDeleteRows = False
        Me.grid_resultado.ReadOnly = True
        Me.grid_resultado.RowHeadersVisible = False
        Me.grid_resultado.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.grid_resultado.BackgroundColor = Color.White
        Me.Label11.SetBounds(490, 415, 520, 25)
        Me.Label11.ForeColor = Color.WhiteSmoke
        '
        'Panel2: on-screen keyboard; each key's name ends with the character code it types
        '
        Me.Panel2.SetBounds(10, 445, 1000, 220)
        Dim filas()() As Button = {
            New Button() {Me.bt_letra49, Me.bt_letra50, Me.bt_letra51, Me.bt_letra52, Me.bt_letra53, Me.bt_letra54, Me.bt_letra55, Me.bt_letra56, Me.bt_letra57, Me.bt_letra48, Me.bt_letra8},
            New Button() {Me.bt_letra81, Me.bt_letra87, Me.bt_letra69, Me.bt_letra82, Me.bt_letra84, Me.bt_letra89, Me.bt_letra85, Me.bt_letra73, Me.bt_letra79, Me.bt_letra80, Me.bt_letra13},
            New Button() {Me.bt_letra65, Me.bt_letra83, Me.bt_letra68, Me.bt_letra70, Me.bt_letra71, Me.bt_letra72, Me.bt_letra74, Me.bt_letra75, Me.bt_letra76, Me.bt_letra209},
            New Button() {Me.bt_letra90, Me.bt_letra88, Me.bt_letra67, Me.bt_letra86, Me.bt_letra66, Me.bt_letra78, Me.bt_letra77, Me.bt_letra44, Me.bt_letra32}}
        For f As Integer = 0 To filas.Length - 1
            For c As Integer = 0 To filas(f).Length - 1
                Dim tecla As Button = filas(f)(c)
                Dim codigo As Integer = CInt(tecla.Name.Substring(8))
                tecla.SetBounds(5 + c * 80 + f * 20, 5 + f * 52, If(codigo < 33, 150, 75), 48)
                tecla.Text = If(codigo = 8, "Borrar", If(codigo = 13, "Intro", If(codigo = 32, "Espacio", ChrW(codigo).ToString)))
                tecla.BackColor = Color.White
                tecla.TabStop = False
                Me.Panel2.Controls.Add(tecla)
            Next
        Next
        '
        'frm_Principal
        '
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1024, 720)
        Me.Controls.Add(Me.frHijo)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frm_Principal"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Buscar"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents frHijo As Panel
    Friend WithEvents fr_botones As Panel
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents frClientes As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents bt_letra44 As Button
    Friend WithEvents bt_letra51 As Button
    Friend WithEvents bt_letra50 As Button
    Friend WithEvents bt_letra49 As Button
    Friend WithEvents bt_letra54 As Button
    Friend WithEvents bt_letra53 As Button
    Friend WithEvents bt_letra52 As Button
    Friend WithEvents bt_letra48 As Button
    Friend WithEvents bt_letra57 As Button
    Friend WithEvents bt_letra56 As Button
    Friend WithEvents bt_letra55 As Button
    Friend WithEvents bt_letra13 As Button
    Friend WithEvents bt_letra8 As Button
    Friend WithEvents bt_letra32 As Button
    Friend WithEvents bt_letra77 As Button
    Friend WithEvents bt_letra78 As Button
    Friend WithEvents bt_letra66 As Button
    Friend WithEvents bt_letra86 As Button
    Friend WithEvents bt_letra67 As Button
    Friend WithEvents bt_letra88 As Button
    Friend WithEvents bt_letra90 As Button
    Friend WithEvents bt_letra209 As Button
    Friend WithEvents bt_letra76 As Button
    Friend WithEvents bt_letra75 As Button
    Friend WithEvents bt_letra74 As Button
    Friend WithEvents bt_letra72 As Button
    Friend WithEvents bt_letra71 As Button
    Friend WithEvents bt_letra70 As Button
    Friend WithEvents bt_letra68 As Button
    Friend WithEvents bt_letra83 As Button
    Friend WithEvents bt_letra65 As Button
    Friend WithEvents bt_letra80 As Button
    Friend WithEvents bt_letra79 As Button
    Friend WithEvents bt_letra73 As Button
    Friend WithEvents bt_letra85 As Button
    Friend WithEvents bt_letra89 As Button
    Friend WithEvents bt_letra84 As Button
    Friend WithEvents bt_letra82 As Button
    Friend WithEvents bt_letra69 As Button
    Friend WithEvents bt_letra87 As Button
    Friend WithEvents bt_letra81 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents grid_resultado As DataGridView
    Friend WithEvents Label11 As Label
    Friend WithEvents cmdLimpiar As Button
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents fechaHasta As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents fechaDesde As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents txtDNI As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtMovil As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtApellidos As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents frEmpleados As Panel
    Friend WithEvents txtDNIEmp As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtCodEmp As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtMovilEmp As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtTlfEmp As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtApeEmp As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtNomEmp As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents frServicios As Panel
    Friend WithEvents txtSecServ As ComboBox
    Friend WithEvents txtCodServ As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txtNomServ As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents frProductos As Panel
    Friend WithEvents txtSecProd As ComboBox
    Friend WithEvents txtCodBarrasProd As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents txtcodProd As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents txtNomProd As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents frProveedores As Panel
    Friend WithEvents txtNIFProv As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtCodProv As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txtContactoProv As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents txtTlfProv As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents txtNomProv As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents txtPrecioProd As TextBox
    Friend WithEvents txtPrecioServ As TextBox
    Friend WithEvents txtProvProd As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents frPackServicios As Panel
    Friend WithEvents txtPrecioPackS As TextBox
    Friend WithEvents cbSeccionPackS As ComboBox
    Friend WithEvents txtCodigoPackS As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents txtNomPackS As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents frPackSPA As Panel
    Friend WithEvents txtPrecioSPA As TextBox
    Friend WithEvents cbSeccionSPA As ComboBox
    Friend WithEvents txtCodSpa As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents txtNomSPA As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents frMarca As Panel
    Friend WithEvents txtCodMarca As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents txtNomMarca As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents frTallas As Panel
    Friend WithEvents txtDescCortaTalla As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents txtNombreTalla As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents frColoresTextil As Panel
    Friend WithEvents Label55 As Label
    Friend WithEvents txtColoresTextil As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents frArreglos As Panel
    Friend WithEvents txtPrecioArreglo As TextBox
    Friend WithEvents txtcodArreglo As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents txtNomArreglo As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents frSecciones As Panel
    Friend WithEvents Label58 As Label
    Friend WithEvents txtNomSeccion As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents frFormaPago As Panel
    Friend WithEvents Label62 As Label
    Friend WithEvents txtNomFormaPago As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents frTemporadas As Panel
    Friend WithEvents Label64 As Label
    Friend WithEvents txtNomTemporada As TextBox
    Friend WithEvents Label65 As Label
    Friend WithEvents frAutor As Panel
    Friend WithEvents txtApeAutor As TextBox
    Friend WithEvents Label68 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents txtNomAutor As TextBox
    Friend WithEvents Label67 As Label
    Friend WithEvents frLenguas As Panel
    Friend WithEvents Label76 As Label
    Friend WithEvents txtNomLengua As TextBox
    Friend WithEvents Label77 As Label
    Friend WithEvents frGeneros As Panel
    Friend WithEvents Label74 As Label
    Friend WithEvents txtNomGenero As TextBox
    Friend WithEvents Label75 As Label
    Friend WithEvents frEditoriales As Panel
    Friend WithEvents Label69 As Label
    Friend WithEvents txtNomEditorial As TextBox
    Friend WithEvents Label70 As Label
    Friend WithEvents txtIsbn As TextBox
    Friend WithEvents lblIsbn As Label
    Friend WithEvents frRazas As Panel
    Friend WithEvents Label71 As Label
    Friend WithEvents txtNomRaza As TextBox
    Friend WithEvents Label72 As Label
    Friend WithEvents cmdNuevoCliente As Button
    Friend WithEvents txtTipoImpuestoProd As ComboBox
    Friend WithEvents Label73 As Label
    Friend WithEvents cbMarca As ComboBox
    Friend WithEvents lblMArca As Label
End Class
