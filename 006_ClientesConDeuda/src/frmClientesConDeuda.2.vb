' Sets up a form listing customers with debt. Both constructors fill SharedState with the database
' connection, its ConexionBD wrapper, the resizer, the translation setting and codes, then open a
' second OLE DB connection for reports. They also record the database name, then call
' lanzarPrincipal to build, colour, resize, translate and load the form. The parameterised
' constructor takes these objects from its caller, while the parameterless one opens its own
' connection and reads the translation setting from a query. Both end by replacing
' _isFeatureEnabled and _cellFormat when the connection string contains either of the two marker
' strings that obtenerNombreBD also checks.
Imports Utilidades
Imports System.ComponentModel
Imports LocucionVoz
Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

#Region " DECLARACION DE VARIABLES "
    ''' <summary>
    ''' Starting values come from StringTable and EmbeddedBlob lookups; the constructors may later
    ''' overwrite _isFeatureEnabled, _cellFormat and _clientCashId.
    ''' </summary>
    Dim _cellFormat As String = StringTable.GetString(13330)
    Dim _isFeatureEnabled As Boolean = EmbeddedBlob.ReadInt32(3968) <> 0
    Private _clientId As Long = EmbeddedBlob.ReadInt32(3972)
    Dim _clientCashId As Long = EmbeddedBlob.ReadInt32(3976)
    Private _debtBindingSource As New BindingSource
    Dim _debtCount As Long = EmbeddedBlob.ReadInt32(3980)
    Dim _interestRate As Double = EmbeddedBlob.ReadDouble(3984)
    Dim _clientName As String = ""
    Dim _datesFiltered As Boolean = EmbeddedBlob.ReadInt32(3992) <> 0
#End Region

#Region " PROPIEDADES "
    ''' <summary>
    ''' Builds a new form only when the stored instance is the same object as
    ''' DebtClientFormHolder.Form; otherwise it activates the stored form and ignores the arguments
    ''' passed in.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal clienteCaja As Long) As frmClientesConDeuda
        Get
            If _formInstance Is DebtClientFormHolder.Form Then
                _formInstance = New frmClientesConDeuda(conexion, disco, proc, tamaño, idiomaTrad, clienteCaja)
            Else
                _formInstance.Activate()
            End If
            Return _formInstance
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Only creates the report connection in SharedState.SecondaryConnection, with the application
    ''' startup folder placed between two stored string parts; it does not open it.
    ''' </summary>
    Public Sub AbroConexionInformes()
        '*** Conexi¢n de los Informes
        Dim CadenaCon As String = StringTable.GetString(177) & Application.StartupPath & StringTable.GetString(270)
        SharedState.SecondaryConnection = New OleDb.OleDbConnection(CadenaCon)
        '*** FIN
    End Sub

    ''' <summary>
    ''' Splits the file name of the current DataSource on a stored separator and keeps one element,
    ''' chosen by an index read from EmbeddedBlob.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        nombre = Split(System.IO.Path.GetFileName(SharedState.DatabaseConnection.DataSource), StringTable.GetString(301), EmbeddedBlob.ReadInt32(12), CType(EmbeddedBlob.ReadInt32(16), CompareMethod))(EmbeddedBlob.ReadInt32(20))
        ' For connection strings containing either marker string, the DataSource file name is not
        ' used and the connection's Database name is taken instead.
        If LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(304)) = True Or LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(313)) = True Then nombre = SharedState.DatabaseConnection.Database
        Return UCase(nombre)
    End Function

    Public Sub lanzarPrincipal()
        InitializeComponent()
        '***** PARA TODOS LOS FORMULARIOS *****
        _colorizer.ColorearFormulario(Me) ' Se coloca antes del redimensionar
        ' Reads the stored dimensions into _debtTotal and _formHeight, resizes the form from them,
        ' then keeps the resulting width and height in those same fields.
        SharedState.Resizer.ObtenerDimensiones(_debtTotal, _formHeight)
        SharedState.Resizer.CambiarTamaño(Me, MyBase.Width, MyBase.Height, _debtTotal, _formHeight, EmbeddedBlob.ReadInt32(0) <> 0)
        _debtTotal = MyBase.Width
        _formHeight = MyBase.Height
        '***** FINg
        ApplyTranslation()
        ' Runs after translation, so any data loaded here is bound to controls that already carry
        ' their translated text.
        CargarDatosIniciales()
        '***** COLORES *****
        SharedState.SecondaryColor = _colorizer.Obtenercolorletra
        '****** FIN
        '***** COLORES PORQUE NO COGE LA PLANTILLA *****
        cmd_Salir.FlatAppearance.BorderColor = SharedState.PrimaryColor
        '****** FIN
    End Sub
    ''' <summary>
    ''' Translates only when SharedState.ReportPath differs from the default string, so ReportPath
    ''' must be set before lanzarPrincipal runs.
    ''' </summary>
    Private Sub ApplyTranslation()
        '************************************************************
        '***** SI IDIOMA DISTINTO DE ESPAÑA LLAMO A TRADUCCION  *****
        If SharedState.ReportPath <> StringTable.GetString(156) Then
            SharedState.Language = New Idiomas
            SharedState.Language.TraducirFormulario(SharedState.DatabaseConnection, Me)
        End If
        '****** FIN
    End Sub

#Region " CONSTRUCTORES "
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal clienteCaja As Long)
        MyBase.New()

        ' The connection and database wrapper must be in SharedState before obtenerNombreBD, which
        ' reads DataSource and the connection string.
        SharedState.DatabaseConnection = conexion
        SharedState.Database = New ConexionBD(SharedState.DatabaseConnection)

        SharedState.DefaultLanguageCode = disco
        SharedState.ImageFolder = proc
        _colorizer = New Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.GetString(13351) & MyBase.GetType.ToString)
        SharedState.Resizer = tamaño 'Para modificar el tamaño del formulario
        ' Set before lanzarPrincipal because ApplyTranslation compares it with the default.
        SharedState.ReportPath = idiomaTrad 'para traducir el formulario
        SharedState.CustomerCode = SharedState.DefaultLanguageCode & SharedState.ImageFolder
        '***** PARA INFORMES
        AbroConexionInformes()

        SharedState.VisiblePanelNames = obtenerNombreBD()
        '***** FIN
        lanzarPrincipal()
        ' Assigned only after lanzarPrincipal, so any code reached from CargarDatosIniciales still
        ' sees the initial value of _clientCashId.
        _clientCashId = clienteCaja

        If LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(304)) = True Or LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(313)) = True Then
            _isFeatureEnabled = EmbeddedBlob.ReadInt32(3996) <> 0
            _cellFormat = StringTable.GetString(13354)
        End If

    End Sub
    ''' <summary>
    ''' Opens its own connection instead of receiving one. It builds a new Redimensionar and takes
    ''' the translation setting from the database.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '***** PARA TRABAJAR CON FORMULARIOS*****
        ObtenerDisco_Procesador(SharedState.DefaultLanguageCode, SharedState.ImageFolder)  'Devuelve discoEmp y procesador RECUERDA SIEMPRE PASO POR REFERENCIA
        '************************************************************
        '***** LLAMADAS A LA CLASE POR PASO DE PARAMETROS *****

        SharedState.Database = ConexionBD.AbrirConexion()
        SharedState.DatabaseConnection = SharedState.Database._conexion

        SharedState.Resizer = New Redimensionar(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder)
        _colorizer = New Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.GetString(13351) & MyBase.GetType.ToString)

        '***** PARA INFORMES
        SharedState.CustomerCode = SharedState.DefaultLanguageCode & SharedState.ImageFolder
        '***** PARA INFORMES
        AbroConexionInformes()

        SharedState.VisiblePanelNames = obtenerNombreBD()

        '**** PARA TRADUCIR FORMULARIOS
        SharedState.ReportPath = StringTable.GetString(156)
        ' Only the first row is read; with no row, or with a null column, ReportPath stays at the
        ' default, so no translation happens.
        Dim res As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(StringTable.GetString(13371))
        If res.Read Then SharedState.ReportPath = IIf(IsDBNull(res(StringTable.GetString(13426))), StringTable.GetString(156), res(StringTable.GetString(13426)))

        '***** FIN
        lanzarPrincipal()

        ' Uses the same marker test as the other constructor but reads a different EmbeddedBlob
        ' offset for _isFeatureEnabled.
        If LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(304)) = True Or LCase(SharedState.Database._conexion.ConnectionString).Contains(StringTable.GetString(313)) = True Then
            _isFeatureEnabled = EmbeddedBlob.ReadInt32(4028) <> 0
            _cellFormat = StringTable.GetString(13354)
        End If

    End Sub

#End Region
End Class
