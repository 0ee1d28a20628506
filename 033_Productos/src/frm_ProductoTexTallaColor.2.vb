' Form setup for this partial class: the constructors gather a database connection, disk and
' processor identifiers and a resizer, then run lanzarPrincipal and then CargarIdiomaSeleccionado.
' The parameterless constructor gets its connection and identifiers through a Principal instance,
' while the other takes them from the caller. Instance keeps one shared form.
Imports Utilidades
Imports ConfRegional
Imports Avisos
Imports Buscar
Imports App.ResourceData

Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"

    ''' <summary>
    ''' The constructors use this Principal object to open the report connection and read the
    ''' database name.
    ''' </summary>
    Dim _mainForm As New Principal
    Dim _initialValues As Utilidades.VariablesIniciales = New VariablesIniciales()

    ''' <summary>
    ''' Field defaults are read from binary resource data at fixed offsets while the fields
    ''' initialize, before any constructor body runs.
    ''' </summary>
    Dim _accessLevel As Integer = BinaryResourceReader.ReadInt32(34120)
    Dim _changesEnabled As Boolean = BinaryResourceReader.ReadInt32(34124) <> 0
    Dim _canModify As Boolean = BinaryResourceReader.ReadInt32(34128) <> 0
    Dim _migracion As Boolean = BinaryResourceReader.ReadInt32(34132) <> 0
    Dim _nomTienda As String = ""
    Dim _numDecimales As Integer = BinaryResourceReader.ReadInt32(34136)
    Dim _selectedSectionName As String = CStr(BinaryResourceReader.ReadInt32(34140))
    Dim _selectedColorName As String = CStr(BinaryResourceReader.ReadInt32(34144))
    Dim _filterText As String = ""
    Dim _barcodeValue As String = ""
    Dim _empleadoQueAbrioPrograma As Long = BinaryResourceReader.ReadInt32(34148)

#End Region

#Region "Form Load"
    Dim _bindingSource As New BindingSource()
    Dim _colorItems As New List(Of Object)
    Dim _sizeItems As New List(Of Object)
    Dim _editingPrice As Boolean = BinaryResourceReader.ReadInt32(34152) <> 0

    Dim _entries As New List(Of VariantEntry)

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _mainForm.ObtenerDisco_Procesador(_diskId, _loginPassword)
        ' The key is built only after ObtenerDisco_Procesador has been given both fields.
        _processorKey = String.Concat(_diskId, _loginPassword)
        _reportConnection = _mainForm.AbroConexionInformes()
        _dbConnection = _mainForm.ObtenerConexionManual()
        _currentCode = _mainForm.obtenerNombreBD(_dbConnection)
        ' The resizer is built from the connection obtained just above. The other constructor
        ' receives its resizer from the caller instead.
        _resizer = New Utilidades.Redimensionar(_dbConnection, _diskId, _loginPassword)
        ' The order matters here: the form is colored and resized first, and only then translated.
        lanzarPrincipal()
        CargarIdiomaSeleccionado()
    End Sub

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        _dbConnection = conexion
        _diskId = disco
        _loginPassword = proc
        _resizer = tamaño
        ' The language argument goes into _companyCode, which CargarIdiomaSeleccionado compares to
        ' decide whether to translate.
        _companyCode = idiomaTrad
        _processorKey = String.Concat(_diskId, _loginPassword)

        _reportConnection = _mainForm.AbroConexionInformes()
        _currentCode = _mainForm.obtenerNombreBD(_dbConnection)

        lanzarPrincipal()
        CargarIdiomaSeleccionado()

    End Sub

    'PATRON SINGLETON
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frm_ProductoTexTallaColor
        Get
            ' The arguments are used only when the form is first created. Later calls ignore them
            ' and bring the existing form to the front.
            If (_instance Is Nothing) Then
                _instance = New frm_ProductoTexTallaColor(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Sub CargarIdiomaSeleccionado()

        If _companyCode <> StringResourceReader.ReadString(5565) Then
            ' _changesEnabled is set from resource values before and after the translation, so it
            ' brackets TraducirFormulario.
            _changesEnabled = BinaryResourceReader.ReadInt32(25380) <> 0
            _languages = New Utilidades.Idiomas()
            _languages.TraducirFormulario(_dbConnection, Me)
            _changesEnabled = BinaryResourceReader.ReadInt32(25384) <> 0
        End If

    End Sub

    Public Sub lanzarPrincipal()

        ' The same bracketing of _changesEnabled surrounds cargarControladorClase.
        _changesEnabled = BinaryResourceReader.ReadInt32(25388) <> 0
        cargarControladorClase()
        _changesEnabled = BinaryResourceReader.ReadInt32(25392) <> 0

        ' The coloring key joins the assembly name, a resource separator and the form's full type
        ' name.
        _colorizer = New Utilidades.Colorear(_dbConnection, _diskId, _loginPassword, String.Concat(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, StringResourceReader.ReadString(5562), Me.GetType.ToString))
        _colorizer.ColorearFormulario(Me)

        _resizer.ObtenerDimensiones(_baseWidth, _baseHeight)

        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _baseWidth, _baseHeight, BinaryResourceReader.ReadInt32(25396) <> 0)

        ' After scaling, the base size becomes the form's actual size, so any later resize starts
        ' from the scaled dimensions.
        _baseWidth = Me.Width
        _baseHeight = Me.Height

    End Sub

#End Region

End Class 'Fin de la clase
