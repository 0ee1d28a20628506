Imports System.Data.OleDb
Imports App.ResourceData

Partial Public Class frm_ProductoLibro
    Inherits System.Windows.Forms.Form

    Dim _principal As New Principal 'Creamos una variable de la clase "Principal", que vamos a utilizar para ejecutar sus métodos.
    'Declaramos las variables
    Dim _initialValues As New Utilidades.VariablesIniciales 'Creamos una variable de la clase "VariablesIniciales", que vamos a utilizar para importar sus variables y métodos.
    Private Shared _activeInstance As frm_ProductoLibro
    Dim _allowChangeMode As Boolean = BinaryResourceReader.ReadInt32(19180) <> 0
    Dim _canModify As Boolean = BinaryResourceReader.ReadInt32(19184) <> 0
    Dim _migracion As Boolean = BinaryResourceReader.ReadInt32(19188) <> 0
    Dim _nomTienda As String = ""
    Dim _numDecimales As Integer = BinaryResourceReader.ReadInt32(19192)
    Dim _titleText As String = CStr(BinaryResourceReader.ReadInt32(19196))
    Dim _previousCode As String = CStr(BinaryResourceReader.ReadInt32(19200))
    Dim _filterText As String = ""
    Dim _sizeText As String = ""
    Dim _empleadoQueAbrioPrograma As Long = BinaryResourceReader.ReadInt32(19204)
    Dim _productBindingSource As New BindingSource()
    Dim _itemsList As New List(Of Object)
    Dim _pendingItems As New List(Of Object)
    Dim _isDirty As Boolean = BinaryResourceReader.ReadInt32(19208) <> 0
    Dim _books As List(Of BookRecord) = New List(Of BookRecord)

    Public Sub New() 'Hacemos un "Constructor Vacío" por si arranca sin conexiones definidas 

        InitializeComponent()

        _principal.ObtenerDisco_Procesador(_userName, _authCode)
        ' The data key is built only after ObtenerDisco_Procesador, from the values _userName and
        ' _authCode then hold.
        _initialDataKey = String.Concat(_userName, _authCode)
        _reportConnection = _principal.AbroConexionInformes()
        _connection = _principal.ObtenerConexionManual()
        _buttonConfigKey = _principal.obtenerNombreBD(_connection)
        ' The resizer is created before lanzarPrincipal, which calls it.
        _resizer = New Utilidades.Redimensionar(_connection, _userName, _authCode)

        lanzarPrincipal()

        CargarIdiomaSeleccionado() 'Traducimos el Formulario

    End Sub

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)  'Constructor al que hay que pasarle la conexion

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _connection = conexion
        _userName = disco
        _authCode = proc
        _resizer = tamaño
        _authToken = idiomaTrad

        _initialDataKey = String.Concat(_userName, _authCode)
        _reportConnection = _principal.AbroConexionInformes()
        ' obtenerNombreBD reads _connection, so it must come after the connection is assigned.
        _buttonConfigKey = _principal.obtenerNombreBD(_connection)

        lanzarPrincipal()

        CargarIdiomaSeleccionado() 'Traducimos el Formulario

    End Sub

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_ProductoLibro
        Get

            ' A new form is built only when the shared field is the same object as
            ' ProductoLibroFormSlot.Form; otherwise the open one is activated and returned, so
            ' repeated calls reuse one window.
            If _activeInstance Is ProductoLibroFormSlot.Form Then
                _activeInstance = New frm_ProductoLibro(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _activeInstance.Activate()
            End If

            Return _activeInstance

        End Get
    End Property

#Region "Funciones"

    'Funcion para traducir el formulario
    Sub CargarIdiomaSeleccionado()

        If _authToken <> StringResourceReader.ReadString(5565) Then 'Si es diferente de español entra para traducir, sino no.
            _allowChangeMode = BinaryResourceReader.ReadInt32(12596) <> 0
            _languages = New Utilidades.Idiomas
            _languages.TraducirFormulario(_connection, Me)
            _allowChangeMode = BinaryResourceReader.ReadInt32(12600) <> 0
        End If

    End Sub

    ''' <summary>
    ''' Needs _connection, _userName, _authCode and _resizer already set, because painting,
    ''' colouring and resizing all read them.
    ''' </summary>
    Sub lanzarPrincipal()

        _allowChangeMode = BinaryResourceReader.ReadInt32(12604) <> 0
        pintaFormulario()
        _allowChangeMode = BinaryResourceReader.ReadInt32(12608) <> 0
        ' The colour key joins the assembly name and this form's type name, so renaming either
        ' changes the key passed to Colorear.
        _colorer = New Utilidades.Colorear(_connection, _userName, _authCode, String.Concat(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, StringResourceReader.ReadString(5562), Me.GetType().ToString()))
        _colorer.ColorearFormulario(Me)
        _resizer.ObtenerDimensiones(_savedWidth, _savedHeight)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _savedWidth, _savedHeight, BinaryResourceReader.ReadInt32(12612) <> 0)
        ' After resizing, the fields are overwritten with the real form size, so from here on they
        ' hold the current size, not the stored one.
        _savedWidth = Me.Width
        _savedHeight = Me.Height

    End Sub

#End Region

End Class
