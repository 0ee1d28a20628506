' Builds a product form and prepares it for display: it gets a database connection, disk and
' processor strings, a resizer and a language, then creates the controls, colours and resizes
' them, and translates them when needed. Both constructors fill the shared fields first and then
' call lanzarPrincipal followed by CargarIdiomaSeleccionado. Instance keeps one open form and
' reuses it while _closingResult no longer refers to ProductoTexGenericoFormSlot.Form.
Imports System.Data.OleDb
Imports Utilidades
Imports App.ResourceData


Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

    ' instancia al formulario principal de la app
    Dim PrincipalLogic As New Principal

    ' la conexion

    ' construye los controles del formulario por el idioma selecionado por el usuario

    ' redimensiona los controles del formulario

    ' colorea los controles del formulario

    Dim InitialVariables As New Utilidades.VariablesIniciales

    ' instancia al formulario private

    Dim _isEditing As Boolean = BinaryResourceReader.ReadInt32(25308) <> 0
    Dim _canModify As Boolean = BinaryResourceReader.ReadInt32(25312) <> 0
    Dim _migracion As Boolean = BinaryResourceReader.ReadInt32(25316) <> 0
    Dim _nomTienda As String = ""
    Dim _numDecimales As Integer = BinaryResourceReader.ReadInt32(25320)
    Dim _reportTitle As String = CStr(BinaryResourceReader.ReadInt32(25324))
    Dim _reportSubtitle As String = CStr(BinaryResourceReader.ReadInt32(25328))
    Dim _searchText As String = ""
    Dim _previousName As String = ""
    Dim _empleadoQueAbrioPrograma As Long = BinaryResourceReader.ReadInt32(25332)
    Dim _bindingSource As New BindingSource
    Dim _loadedRows As New List(Of Object)
    Dim _changedRows As New List(Of Object)
    Dim _isReadOnly As Boolean = BinaryResourceReader.ReadInt32(25336) <> 0
    Dim _productItems As New List(Of ProductItem)

    ''' <summary>
    ''' Finds its own disk, processor, connections and resizer, so all of these are set before
    ''' lanzarPrincipal uses _connection and _resizer.
    ''' </summary>
    Public Sub New()
        PrincipalLogic.ObtenerDisco_Procesador(Disk, Processor)
        ProcessorInfo = Disk & Processor
        ReportsConnection = PrincipalLogic.AbroConexionInformes()
        _connection = PrincipalLogic.ObtenerConexionManual()
        DatabaseName = PrincipalLogic.obtenerNombreBD(_connection)
        _resizer = New Utilidades.Redimensionar(_connection, Disk, Processor)
        lanzarPrincipal()
        CargarIdiomaSeleccionado()
    End Sub

    ''' <summary>
    ''' Uses the caller's connection, resizer and language instead of opening new ones, and sets
    ''' SelectedLanguage, which the parameterless constructor leaves unset.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        _connection = conexion
        Disk = disco
        Processor = proc
        _resizer = tamaño
        SelectedLanguage = idiomaTrad
        ProcessorInfo = Disk & Processor
        ReportsConnection = PrincipalLogic.AbroConexionInformes()
        DatabaseName = PrincipalLogic.obtenerNombreBD(_connection)
        lanzarPrincipal()
        CargarIdiomaSeleccionado()
    End Sub

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_ProductoTexGenerico
        Get
            ' A new form is built only while the slot still holds
            ' ProductoTexGenericoFormSlot.Form; otherwise the existing form is brought forward and
            ' the arguments are ignored.
            If _closingResult Is ProductoTexGenericoFormSlot.Form Then
                _closingResult = New frm_ProductoTexGenerico(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _closingResult.Activate()
            End If
            Return _closingResult
        End Get
    End Property

    Public Sub CargarIdiomaSeleccionado()
        ' Translation runs only when the selected language differs from the resource string, and
        ' _isEditing is set before and after TraducirFormulario.
        If SelectedLanguage <> StringResourceReader.ReadString(5565) Then
            _isEditing = BinaryResourceReader.ReadInt32(19252) <> 0
            LanguageService = New Utilidades.Idiomas
            LanguageService.TraducirFormulario(_connection, Me)
            _isEditing = BinaryResourceReader.ReadInt32(19256) <> 0
        End If
    End Sub

    Public Sub lanzarPrincipal()
        _isEditing = BinaryResourceReader.ReadInt32(19260) <> 0
        InitializeComponent()
        ' InitializeComponent has to run first, because colouring and resizing work on the
        ' controls it creates.
        _isEditing = BinaryResourceReader.ReadInt32(19264) <> 0
        _colorer = New Utilidades.Colorear(_connection, Disk, Processor, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringResourceReader.ReadString(5562) & Me.GetType().ToString())
        _colorer.ColorearFormulario(Me)
        _resizer.ObtenerDimensiones(FormWidth, FormHeight)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, FormWidth, FormHeight, BinaryResourceReader.ReadInt32(19268) <> 0)
        ' Stores the resized width and height, so FormWidth and FormHeight hold the form's size
        ' after CambiarTamaño.
        FormWidth = Me.Width
        FormHeight = Me.Height
    End Sub

End Class
