Imports BarcodeApp
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

#Region "Variables de conexión"
    Private _colorActual As String = StringTable.ReadString(23475)
    Private _esModoEdicion As Boolean = False
    Private _cargaCompleta As Boolean = False
    Private _isDirty As Boolean = False
    Private _esPrimeraVez As Boolean = False
    Private _dataSet As New DataSet
    Private _cambiosPendientes As Boolean = False
    Private _lastFilter As String = ""
    Private _posicionInicio As Long = -1
    Private _selectedKey As String = ""
    Private _colorTexto As String = ""
    Private _columnasEtiquetas As Integer = 0
    Private _marginTop As Integer = 78
    Private _filasEtiquetas As Integer = 78
    Private _pendingCode As String = ""
    Private _nombreModelo As String = ""
    Private _indiceImpresora As Integer = 38
    Private _designState As String = StringTable.ReadString(19995)


#End Region

#Region "Constructores"
    ''' <summary>
    ''' Constructor (Conexion, Disco, Procesador, Tamaño, Idioma, Lista)
    ''' </summary>
    ''' <param name="conexion">Conexión a la base de datos</param>
    ''' <param name="disco">Disco donde está la aplicación</param>
    ''' <param name="proc">Procesador donde está la aplicación</param>
    ''' <param name="tamaño">Permite redimensionar el tamaño del form al tamaño de la pantalla</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal codigolista As Integer)

        _dbConnection = conexion
        _conexionBd = New ConexionBD(_dbConnection)
        _diskName = disco
        _codigoFolio = proc
        _resizer = tamaño

        _nombreImpresora = idiomaTrad
        _indiceEtiqueta = codigolista

        ' Built only after the disk and folio values are set, so it is their plain concatenation.
        _diskProcessor = _diskName + _codigoFolio

        'Obtener conexión a la bd Informes
        AbroConexionInformes()

        ' Obtener el nombre de la bd
        _barcodeType = obtenerNombreBD()

        ' Lanzar la primera visual
        lanzarPrincipal()

        ' Runs after lanzarPrincipal because translation works on the controls that
        ' InitializeComponent creates.
        ApplyTranslation()

        _currentRecord = -1

        ' Edit mode and its colour depend only on whether the lowercased connection string
        ' contains either of two markers, so a connection string in any letter case gives the same
        ' result.
        If (LCase(_conexionBd._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(_conexionBd._conexion.ConnectionString).Contains(StringTable.ReadString(7474))) Then
            _esModoEdicion = True
            _colorActual = StringTable.ReadString(23496)
        End If
    End Sub

    Public Sub New()
        MyBase.New

        ' Fills both fields by reference from the local settings database, before anything builds
        ' paths or names from them.
        ObtenerDisco_Procesador(_diskName, _codigoFolio)
        _diskProcessor = _diskName + _codigoFolio

        'Obtener conexión a la bd Informes
        AbroConexionInformes()
        _conexionBd = ConexionBD.AbrirConexion
        _dbConnection = _conexionBd._conexion
        _dbConnection = _conexionBd._conexion
        _dbConnection = _conexionBd._conexion
        _dbConnection = _conexionBd._conexion

        ' Obtener el nombre de la bd
        _barcodeType = obtenerNombreBD()
        ' Must exist before lanzarPrincipal, which resizes the form through it.
        _resizer = New Redimensionar(_dbConnection, _diskName, _codigoFolio)
        lanzarPrincipal()

        ApplyTranslation()

        If (LCase(_conexionBd._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(_conexionBd._conexion.ConnectionString).Contains(StringTable.ReadString(7474))) Then
            _esModoEdicion = True
            _colorActual = StringTable.ReadString(23496)
        End If
    End Sub

    ''' <summary>
    ''' EL InstanceOf es para usar el formulario como si fuese una clase, como Return
    ''' </summary>
    ''' <value>formulario</value>
    ''' <returns>devuelve las proiedades del formulario con el que se llama</returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal codigolista As Integer) As frmDiseñoFolio
        Get
            ' Only the first call builds the form. Later calls ignore every argument and bring the
            ' existing window to the front.
            If _defaultInstance Is Nothing Then
                _defaultInstance = New frmDiseñoFolio(conexion, disco, proc, tamaño, idiomaTrad, codigolista)
            Else
                _defaultInstance.Activate()
            End If
            Return _defaultInstance
        End Get
    End Property
#End Region

#Region "Evento Load (InicializarControles - CargarComboBox"
    ''' <summary>
    ''' Esta variable recibe el valor True si se puede hacer o no un cambio
    ''' </summary>
    ''' <remarks></remarks>
    Private _canModify As Boolean = True

    Private _isInitialized As Boolean = True

#End Region

#Region "Cambiar Tamaño y/o Color"
    ''' <summary>
    ''' Inicializa los controles, colorea el formulario y lo ajusta al tamaño de la pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub lanzarPrincipal()
        ' Held False while the designer builds the controls and the colour helper is created, then
        ' set back to True.
        _isInitialized = False
        InitializeComponent()
        _colorTheme = New Colorear(_dbConnection, _diskName, _codigoFolio, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.ReadString(1402) & Me.GetType().ToString())
        _isInitialized = True
        _colorTheme.ColorearFormulario(Me)
        ' Scales from the designer size to the primary screen's working area, so it must follow
        ' InitializeComponent.
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
        ' Stores the size after scaling, not the designer size.
        _anchoEtiqueta = Me.Width
        _altoEtiqueta = Me.Height
        ' The modify permission is looked up by this form's Name, once per construction.
        _canModify = _colorTheme.ObtenerRestriccionModificar(Me.Name)
    End Sub
#End Region

#Region "Traducción"
    ''' <summary>
    ''' Esta función permite sacar por pantalla todos aquellos textos que sean diferentes al castellano
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyTranslation()
        ' Translation only runs when the language value passed in differs from the reference
        ' string. The parameterless constructor never sets that value.
        If _nombreImpresora <> StringTable.ReadString(7654) Then
            ' Cleared during translation, in the same way as during control creation.
            _isInitialized = False
            _idiomaSeleccionado = New Idiomas
            _idiomaSeleccionado.TraducirFormulario(_dbConnection, Me)
            _isInitialized = True
        End If
    End Sub
#End Region

#Region "Abrir Conexión Informes y Disco y Procesador"
    ''' <summary>
    ''' Preparamos la conexión a la BD aparte de Informes
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AbroConexionInformes()
        'Creamos una variable tipo String que valdrá la ruta al fichero a abrir
        Dim sCad As String = (StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489))

        'Se crea la conexión a la BD
        _dbConnectionAlt = New OleDbConnection(sCad)
    End Sub
    ''' <summary>
    ''' A través de la Base de datos, vamos a coger el Disco y el Procesador donde se encuentra almanecenada la aplicación que se está ejecuando en este momento
    ''' </summary>
    ''' <param name="disco">Variable que guardará el disco de la aplicación</param>
    ''' <param name="procesador">Variable que guardará el procesador de la aplicación</param>
    ''' <remarks></remarks>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Cleared first so that when the query returns no row, both values come back empty rather
        ' than unchanged.
        disco = ""
        procesador = ""
        'Creamos una variable tipo String que valdrá la ruta al fichero a abrir
        Dim sCad As String = (StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489))

        'Se abre la conexión a la BD
        Dim conexion As New OleDbConnection(sCad)
        conexion.Open()
        Try

        Dim conexioncdb As New ConexionBD(conexion)
        Dim Instit As System.Data.DataTableReader
        Instit = conexioncdb.ConsultaBD_DataTableReader(StringTable.ReadString(7520))

        If Not Instit.Read Then

        Else
            disco = CStr(Instit.Item(StringTable.ReadString(7581)))
            procesador = CStr(Instit.Item(StringTable.ReadString(7592)))
        End If
        Finally
        ' The connection is closed before returning, whether or not the read succeeded.
        conexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Devuelve el nombre de la conexión a la BD asignada para obtener el nombre de la unidad de trabajo
    ''' </summary>
    ''' <returns>Nombre de la base de datos sin extensión</returns>
    ''' <remarks></remarks>
    Public Function obtenerNombreBD() As String
        Dim nombrebd As String = ""

        ' Takes the data source's file name up to the first separator. If the separator is absent,
        ' the whole file name is used.
        nombrebd = Split(Path.GetFileName(_dbConnection.DataSource), StringTable.ReadString(6152))(0)

        ' For connection strings carrying either marker, the server's Database property replaces
        ' the file-based name.
        If (LCase(_dbConnection.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(_dbConnection.ConnectionString).Contains(StringTable.ReadString(7474))) Then
            nombrebd = _dbConnection.Database
        End If

        ' Upper case so callers compare names without regard to case.
        Return UCase(nombrebd)
    End Function

#End Region

#Region "Dispose"

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose. The base class is always
            ' disposed through Finally, even if this throws.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
