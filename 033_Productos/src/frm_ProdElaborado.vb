' Sets up a form for elaborated products, then colours, resizes and translates it. The form gets
' its connection, disk and processor values, resizer and language either by building them through
' Principal or from the caller. Both constructors fill those fields first, then call
' lanzarPrincipal, then CargarIdiomaSeleccionado, because both methods read the fields. Flags and
' counts come from BinaryResourceReader when the form is constructed.
Imports System.Data.OleDb
Imports Utilidades
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports App.ResourceData
Partial Public Class frm_ProdElaborado
    Inherits Form

    Dim _principal As Principal = New Principal()
    Dim _initialVariables As VariablesIniciales = New VariablesIniciales

    Private Shared _instance As frm_ProdElaborado

    ''' <summary>
    ''' Each flag is true when its integer from the resource reader is nonzero; _flagTwo is
    ''' overwritten again during preparation and translation.
    ''' </summary>
    Dim _canModify As Boolean = BinaryResourceReader.ReadInt32(12548) <> 0
    Dim _flagTwo As Boolean = BinaryResourceReader.ReadInt32(12552) <> 0
    Dim _migracion As Boolean = BinaryResourceReader.ReadInt32(12556) <> 0
    Dim _nomTienda As String = ""
    Dim _numDecimales As Integer = BinaryResourceReader.ReadInt32(12560)
    Dim _empleadoQueAbrioPrograma As Long = BinaryResourceReader.ReadInt32(12564)
    Dim _imagePath As String = ""
    Dim _bindingSourceMain As BindingSource = New BindingSource()
    Dim _bindingSourceAux As BindingSource = New BindingSource()

    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frm_ProdElaborado
        Get
            ' A new form is created and stored only while the shared field is the same object as
            ' ProdElaboradoFormSlot.Form; otherwise the stored form is brought to the front and
            ' returned.
            If _instance Is ProdElaboradoFormSlot.Form Then
                _instance = New frm_ProdElaborado(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' The connection, disk/processor values and resizer are obtained here, before lanzarPrincipal,
    ''' because colouring and resizing read them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        'Obtenemos el disco y procesador del equipo
        _principal.ObtenerDisco_Procesador(_currentUser, _companyName)
        ' The disk and processor strings are joined with no separator into one identifier.
        _diskProcessorId = _currentUser & _companyName
        _connectionSecondary = _principal.AbroConexionInformes()
        'Conexión BD
        _connection = _principal.ObtenerConexionManual()
        'Obtenemos el Nombre BD
        _databaseName = _principal.obtenerNombreBD(_connection)

        _resizer = New Redimensionar(_connection, _currentUser, _companyName)
        lanzarPrincipal()
        CargarIdiomaSeleccionado()
    End Sub

    ''' <summary>
    ''' Here every dependency comes from the calling form rather than being opened through
    ''' Principal; only the reports connection and the database name are still obtained locally.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar,
                   idiomaTrad As String)
        MyBase.New

        'Inicializamos el formulario y sus componentes
        InitializeComponent()

        'Obtenemos la conexión con la BD desde el formulario controlador
        _connection = conexion
        'Obtenemos el disco duro del ordenador donde se encuentran los archivos
        _currentUser = disco
        'Obtenemos el procesador del equipo donde esta instalado el programa que 
        'para trabajar con los archivos .accdb
        _companyName = proc
        'Obtenemos el tamaño actual del formulario y su tamaño original para poder
        'ajustarlo posteriormente
        _resizer = tamaño
        'Obtenemos el idioma que esta configurado a traducir
        _appVersion = idiomaTrad

        _diskProcessorId = _currentUser & _companyName
        _connectionSecondary = _principal.AbroConexionInformes()

        _databaseName = _principal.obtenerNombreBD(_connection)
        lanzarPrincipal()

        CargarIdiomaSeleccionado()

    End Sub

    Public Sub lanzarPrincipal()

        ' _flagTwo is set just before and just after PrepararFormulario, so code run during
        ' preparation sees the first value.
        _flagTwo = BinaryResourceReader.ReadInt32(6312) <> 0
        PrepararFormulario()
        _flagTwo = BinaryResourceReader.ReadInt32(6316) <> 0

        Dim miAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim miAssemblyName As System.Reflection.AssemblyName = miAssembly.GetName()
        Dim namespaceName As String = miAssemblyName.Name
        Dim NameSpace_BaseDatos As String = "Recursos_BaseDatos"
        Dim NameSpace_FrmName As String = Me.GetType.ToString()
        ' The colouring key is the assembly name, "Recursos_BaseDatos" and the full type name,
        ' joined with no separators; for an assembly named App this gives
        ' "AppRecursos_BaseDatosApp.frm_ProdElaborado".
        Dim frmName As String = namespaceName & NameSpace_BaseDatos & NameSpace_FrmName
        _colorizer = New Colorear(_connection, _currentUser, _companyName, frmName)

        Dim frmControlPrincipal As Form = Me
        _colorizer.ColorearFormulario(frmControlPrincipal)

        _resizer.ObtenerDimensiones(_formWidth, _formHeight)
        _resizer.CambiarTamaño(Me, Width, Height, _formWidth, _formHeight, BinaryResourceReader.ReadInt32(6320) <> 0)
        ' After resizing, the form's actual size replaces the stored dimensions, so later resizing
        ' starts from this size.
        _formWidth = Me.Width
        _formHeight = Me.Height

    End Sub

    Public Sub CargarIdiomaSeleccionado()
        ' Translation runs only when the configured language differs from the resource string, and
        ' a new Idiomas object is made on each call.
        If _appVersion <> StringResourceReader.ReadString(5565) Then

            _flagTwo = BinaryResourceReader.ReadInt32(6332) <> 0

            _languages = New Utilidades.Idiomas

            _languages.TraducirFormulario(_connection, Me)

            _flagTwo = BinaryResourceReader.ReadInt32(6336) <> 0
        End If
    End Sub

End Class
