<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_disenoetiquetas
    Inherits System.Windows.Forms.Form

    Private _utilities As Utilidades.Utilidades1
    Private _isLoading As Boolean
    Private _isDirty As Boolean
    Private _isPreviewing As Boolean
    Private _dbConnection As Utilidades.ConexionBD
    Private _dataSet As System.Data.DataSet
    Private _hasChanges As Boolean
    Private _designName As String
    Private _selectedId As Long
    Private _selectedCode As String
    Private _isEditing As Boolean
    Private _isNewRecord As Boolean
    Private _totalRecords As Long
    Private _tempText As String
    Private _printerName As String
    Private _templateText As String
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    Private _fieldCount As Integer
    Private _columnCount As Integer
    Private _rowCount As Integer
    Private _sizeText As String
    Private _marginText As String
    Private _pageIndex As Integer
    Private _recordId As Long
    Friend WithEvents objpanel_Imp As PanelTactil.ObjetoPanel
    Private _printerSetting As String
    Private _layoutText As String
    Private _dataPath As String
    Private _accessConnection As System.Data.OleDb.OleDbConnection
    Private _backupConnection As System.Data.OleDb.OleDbConnection
    Private _resizer As Utilidades.Redimensionar
    Private _colorizer As Utilidades.Colorear
    Private _initialVariables As Utilidades.VariablesIniciales
    Private _searchText As String
    Private _filterText As String
    Private _marginTop As Double
    Private _marginLeft As Double
    Private _colorName As String
    Private _sizeName As String
    Private _nameText As String
    Private _languages As Utilidades.Idiomas
    Private _elapsedTicks As Long
    Private _lineCount As Integer
    Private _priceText As String
    Private _isInitialized As Boolean
    Private Shared _instance As frm_disenoetiquetas
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel_datos As System.Windows.Forms.Panel
    Friend WithEvents txt_f As System.Windows.Forms.TextBox
    Friend WithEvents txt_e As System.Windows.Forms.TextBox
    Friend WithEvents txt_d As System.Windows.Forms.TextBox
    Friend WithEvents txt_c As System.Windows.Forms.TextBox
    Friend WithEvents txt_b As System.Windows.Forms.TextBox
    Friend WithEvents txt_a As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_anchoetiqueta As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_etixcol As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_altoetiqueta As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_etiqxfila As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bt_on_pvp As Etiquetas.btnOnOff
    Friend WithEvents bt_on_codigobarras As Etiquetas.btnOnOff
    Friend WithEvents bt_on_color As Etiquetas.btnOnOff
    Friend WithEvents bt_on_talla As Etiquetas.btnOnOff
    Friend WithEvents bt_on_nombre As Etiquetas.btnOnOff
    Friend WithEvents cmdGuardarDiseño As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents check_talla_cen As System.Windows.Forms.CheckBox
    Friend WithEvents check_color_cen As System.Windows.Forms.CheckBox
    Friend WithEvents check_codigo_cen As System.Windows.Forms.CheckBox
    Friend WithEvents check_pvp_cen As System.Windows.Forms.CheckBox
    Friend WithEvents check_nombre_cen As System.Windows.Forms.CheckBox
    Friend WithEvents check_talla_neg As System.Windows.Forms.CheckBox
    Friend WithEvents check_color_neg As System.Windows.Forms.CheckBox
    Friend WithEvents check_codigo_neg As System.Windows.Forms.CheckBox
    Friend WithEvents check_pvp_neg As System.Windows.Forms.CheckBox
    Friend WithEvents check_nombre_neg As System.Windows.Forms.CheckBox
    Friend WithEvents txt_nombreetiqueta As System.Windows.Forms.TextBox
    Friend WithEvents lb_nombreetiqueta As System.Windows.Forms.Label
    Friend WithEvents bt_imprimir As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents bt_probar As System.Windows.Forms.Button
    Friend WithEvents txt_anchopapel As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_altopapel As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Group_impresora As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Group_tamano As System.Windows.Forms.GroupBox
    Friend WithEvents Group_margenes As System.Windows.Forms.GroupBox
    Friend WithEvents Group_diseno As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodBarras As System.Windows.Forms.TextBox
    Friend WithEvents txtLinea_color As System.Windows.Forms.TextBox
    Friend WithEvents txtLinea_talla As System.Windows.Forms.TextBox
    Friend WithEvents txtLinea_nombre As System.Windows.Forms.TextBox
    Friend WithEvents Group_datos As System.Windows.Forms.GroupBox
    Friend WithEvents lb_impresora As System.Windows.Forms.Label
    Friend WithEvents cmd_modificar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_impresoras As PanelTactil.PanelTactil
    Friend WithEvents SubInformesTableAdapter1 As InformesDataSetTableAdapters.SubInformesTableAdapter
    Friend WithEvents lb_codigoetiqueta As System.Windows.Forms.Label
    Friend WithEvents fr_horizontal As System.Windows.Forms.Panel
    Friend WithEvents txtLinea_pvp As System.Windows.Forms.TextBox
End Class
