' A label printing form that is either given an OleDb connection, disc and processor strings, a
' resizer and a language, or obtains these itself. Both constructors call AbroConexionInformes,
' read the database name, build and resize the form through lanzarPrincipal and then apply the
' translation. Last, they test the connection string against two localized texts to set
' _isSpecialConnection and swap the status message. The shared Instance property keeps a single
' form for repeated requests.
Imports System.Data.OleDb
Imports System.Reflection
Imports Utilidades

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    Private _connection As OleDbConnection
    Private _reportConnection As OleDbConnection
    Private _resizer As Redimensionar
    Private _colorizer As Colorear
    Private _initialVariables As New VariablesIniciales
    Private _disc As String
    Private _processor As String
    Private _originalWidth As Double
    Private _originalHeight As Double
    Private _language As String
    Private _discProcessor As String
    Private _databaseName As String
    Private _languages As Idiomas
    Private _lastSelectedIndex As Long
    Private _pendingCount As Integer
    ''' <summary>
    ''' Default status text, replaced in both constructors when the connection string matches either
    ''' localized text.
    ''' </summary>
    Private _statusMessage As String = AppHost.LocalizedText.GetString(1306)
    Private _isSpecialConnection As Boolean = False
    ''' <summary>
    ''' lanzarPrincipal sets this to False before InitializeComponent runs and back to True after
    ''' it.
    ''' </summary>
    Private _isInitialized As Boolean = True
    Private Shared _instance As frm_imprimiretiquetas
    Private _canModify As Boolean = True

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    Private _database As ConexionBD
    Private _dataSet As New DataSet
    Private _isBusy As Boolean = False
    Private _searchText As String = ""
    Private _selectedId As Long = -1
    Private _utilities As Utilidades1
    Private _lastCode As String
    Private _rowCount As Long = 0
    Private _lastName As String
    Private _currentPage As Integer
    Private _modelName As String
    Private _dataSourceName As String
    Private _fileName As String
    Private _labelTemplate As String
    Private _currentLabel As Etiqueta
    Private _copies As Integer = 1
    Private _selectedCount As Integer = 0
    Private _columnCount As Integer = 1
    Private _offsetX As Integer = 0
    Private _offsetY As Integer = 0
    Private _pageIndex As Integer = 0
    Private _pagesRange As String
    Private _caption As String
    Friend _initialLocation As Point
    Friend _initialSize As Size
    Private _sequenceText As String = ""
    Public secuenciaCorte As String = ""
    Public puerto As String = ""
    Private _labelIndex As Integer = 0

    ''' <summary>
    ''' _connection, _disc, _processor and _resizer are assigned before lanzarPrincipal, which reads
    ''' all four.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        _connection = conexion
        _database = New ConexionBD(_connection)
        _disc = disco
        _processor = proc
        _resizer = tamaño
        _language = idiomaTrad
        ' Plain concatenation: a disc "C" and a processor "P1" give "CP1".
        _discProcessor = _disc & _processor
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()
        ApplyTranslation()
        _lastSelectedIndex = -1
        ' The string is lowercased before both Contains tests. VB's Or evaluates both sides, and
        ' either match is enough.
        If LCase(_database._conexion.ConnectionString).Contains(AppHost.LocalizedText.GetString(623)) Or LCase(_database._conexion.ConnectionString).Contains(AppHost.LocalizedText.GetString(632)) Then
            _isSpecialConnection = True
            _statusMessage = AppHost.LocalizedText.GetString(1327)
        End If
    End Sub

    Public Sub New()
        ObtenerDisco_Procesador(_disc, _processor)
        _discProcessor = _disc & _processor
        AbroConexionInformes()
        ' _connection is taken from the opened ConexionBD. The Redimensionar built on the next
        ' lines needs it, so these steps must stay in this order.
        _database = ConexionBD.AbrirConexion()
        _connection = _database._conexion
        _databaseName = obtenerNombreBD()
        _resizer = New Redimensionar(_connection, _disc, _processor)
        lanzarPrincipal()
        ApplyTranslation()
        If LCase(_database._conexion.ConnectionString).Contains(AppHost.LocalizedText.GetString(623)) Or LCase(_database._conexion.ConnectionString).Contains(AppHost.LocalizedText.GetString(632)) Then
            _isSpecialConnection = True
            _statusMessage = AppHost.LocalizedText.GetString(1327)
        End If
    End Sub

    ''' <summary>
    ''' Only the first call uses the arguments to build the form. Every later call ignores them and
    ''' just activates the existing instance.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frm_imprimiretiquetas
        Get
            If _instance Is Nothing Then
                _instance = New frm_imprimiretiquetas(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Sub lanzarPrincipal()
        _isInitialized = False
        InitializeComponent()
        ' The colorizer is keyed by the assembly name, a localized separator and the form's full
        ' type name.
        _colorizer = New Colorear(_connection, _disc, _processor, Assembly.GetExecutingAssembly().GetName().Name & AppHost.LocalizedText.GetString(472) & Me.GetType().ToString())
        _isInitialized = True
        _colorizer.ColorearFormulario(Me)
        _resizer.ObtenerDimensiones(_originalWidth, _originalHeight)
        ' The form is resized from its designer size using the dimensions ObtenerDimensiones left
        ' in the fields. The next two lines then store the resulting size in those fields.
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _originalWidth, _originalHeight, True)
        _originalWidth = Me.Width
        _originalHeight = Me.Height
        ' Whether the form allows modification is looked up by form name through the colorizer.
        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub

End Class
