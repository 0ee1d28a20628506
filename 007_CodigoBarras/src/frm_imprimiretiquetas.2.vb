' Builds a label-printing form. Setup reads a disk and processor pair from a local database file,
' opens a report connection and the main database connection, then builds, colors, scales and
' translates the form. The constructor's order matters: the disk and process values feed both the
' resizer and the colorizer. The main connection must exist before the name lookup and the
' colorizer, and the resizer must exist before lanzarPrincipal uses it. Instance keeps one shared
' form, creating it on the first request and only activating it afterward.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports BarcodeApp
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ObtenerDisco_Procesador(_diskSerial, _processName)
        ' The key is the two values joined with no separator; both are empty when the lookup found
        ' no row.
        _connectionKey = _diskSerial & _processName

        AbroConexionInformes()

        _database = ConexionBD.AbrirConexion()
        Me._connection = _database._conexion

        Me._databaseName = obtenerNombreBD()

        _resizer = New Redimensionar(Me._connection, _diskSerial, _processName)

        lanzarPrincipal()

        ApplyLanguage()

        ' Any connection string containing "codigobarras", in any letter case, marks a legacy
        ' connection and loads a status message.
        If LCase(_database._conexion.ConnectionString).Contains("codigobarrasbascula") Or LCase(_database._conexion.ConnectionString).Contains("codigobarras") Then
            _isLegacyConnection = True
            _statusMessage = StringTable.ReadString(23496)
        End If

    End Sub

    ''' <summary>
    ''' Devuelve la instancia de la clase frm_imprimiretiquetas
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String,
                                             ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) _
                                             As frm_imprimiretiquetas
        Get
            ' Once a form exists, later calls ignore their arguments and return that same form.
            If _activeForm Is Nothing Then
                _activeForm = New frm_imprimiretiquetas(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _activeForm.Activate()
            End If

            Return _activeForm
        End Get
    End Property

    Public Sub lanzarPrincipal()
        ' The flag stays False while controls are built and colored, and becomes True once that is
        ' done; ApplyLanguage repeats this pattern around translation.
        Me._isFirstLoad = False

        InitializeComponent()

        _colorizer = New Colorear(Me._connection, Me._diskSerial, Me._processName, Reflection.Assembly.GetExecutingAssembly.GetName.Name & StringTable.ReadString(1402) & Me.GetType.ToString)
        Me._isFirstLoad = True
        _colorizer.ColorearFormulario(Me)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True) 'Obtenemos las medidas del formulario y la resolucion de pantalla actual.
        ' Width and height are read after CambiarTamaño, so they hold the scaled size rather than
        ' the designer size.
        Me._horizontalScale = Me.Width
        Me._originalHeight = Me.Height

        Me._canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub

#Region "Traducir Pantalla"
    Private Sub ApplyLanguage()

        ' Translation is skipped when the language code equals this table entry.
        If Me._languageCode <> StringTable.ReadString(7654) Then
            Me._isFirstLoad = False

            Me._languages = New Idiomas
            _languages.TraducirFormulario(Me._connection, Me)

            Me._isFirstLoad = True
        End If

    End Sub
#End Region

    Public Sub AbroConexionInformes()
        Dim fichConexion As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)

        _reportConnection = New OleDbConnection(fichConexion)
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""

        ' For a DataSource such as "C:\datos\Tienda.mdb" the name is "Tienda", returned as
        ' "TIENDA"; text after the first dot is dropped.
        nombre = Split(Path.GetFileName(Me._connection.DataSource), ".")(0)

        ' For these connections, the name from the file path is replaced by the Database property.
        If LCase(Me._connection.ConnectionString).Contains("codigobarrasbascula") Or LCase(Me._connection.ConnectionString).Contains("codigobarras") Then
            nombre = Me._connection.Database
        End If

        Return UCase(nombre)
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Cleared first so the caller gets empty strings when the query returns no row.
        disco = ""
        procesador = ""

        Dim fichConexion As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)

        Dim conexionAux As New OleDbConnection(fichConexion)

        ' If Open throws, the exception leaves the method before the Try is reached, so the
        ' Finally block does not run.
        conexionAux.Open()

        Dim cBD As New ConexionBD(conexionAux)

        Dim drDatos As DataTableReader = Nothing

        Try
            drDatos = cBD.ConsultaBD_DataTableReader(StringTable.ReadString(7520))

            ' Only the first row is used; any further rows are ignored.
            If drDatos.Read Then
                disco = drDatos.Item(StringTable.ReadString(7581))
                procesador = drDatos.Item(StringTable.ReadString(7592))
            End If
        Finally
            If drDatos IsNot Nothing Then drDatos.Close()
            conexionAux.Close()
        End Try
    End Sub

End Class
