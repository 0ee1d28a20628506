' Builds the main form's state, loads its screen from the database and lays out its speech
' buttons. Either constructor links the form to a database connection, builds a key from disk and
' processor data and opens the report connection with it, then stores the database name that later
' steps depend on. Load then makes a fresh connection wrapper and runs PantallaInicial.
' PantallaInicial reads migration state, flags and regional settings, shows panels according to
' the database name, and colours and positions the speech buttons.
Imports System.Data.OleDb
Imports Utilidades.FuncionesGenerales

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    'Declaro las variables globales
    Private ShowBanners As Boolean = App.EmbeddedResourceReader.ReadInt32(3188) <> 0
    Private ShowFlags As Boolean = App.EmbeddedResourceReader.ReadInt32(3192) <> 0
    Private EnableSpeech As Boolean = App.EmbeddedResourceReader.ReadInt32(3196) <> 0
    Private SpeechRate As Integer = App.EmbeddedResourceReader.ReadInt32(3200)
    Private _dataSet As New DataSet
    Private MigrationFlag As Boolean = App.EmbeddedResourceReader.ReadInt32(3204) <> 0
    Private _userCode As String = ""
    Private BackupText As String = ""
    Private UseAltLayout As Boolean = App.EmbeddedResourceReader.ReadInt32(3208) <> 0
    Private AutoStart As Boolean = App.EmbeddedResourceReader.ReadInt32(3212) <> 0
    Private PendingText As String = ""
    ''' <summary>
    ''' Language keeps the integer read from the resource as text, not as a language name.
    ''' </summary>
    Private Language As String = CStr(App.EmbeddedResourceReader.ReadInt32(3216))
    Private TimeoutTicks As Long = App.EmbeddedResourceReader.ReadInt32(3220)
    Private TempValue As String = ""
    Private _bindingSource As New BindingSource
    'Crear el objeto de tipo OleDBConnection

    '### COLORES
    '### FIN

    '### Cargar Variables
    Private _initialVariables As New Utilidades.VariablesIniciales
    '### Fin

    Private Shared _instance As frm_Principal

    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents panelBanderas As PanelTactil.PanelTactil

    ''' <summary>
    ''' Constructor de la clase.
    ''' </summary>
    ''' <param name="conexion">Conexión a la base de datos</param>
    ''' <param name="disco">Datos del disco</param>
    ''' <param name="proc">Datos del procesador</param>
    ''' <param name="tamaño">Objeto Redimensionar que contiene el tamaño actual</param>
    ''' <param name="idiomaTrad">Idioma a traducir</param>
    ''' <remarks></remarks>
    Public Sub New(conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        'Asigno la conexion interna
        _accessConnection = conexion
        ' This wrapper is replaced on Load, so the form's queries use the one built there.
        _connection = New Utilidades.ConexionBD(_accessConnection)

        _diskName = disco
        '### COLORES Y TAMAÑO
        _currentFlagPath = proc

        'Obtenemos el objeto colorear
        _colorizer = New Utilidades.Colorear(_accessConnection, _diskName, _currentFlagPath, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ";" & Me.Name)

        ' The language argument is stored in _otherCurrencyCode, and the translation check below
        ' compares against that field.
        _resizer = tamaño 'Obtenemos el estado actual del tamaño
        _otherCurrencyCode = idiomaTrad

        ' The key joins disk and processor text with no separator and must be set before
        ' AbroConexionInformes runs.
        _connectionKey = _diskName & _currentFlagPath
        Call AbroConexionInformes()
        ' _databaseName is read only after the report connection is open; PantallaInicial uses it
        ' to choose which panels to show.
        _databaseName = obtenerNombreBD()

        Call lanzarPrincipal()

        ' Translation runs only when the language passed in differs from the stored string, and it
        ' uses the same connection the form was given.
        If _otherCurrencyCode <> App.EmbeddedStringReader.ReadString(151) Then
            ' Traduce el formulario segun lo selecionado
            _languages = New Utilidades.Idiomas()
            _languages.TraducirFormulario(_accessConnection, Me)
        End If
    End Sub


    'Constructor de la clase
    Public Sub New()
        ' The parameterless path is handed _diskName and _currentFlagPath itself before building
        ' the same key, then opens its own database connection.
        Call ObtenerDisco_Procesador(_diskName, _currentFlagPath)
        _connectionKey = _diskName & _currentFlagPath
        Call AbroConexionInformes()

        '### CARGAR VARIABLES
        Call OpenDatabaseConnection()
        '### FIN CARGAR VARIABLES

        _databaseName = obtenerNombreBD()

        Call lanzarPrincipal()

        '### TRADUCCION
        Call ApplyStoredLanguage()

    End Sub

    ''' <summary>
    ''' Resets the user code and reads the first row of the query. A null status column sets one
    ''' state and leaves the code empty. Otherwise the value is checked against an empty string and
    ''' two stored strings, and both of the latter copy the user code from a second column. With no
    ''' row, or a value matching none, the flag keeps the value set at the top.
    ''' </summary>
    Public Sub CargarDatosMigracion()
        _userCode = ""
        MigrationFlag = App.EmbeddedResourceReader.ReadInt32(1552) <> 0
        Dim reader As DataTableReader = _connection.ConsultaBD_DataTableReader(App.EmbeddedStringReader.ReadString(2277))
        If reader.Read() Then
            If IsDBNull(reader(App.EmbeddedStringReader.ReadString(2370))) Then
                MigrationFlag = App.EmbeddedResourceReader.ReadInt32(1556) <> 0
                _userCode = ""
            Else
                If reader(App.EmbeddedStringReader.ReadString(2370)) = "" Then
                    MigrationFlag = App.EmbeddedResourceReader.ReadInt32(1564) <> 0
                    _userCode = ""
                End If
                If reader(App.EmbeddedStringReader.ReadString(2370)) = App.EmbeddedStringReader.ReadString(2393) Then
                    MigrationFlag = App.EmbeddedResourceReader.ReadInt32(1572) <> 0
                    _userCode = CStr(reader(App.EmbeddedStringReader.ReadString(2396)))
                End If
                If reader(App.EmbeddedStringReader.ReadString(2370)) = App.EmbeddedStringReader.ReadString(2421) Then
                    MigrationFlag = App.EmbeddedResourceReader.ReadInt32(1580) <> 0
                    _userCode = CStr(reader(App.EmbeddedStringReader.ReadString(2396)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The shared _instance is pointed at the application's main form before this one closes.
    ''' </summary>
    Private Sub CloseForm(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        _instance = App.MainWindowHolder.MainForm
        Me.Close()
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new wrapper over _accessConnection is built before the screen is filled, replacing any
        ' made earlier.
        _connection = New Utilidades.ConexionBD(_accessConnection)
        Call PantallaInicial()
    End Sub

    Public Sub PantallaInicial()
        'Inicializamos las variables
        If _databaseName = App.EmbeddedStringReader.ReadString(2424) Or _databaseName = App.EmbeddedStringReader.ReadString(2445) Or _databaseName = App.EmbeddedStringReader.ReadString(2462) Then
            Panel20.Visible = App.EmbeddedResourceReader.ReadInt32(1608) <> 0
        Else
            Panel20.Visible = App.EmbeddedResourceReader.ReadInt32(1612) <> 0
        End If
        ' Migration data, then flags, then regional settings are loaded, in that order.
        Call CargarDatosMigracion() 'Carga los datos de configuracion iniciales
        Call LoadFlags()
        Call MostrarConfRegional()  'Lee los datos de la configuracion regional

        'Segun la base de datos a la que estamos conectando, ponemos el marco visible
        If _databaseName.Contains(App.EmbeddedStringReader.ReadString(2469)) Then
            Frame4.Visible = App.EmbeddedResourceReader.ReadInt32(1616) <> 0
        End If

        ' The flag panel takes Panel5's background so both match.
        panelBanderas.BackColor = Panel5.BackColor
        '### COLORES
        Me.fr_cabecera.BackColor = _colorizer.ObtenerColor_Barras
        '### FIN COLORES

        '### COLOR MARCO BOTON
        LocucionVozMini1.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        ' Each speech button gets the frame colour and sits to the left of its label, at the
        ' label's Left minus an offset. This first one takes Label9's Top unchanged, while the
        ' others add an offset to their label's Top. For example, if Label7.Left were 300 and its
        ' offset 40, the button would sit at Left 260.
        LocucionVozMini1.Top = Label9.Top
        LocucionVozMini1.Left = Label9.Left - App.EmbeddedResourceReader.ReadInt32(1620)
        LocucionVozMini2.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini2.Top = Label7.Top + App.EmbeddedResourceReader.ReadInt32(1624)
        LocucionVozMini2.Left = Label7.Left - App.EmbeddedResourceReader.ReadInt32(1628)
        LocucionVozMini3.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini3.Top = Label8.Top + App.EmbeddedResourceReader.ReadInt32(1632)
        LocucionVozMini3.Left = Label8.Left - App.EmbeddedResourceReader.ReadInt32(1636)
        LocucionVozMini4.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini4.Top = Label24.Top + App.EmbeddedResourceReader.ReadInt32(1640)
        LocucionVozMini4.Left = Label24.Left - App.EmbeddedResourceReader.ReadInt32(1644)
        LocucionVozMini5.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini5.Top = Label3.Top + App.EmbeddedResourceReader.ReadInt32(1648)
        LocucionVozMini5.Left = Label3.Left - App.EmbeddedResourceReader.ReadInt32(1652)
        LocucionVozMini6.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini6.Top = Label4.Top + App.EmbeddedResourceReader.ReadInt32(1656)
        LocucionVozMini6.Left = Label4.Left - App.EmbeddedResourceReader.ReadInt32(1660)
        LocucionVozMini7.ColorFondoBoton = _colorizer.ObtenerColor_MarcoBoton
        LocucionVozMini7.Top = Label11.Top + App.EmbeddedResourceReader.ReadInt32(1664)
        LocucionVozMini7.Left = Label11.Left - App.EmbeddedResourceReader.ReadInt32(1668)
        '### FIN
    End Sub
End Class
