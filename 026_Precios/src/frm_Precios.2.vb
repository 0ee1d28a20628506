' Builds the prices form and ties it to the database connection, colouring, resizing and
' translation helpers. Both constructors fill the shared state first: the connection and its
' wrapper, the disk and processor strings, the resizer and the language. Only then do they call
' lanzarPrincipal, which depends on the connection and the resizer. The parameterless constructor
' reads the disk and processor from the local Jet database and the language from a query. The
' Instance property keeps a single form and reuses it on later calls.
Imports System.Data.OleDb
Imports Utilidades

Partial Public Class frm_Precios
    Inherits Form

#Region "VARIABLES"

    Private _defaultTaxIndex As Integer = 1
    Private _flagEnabled As Boolean = False
    Private _pendingMessage As String = ""
    Private _lastId As Long = 0
    Private _lastStatus As String = ""
    Private _labelText As String = ""

#End Region

#Region "CREACION FORMULARIO"

    'Constructor
    Public Sub New(conexion As OleDbConnection,
                   disco As String,
                   proc As String,
                   tamaño As Redimensionar,
                   idiomaTrad As String)

        ' Inicializar variables globales
        _dbConnection = conexion
        _database = New ConexionBD(_dbConnection)
        _diskName = disco
        _licenseHash = proc
        _resizer = tamaño
        _dataSourcePath = idiomaTrad
        ' The key is the disk string directly followed by the processor string.
        _connectionKey = _diskName & _licenseHash
        ' This must come after _dbConnection and _database are set, because obtenerNombreBD reads
        ' both.
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()

    End Sub

    'Constructor por defecto
    Public Sub New()

        ObtenerDisco_Procesador(_diskName, _licenseHash)
        _database = ConexionBD.AbrirConexion()
        _dbConnection = _database._conexion
        _resizer = New Redimensionar(_dbConnection, _diskName, _licenseHash)
        _databaseName = obtenerNombreBD()
        _dataSourcePath = "spanish"
        _connectionKey = _diskName & _licenseHash
        Dim dato As DataTableReader = _database.ConsultaBD_DataTableReader(sqlBytesIdioma)
        ' If the query returns no row, or the column is null, the language stays "spanish".
        If dato.Read() Then _dataSourcePath = IIf(IsDBNull(dato("frasesidioma")), "spanish", dato("frasesidioma"))
        lanzarPrincipal()

    End Sub

    'Propiedad para lanzar una única instancia de la clase
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frm_Precios
        Get
            ' Once a form exists, the arguments of later calls are ignored and the existing form
            ' is only brought forward.
            If _instance Is Nothing Then
                _instance = New frm_Precios(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Sub lanzarPrincipal()

        'Dimensionamos y cargamos pantalla
        InitializeComponent()

        'Colorear pantalla
        _colorer = New Colorear(_dbConnection, _diskName, _licenseHash,
                                System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())
        _colorer.ColorearFormulario(Me)

        'Redimensionar Formulario
        _resizer.ObtenerDimensiones(_baseWidth, _baseHeight)
        ' The form is scaled from the stored base size, and the base is then overwritten with the
        ' scaled size.
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _baseWidth, _baseHeight)
        _baseWidth = Me.Width
        _baseHeight = Me.Height

        'Traducimos el formulario
        ApplyTranslation()

    End Sub

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        'Inicializar Variables
        disco = ""
        procesador = ""
        ' The disk and processor are cleared first, so they stay empty if no row is found. The
        ' connection is opened before the Try, so an open failure propagates without reaching the
        ' Finally.
        Dim strProveedor = "provider=microsoft.jet.oledb.4.0;data source=" & Application.StartupPath &
                            constantesSql.RUTA_BASEDATOS
        Dim conexionDatos As New OleDbConnection(strProveedor)
        conexionDatos.Open()
        Dim dato As DataTableReader = Nothing
        Try
        Dim c As New ConexionBD(conexionDatos)
        dato = c.ConsultaBD_DataTableReader(constantesSql.SQL_OBTENER_DISCO_Y_PRO)
        If dato.Read Then
            disco = dato("Disco_duro")
            procesador = dato("Procesador")
        End If
        Finally
            ' The Finally closes the reader and the connection even when the query throws.
            If dato IsNot Nothing Then dato.Close()
            conexionDatos.Close()
        End Try
    End Sub

    Private Sub ApplyTranslation()

        ' Both sides are trimmed, so padding in the stored language name does not trigger a
        ' translation.
        If _dataSourcePath.Trim <> constantesSql.SPANISH.Trim Then
            _languages = New Idiomas
            _languages.TraducirFormulario(_dbConnection, Me)
        End If

    End Sub

    Public Sub AbroConexionInformes()
        Dim strProveedor =
                "provider=microsoft.jet.oledb.4.0;data source=" & Application.StartupPath & constantesSql.RUTA_BASEDATOS
        ' The connection is only created here; it is not opened.
        _connectionSecondary = New OleDbConnection(strProveedor)
    End Sub

    Private Sub ConnectMainDatabase()
        Dim strProveedor =
                "provider=microsoft.jet.oledb.4.0;data source=" & constantesSql.RUTA_SQLPRECIOS
        ' This replaces the shared connection with one to the prices database, and any error while
        ' opening reaches the caller.
        _dbConnection = New OleDbConnection(strProveedor)
        Try
            _dbConnection.Open()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""
        ' The name is the file name of the data source, cut at the first separator.
        nombreBD = Split(System.IO.Path.GetFileName(_dbConnection.DataSource),
                         constantesSql.ACTUALIZAR_APLICACION_PUNTO)(0)
        ' If either marker appears in the lower-cased connection string, the connection's Database
        ' value is used instead. The result is upper-cased in both cases.
        If LCase(_database._conexion.ConnectionString).Contains(constantesSql.ACCESSCONF) Or
           LCase(_database._conexion.ConnectionString).Contains(constantesSql.ACCESSDATA) Then _
            nombreBD = _dbConnection.Database
        Return UCase(nombreBD)
    End Function

#End Region

End Class
