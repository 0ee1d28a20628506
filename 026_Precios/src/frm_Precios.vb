' Declares the fields of a Windows Forms form class marked as designer generated. They cover two
' OLE DB connections, helper objects from the imported libraries, a language object and a shared
' slot for a form instance, plus the controls: price, cost and margin text boxes, option buttons,
' a tax grid and a progress bar. The private fields are declared with Dim, so only members of this
' class can reach them. Nothing is assigned here, so every field starts as Nothing, False or 0.0
' until other code sets it.
Imports Utilidades
Imports PanelTactil
Imports Avisos
Imports System.Data.OleDb
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Precios
    Inherits System.Windows.Forms.Form

#Region "Variables y tipos"

    ''' <summary>
    ''' Both connections start as Nothing. Keeping two separate OleDbConnection objects lets two
    ''' connections be open at the same time, each with its own state and transactions.
    ''' </summary>
    Dim _dbConnection As OleDbConnection
    Dim _connectionSecondary As OleDbConnection

    Dim _resizer As Redimensionar

    Dim _colorer As Colorear

    ''' <summary>
    ''' These strings start as Nothing, not as empty strings, so code that concatenates or compares
    ''' them before they are set must allow for Nothing.
    ''' </summary>
    Dim _diskName As String

    Dim _licenseHash As String

    ''' <summary>
    ''' Declared as Double so that sizes stored here can take part in fractional arithmetic without
    ''' integer truncation; both start at 0.0.
    ''' </summary>
    Dim _baseWidth As Double

    Dim _baseHeight As Double

    Dim _dataSourcePath As String

    Dim _connectionKey As String

    Dim _databaseName As String

    Dim _languages As Idiomas

    ''' <summary>
    ''' Shared, so this one slot belongs to the class rather than to any form object, and every
    ''' instance sees the same value; it is Nothing until assigned.
    ''' </summary>
    Private Shared _instance As frm_Precios

    ''' <summary>
    ''' Typed as IContainer, which can hold components such as the Timer declared below so that they
    ''' are disposed together with the container.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch the controls
    ''' directly. Friend WithEvents lets handlers attach to it through Handles clauses, and the same
    ''' holds for every control declared after it.
    ''' </summary>
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents txtCoste As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdImpuesto As System.Windows.Forms.Button
    Friend WithEvents cmdServicios As System.Windows.Forms.Button
    Friend WithEvents cmdProductos As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optXProv As System.Windows.Forms.RadioButton
    Friend WithEvents optTodosProv As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optSinRedondeo As System.Windows.Forms.RadioButton
    Friend WithEvents optConRedondeo As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMargen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblProv As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared with a type from the imported touch-panel library, so its events are wired through
    ''' WithEvents in the same way as the standard controls.
    ''' </summary>
    Friend WithEvents panelProveedores As PanelTactil.PanelTactil
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents frCambio As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNuevo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtOrigen As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two column fields that follow are also declared separately, so code can refer to those
    ''' columns by name rather than by index.
    ''' </summary>
    Friend WithEvents gridImpuestos As System.Windows.Forms.DataGridView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents frProgreso As System.Windows.Forms.Panel
    ''' <summary>
    ''' A ProgressBar accepts values only between its Minimum and Maximum, and setting Value outside
    ''' that range throws.
    ''' </summary>
    Friend WithEvents BarraCambio As System.Windows.Forms.ProgressBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSeleccion As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents frMargen As System.Windows.Forms.Panel
    Friend WithEvents frPrecio As System.Windows.Forms.Panel
    Friend WithEvents frCoste As System.Windows.Forms.Panel
    Friend WithEvents Group_Panel1 As System.Windows.Forms.GroupBox
    Friend WithEvents group_frImpuestos As System.Windows.Forms.GroupBox
    Friend WithEvents Group_frProveedores As System.Windows.Forms.GroupBox
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents DllLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Starts False until set.
    ''' </summary>
    Dim _flagValue1 As Boolean

    Dim _currencySymbol As String

    Dim _database As ConexionBD

    ''' <summary>
    ''' Declared WithEvents like the controls above, so handlers can attach to it through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel

End Class
