' Builds a history form whose constructor chains the whole startup. It reads two machine
' identifiers, lets the user pick a database file and opens an OleDb connection to it, then wraps
' that connection in the data, resize and colour helpers. Next it prepares a report connection,
' reads the current employee, builds and styles the controls, and finally fills the observation
' grid. `_conexion` must be set by `SelectDatabaseFile` before any helper or `obtenerNombreBD`
' uses it.
Imports System.IO
Imports System.Data.OleDb

Imports Utilidades
Imports App

Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    ' CONEXION BASE DE DATOS GENERAL  

    'Para el redimensionamiento del formulario

    'Para las variables iniciales
    ' (The fields initialised here repeated those of frmHistorial.vb, the fuller copy, which is built.)


#Region "Initialize Form"
    Public Sub New()

        ' The two identifiers filled here feed the resizer, the colorizer and `_connectionKey`.
        ObtenerDisco_Procesador(_diskId, _giftCardSuffix)

        ' Must come before the helper objects are built, since they all receive `_conexion`.
        SelectDatabaseFile()
        _dbConnection = New ConexionBD(_conexion)
        _resizer = New Redimensionar(_conexion, _diskId, _giftCardSuffix)
        _connectionKey = _diskId & _giftCardSuffix

        'CONEXION BASE DE DATOS INFORMES
        AbroConexionInformes()

        _databaseName = obtenerNombreBD()
        ' Default employee name, kept when the query returns no row or the column is DBNull.
        _empleadoActual = StringTable.ResolveString(351)
        Dim lector As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringTable.ResolveString(372))

        If lector.Read Then
            _empleadoActual = IIf(IsDBNull(lector(StringTable.ResolveString(427))), StringTable.ResolveString(351), lector(StringTable.ResolveString(427)))
        End If

        ' Controls exist only after this call runs `InitializeComponent`, so the grid refresh must
        ' follow it.
        lanzarPrincipal()
        _bonoNumber = IntConstants.ResolveInt(6660)

        ' The connection string is lowercased first, so the provider test ignores case;
        ' `obtenerNombreBD` repeats the same test.
        If LCase(_dbConnection._conexion.ConnectionString).Contains(StringTable.ResolveString(324)) _
      Or LCase(_dbConnection._conexion.ConnectionString).Contains(StringTable.ResolveString(333)) Then
            _optionEnabled = IntConstants.ResolveInt(6664) <> 0
            _dateFormat = StringTable.ResolveString(20953)
        End If

        RefreshObservationGrid()

    End Sub
#End Region

    Public Sub AbroConexionInformes()
        Dim rutaInformes As String

        ' The path is built from the application's startup folder; the connection is created here
        ' but not opened.
        rutaInformes = StringTable.ResolveString(197) & Application.StartupPath & StringTable.ResolveString(290)

        _reportConnection = New OleDbConnection(rutaInformes)

    End Sub
    Private Sub SelectDatabaseFile()
        Dim directorio As String

        Dim dlg As New OpenFileDialog
        With dlg
            .Title = "Abrir archivo"
            directorio = Application.StartupPath
            .InitialDirectory = directorio
            .Filter = StringTable.ResolveString(517)
            .FilterIndex = IntConstants.ResolveInt(4292)
            .RestoreDirectory = IntConstants.ResolveInt(4296) <> 0
            If .ShowDialog() = IntConstants.ResolveInt(4300) Then
                Try
                    Dim fic As String = .FileName
                    ' Only a file name longer than the configured length replaces `_conexion`;
                    ' otherwise it keeps its previous value.
                    If fic.Length > IntConstants.ResolveInt(4304) Then
                        Dim rutaConBasedato As String = StringTable.ResolveString(197) & fic
                        _conexion = New OleDbConnection(rutaConBasedato)
                        Try
                            _conexion.Open()
                        Catch ex As Exception
                            ' A failed open is passed on to the handler below, which shows the
                            ' message.
                            Throw
                        End Try
                    End If
                Catch ex As Exception
                    ' Errors are shown to the user rather than rethrown, so the constructor
                    ' carries on.
                    MessageBox.Show(StringTable.ResolveString(578) & ex.Message)
                End Try
            End If

        End With
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()

        ' Colour settings are keyed by assembly name, a separator and this form's full type name.
        _colorizer = New Colorear(_conexion, _diskId, _giftCardSuffix, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.ResolveString(348) & Me.GetType().ToString())
        _colorizer.ColorearFormulario(Me)

        ' Loads the stored scale and height, resizes from them, then keeps the new size as the
        ' baseline for later resizes.
        _resizer.ObtenerDimensiones(_baseScale, _formHeight)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _baseScale, _formHeight, IntConstants.ResolveInt(4308) <> 0)
        _baseScale = Me.Width
        _formHeight = Me.Height

        ApplyTranslationIfLanguageChanged()

        ' The start date is set relative to today by a configured number of years.
        cldDesde.Value = DateTime.Now.AddYears(IntConstants.ResolveInt(4312))
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""

        ' Splits the data source's file name on a separator and keeps a single piece as the name.
        nombre = Split(Path.GetFileName(_conexion.DataSource), StringTable.ResolveString(321), IntConstants.ResolveInt(4316), IntConstants.ResolveInt(4320))(IntConstants.ResolveInt(4324))

        ' For the matching providers, the connection's `Database` value replaces the name derived
        ' from the file.
        If LCase(_conexion.ConnectionString).Contains(StringTable.ResolveString(324)) _
      Or LCase(_conexion.ConnectionString).Contains(StringTable.ResolveString(333)) Then nombre = _conexion.Database

        Return UCase(nombre)
    End Function

End Class
