<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

    Dim _connection As OleDb.OleDbConnection
    Dim _connectionSecondary As System.Data.OleDb.OleDbConnection
    Dim _resizer As Utilidades.Redimensionar
    Dim _colorizer As Utilidades.Colorear
    Dim _currentUser As String
    Dim _companyName As String
    Dim _formWidth As Double
    Dim _formHeight As Double
    Dim _appVersion As String
    Dim _diskProcessorId As String
    Dim _databaseName As String
    Dim _languages As Utilidades.Idiomas

    Private _components As System.ComponentModel.IContainer

    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents fr_NuevoCodigo_2 As System.Windows.Forms.Panel
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarCod As System.Windows.Forms.Button
    Friend WithEvents grid_Codigos As System.Windows.Forms.DataGridView
    Friend WithEvents codbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechacodbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdNuevoCodigo As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents ChildPanel As System.Windows.Forms.Panel
    Friend WithEvents cmbUnidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents frCaracteristicas As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtStockMinimo As System.Windows.Forms.TextBox
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents frPrecio As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSegundoImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCoste As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtmargen As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chMostrarEnCaja As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents optPeso As System.Windows.Forms.RadioButton
    Friend WithEvents optUnidades As System.Windows.Forms.RadioButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents bt_botonSig As System.Windows.Forms.Button
    Friend WithEvents bt_botonAnt As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblEjemploColor As System.Windows.Forms.Label
    Friend WithEvents picImagen As System.Windows.Forms.PictureBox
    Friend WithEvents cbSeccion As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigoBarras As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents frGrids As System.Windows.Forms.Panel
    Friend WithEvents frCantidad As System.Windows.Forms.Panel
    Friend WithEvents cmdAceptarCantidad As System.Windows.Forms.Button
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblUnidades As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gridIngredientes As System.Windows.Forms.DataGridView
    Friend WithEvents grid_Productos As System.Windows.Forms.DataGridView
    Friend WithEvents CodigoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents gridIngDisponibles As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitIngDisponibles As System.Windows.Forms.Label
    Friend WithEvents codclienteIngrediente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreIngrediente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codingrediente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unidadmedida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents frIngredientes As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents codclienteIng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreIng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CantidadIng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigoIngrediente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.Label
    Friend WithEvents txtSalida As System.Windows.Forms.Label
    Friend WithEvents txtEntrada As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtBuscaNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtBuscaCod As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label

    Private _dbConnection As Utilidades.ConexionBD

#Disable Warning BC40008 ' El tipo o el miembro están obsoletos.
    Private _licenseChecker As Utilidades.Utilidades1
#Enable Warning BC40008 ' El tipo o el miembro están obsoletos.

#Region "Variables de instancia"

    Private _segundoImpuesto As Boolean
    Private _nomPrimerImpuesto As String
    Private _productId As Int64
    Private _editMode As String

#End Region

End Class
