' Builds a client history form that stores an open OleDb connection with its setup values and then
' fills an observations grid. Field initializers take their defaults from resolved numeric and
' string constants. The constructor overrides some of those defaults with its arguments, or
' depending on the connection string. It then calls, in a fixed order, the steps that open the
' report connection, read the database name, run lanzarPrincipal and refresh the observations
' grid. Designer-style WithEvents fields hold the panels, buttons, date pickers and grids.
Imports Utilidades.FuncionesVarias
Imports Utilidades
Imports PanelTactil
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Utilidades.ConexionBD

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the connection exactly as passed in; the constructor also wraps it in _dbConnection,
    ''' and the connection-string check reads it back through that wrapper.
    ''' </summary>
    Private _conexion As OleDbConnection
    Private _reportConnection As OleDbConnection
    Private _resizer As Redimensionar
    Private _colorizer As Utilidades.Colorear
    Private _initialValues As New Utilidades.VariablesIniciales
    Private _diskId As String
    Private _giftCardSuffix As String
    Private _baseScale As Double
    Private _formHeight As Double
    Private _empleadoActual As String
    ''' <summary>
    ''' Plain concatenation of _diskId followed by _giftCardSuffix with no separator, so "C" and
    ''' "01" give "C01".
    ''' </summary>
    Private _connectionKey As String
    Private _databaseName As String
    Private _languages As Utilidades.Idiomas
    Private _bonosFilter As String = ""
    ''' <summary>
    ''' Field initializers run before the constructor body, so this resolved default is always
    ''' replaced by the migracionCliente argument.
    ''' </summary>
    Private _allowEdit As Boolean = CBool(App.IntConstants.ResolveInt(6584))
    Private _dbConnection As ConexionBD
    Private _bonoNumber As Long
    ''' <summary>
    ''' The constructor assigns codigoEmpleado here only after lanzarPrincipal has run, so any code
    ''' that lanzarPrincipal reaches still sees this initializer value.
    ''' </summary>
    Private _empleadoId As Long = App.IntConstants.ResolveInt(6588)
    ''' <summary>
    ''' Default format; the constructor switches it to another resolved string when the connection
    ''' string matches either of two resolved markers.
    ''' </summary>
    Private _dateFormat As String = App.StringTable.ResolveString(20932)
    ''' <summary>
    ''' Can be replaced alongside _dateFormat by the same connection-string check in the
    ''' constructor.
    ''' </summary>
    Private _optionEnabled As Boolean = CBool(App.IntConstants.ResolveInt(6592))

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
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
    Friend WithEvents frObservaciones As System.Windows.Forms.Panel
    Friend WithEvents frModObsCaja As System.Windows.Forms.Panel
    Friend WithEvents frModObs As System.Windows.Forms.Panel
    Friend WithEvents txtobs As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancelarMod As System.Windows.Forms.Button
    Friend WithEvents cmdAceptarMod As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents cmdNuevaObservacion As System.Windows.Forms.Button
    Friend WithEvents lb_Observaciones As System.Windows.Forms.DataGridView
    Friend WithEvents cmdModificarObservacion As System.Windows.Forms.Button
    Friend WithEvents cmd_Consumo As System.Windows.Forms.Button
    Friend WithEvents cmd_Observaciones As System.Windows.Forms.Button
    Friend WithEvents cldHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cldDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNomCliente As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents gridConsumo As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBonos As System.Windows.Forms.Button
    Friend WithEvents PanelConsumo As System.Windows.Forms.Panel
    Friend WithEvents cmdTickets As System.Windows.Forms.Button
    Friend WithEvents cmdFacturas As System.Windows.Forms.Button
    Friend WithEvents numFac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumAbono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumTRegalo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumConsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaConsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unidades As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemconsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents empleadoconsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precioconsumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents caracteristicaventa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImpFactura As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ImpTicket As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' Public printing settings start at empty strings or resolved defaults, and callers can
    ''' overwrite them after construction.
    ''' </summary>
    Public impresoraTicket As String = ""
    Public numCaracteresImp As Integer = App.IntConstants.ResolveInt(6596)
    Public imprimirticket As Boolean = CBool(App.IntConstants.ResolveInt(6600))
    Public abrirCajetin As Boolean = CBool(App.IntConstants.ResolveInt(6604))
    Public secuenciaCorte As String = ""
    Public puerto As String = ""
    Public NumDecimales As Integer = App.IntConstants.ResolveInt(6608)
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    Private _autoPrintEnabled As Boolean = CBool(App.IntConstants.ResolveInt(6612))
    Private _autoRefresh As Boolean = CBool(App.IntConstants.ResolveInt(6616))
    ''' <summary>
    ''' Has no initializer, so it starts as False.
    ''' </summary>
    Private _pendingRefresh As Boolean
    Private _defaultText As String = App.StringTable.ResolveString(36230)

    ''' <summary>
    ''' Arguments are stored first, so the helper calls further down can read them from fields.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, _
                  ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal nomTiendaCliente As String, ByVal migracionCliente As Boolean, ByVal codigoEmpleado As Long, ByVal codigoCliente As Long)
        _conexion = conexion
        _dbConnection = New ConexionBD(_conexion)
        _diskId = disco
        _giftCardSuffix = proc
        _resizer = tamaño
        ' The idiomaTrad argument is stored in _empleadoActual as given.
        Me._empleadoActual = idiomaTrad
        ' nomTiendaCliente replaces the empty-string default of _bonosFilter.
        Me._bonosFilter = nomTiendaCliente
        Me._allowEdit = migracionCliente
        Me._connectionKey = _diskId & _giftCardSuffix

        ' Runs before obtenerNombreBD, so the report connection step has already run when the
        ' database name is read.
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()

        lanzarPrincipal()

        ' These two assignments come after lanzarPrincipal and before RefreshObservationGrid, so
        ' only the grid refresh and later code see the constructor's client and employee codes.
        Me._bonoNumber = codigoCliente
        Me._empleadoId = codigoEmpleado
        ' LCase lowercases only the connection string, so a resolved marker containing uppercase
        ' letters can never match. Or evaluates both Contains calls even when the first already
        ' matches.
        If LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(324)) Or LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(333)) Then
            _optionEnabled = CBool(App.IntConstants.ResolveInt(6620))
            _dateFormat = App.StringTable.ResolveString(20953)
        End If

        ' Runs last, after every constructor assignment and the connection-string override, so the
        ' grid is filled with the final field values.
        Call RefreshObservationGrid()
    End Sub

End Class
