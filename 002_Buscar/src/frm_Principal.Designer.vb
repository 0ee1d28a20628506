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
