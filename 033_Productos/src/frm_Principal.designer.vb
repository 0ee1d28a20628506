<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private _licenseChecker As Utilidades.Utilidades1
    Private _segundoImpuesto As Boolean
    Private _nomPrimerImpuesto As String
    Private _dbConnection As Utilidades.ConexionBD
    Private _codeNumber As Long
    Private _currentAction As String
    Private _borderColor As System.Drawing.Color
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Secc As PanelTactil.ObjetoPanel
    Private _oleDbConnection As System.Data.OleDb.OleDbConnection
    Private _secondaryConnection As System.Data.OleDb.OleDbConnection
    Private _resizer As Utilidades.Redimensionar
    Private _colorizer As Utilidades.Colorear
    Private _diskPath As String
    Private _editCode As String
    Private _formWidth As Double
    Private _formHeight As Double
    Private _databaseName As String
    Private _idTerminal As String
    Private _categoryFilter As String
    Private _translator As Utilidades.Idiomas
    Private Shared _formInstance As frm_Principal

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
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
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optA As System.Windows.Forms.RadioButton
    Friend WithEvents optI As System.Windows.Forms.RadioButton
    Friend WithEvents optV As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtStockMinimo As System.Windows.Forms.TextBox
    Friend WithEvents txtSalida As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSegundoImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbProveedor As System.Windows.Forms.ComboBox
    Friend WithEvents cbSeccion As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigoBarras As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtEntrada As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtmargen As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCoste As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents panelSecciones As PanelTactil.PanelTactil
    Friend WithEvents panelProveedores As PanelTactil.PanelTactil
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grid_Productos As System.Windows.Forms.DataGridView
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdNuevoCodigo As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents fr_NuevoCodigo_2 As System.Windows.Forms.Panel
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarCod As System.Windows.Forms.Button
    Friend WithEvents grid_Codigos As System.Windows.Forms.DataGridView
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents fr_NuevoCodigo As System.Windows.Forms.Panel
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents codbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechacodbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents frTPV As Panel
    Friend WithEvents picColorTPV As Button
    Friend WithEvents picImagenTPV As PictureBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents frUnidadMedida As Panel
    Friend WithEvents cmbUnidad As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents lblInfoEliminando As Label
    Friend WithEvents lblInfoModificando As Label
    Friend WithEvents lblInfoAlta As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents CodigoCliente As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Precio As DataGridViewTextBoxColumn
    Friend WithEvents Stock As DataGridViewTextBoxColumn
    Friend WithEvents panelCR As GroupBox
    Friend WithEvents cmbCodImpCR As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents cmbTipoProdCR As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents cmdQuitarImagen As Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents Label33 As Label
    Friend WithEvents txtCodCabys As TextBox
    Friend WithEvents cmbCodTarifaImpuesto As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents lblDll As Label
    Friend WithEvents cmdImprimirEtiqueta As Button
    Friend WithEvents frPrecioXMedida As Panel
    Friend WithEvents txtPrecioXMedida As TextBox
    Friend WithEvents lblPrecioXMedida As Label
    Friend WithEvents Label35 As Label
End Class
