' Loads and shows customers in a form. Each constructor stores or opens the OleDb connection,
' joins the disk and process strings into _discoProcesador, opens the report connection, reads the
' access rights and runs lanzarPrincipal. On Load the form reads the migration data, then the
' initial settings, then the regional identification, before it sets menu visibility, fills
' grid_Clientes and shows a customer. The fields start from App.IntConstants and App.StringTable
' lookups, and these loaders overwrite them. _bonusSearch, set by CargarDatosMigracion, is passed
' to BuscarEnGrid when Load jumps to a given customer.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports Utilidades
Imports Clinicas
Imports Buscar
Imports BotonAyuda
Imports PanelTactil
Imports LocucionVoz
Imports ServicioCorreos
Imports EnvioMensajes
Imports ConfRegional
Imports System.IO.Ports
Imports Recuperar

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Boolean field is set by comparing a looked-up integer with zero, so the constant table
    ''' decides its starting value.
    ''' </summary>
    Private _isInitialized As Boolean = App.IntConstants.ResolveInt(10584) <> 0
    Private _confirmLicense As Boolean = App.IntConstants.ResolveInt(10588) <> 0
    Private _isNewRecord As Boolean = App.IntConstants.ResolveInt(10592) <> 0
    Private _dataSet As DataSet = New DataSet()
    Private _isAdmin As Boolean = App.IntConstants.ResolveInt(10596) <> 0
    Private _bonusSearch As String = ""
    Private _customerCode As Long = App.IntConstants.ResolveInt(10600)
    Private _lastSearchText As String = ""
    Private _canEdit As Boolean = App.IntConstants.ResolveInt(10604) <> 0
    Private _editMode As Boolean = App.IntConstants.ResolveInt(10608) <> 0
    Private _currentUser As String = ""
    ''' <summary>
    ''' Holds the regional identification text shown in Label22, not a connection.
    ''' Cargaridentificacionregional replaces it and falls back to this same looked-up default.
    ''' </summary>
    Private _connectionString As String = App.StringTable.ResolveString(1331)
    Private _initialVariables As VariablesIniciales = New VariablesIniciales()
    ''' <summary>
    ''' The constructors replace this key when the connection string matches either of two looked-up
    ''' substrings.
    ''' </summary>
    Private _searchKey As String = App.StringTable.ResolveString(20932)
    Private _isDepositEnabled As Boolean = App.IntConstants.ResolveInt(10612) <> 0

#Region "METODOS for vamos cambiando: NO_TOCAR_MIGRACION"
    ''' <summary>
    ''' Resets _bonusSearch and _isAdmin first, so if the query returns no row they keep the reset
    ''' values. A DBNull or empty column picks fixed flags. Either of two matching values also
    ''' copies a second column into _bonusSearch. Any other value keeps the values set at the start.
    ''' </summary>
    Public Sub CargarDatosMigracion()
        _bonusSearch = ""
        _isAdmin = App.IntConstants.ResolveInt(6740) <> 0

        Dim MIDATATABLE As System.Data.DataTableReader
        MIDATATABLE = _dbConnection.ConsultaBD_DataTableReader(App.StringTable.ResolveString(2929))
        If MIDATATABLE.Read Then
            If IsDBNull(MIDATATABLE.Item(App.StringTable.ResolveString(3022))) Then
                _isAdmin = App.IntConstants.ResolveInt(6744) <> 0
                _bonusSearch = ""
            Else
                If MIDATATABLE.Item(App.StringTable.ResolveString(3022)) = "" Then
                    _isAdmin = App.IntConstants.ResolveInt(6752) <> 0
                    _bonusSearch = ""
                End If
                If MIDATATABLE.Item(App.StringTable.ResolveString(3022)) = App.StringTable.ResolveString(3045) Then
                    _isAdmin = App.IntConstants.ResolveInt(6760) <> 0
                    _bonusSearch = MIDATATABLE.Item(App.StringTable.ResolveString(3048))
                End If
                If MIDATATABLE.Item(App.StringTable.ResolveString(3022)) = App.StringTable.ResolveString(3073) Then
                    _isAdmin = App.IntConstants.ResolveInt(6768) <> 0
                    _bonusSearch = MIDATATABLE.Item(App.StringTable.ResolveString(3048))
                End If
            End If
        End If
    End Sub


#End Region

#Region "NO TOCAR"
    ''' <summary>
    ''' Reuses a connection the caller has already opened and wraps it in a new ConexionBD.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)


        MyBase.New()
        InitializeComponent()
        Me._accessConnection = conexion
        Me._dbConnection = New ConexionBD(Me._accessConnection)

        Me._connectionString2 = disco
        Me._appDirectory = proc


        Me._resizer = tamaño
        Me._codigoEmpresa = idiomaTrad
        ' The two strings are joined with no separator added. For example, "D:" and "\Gest" give
        ' "D:\Gest".
        Me._discoProcesador = Me._connectionString2 & Me._appDirectory
        AbroConexionInformes()
        Me._accessRights = obtenerNombreBD()

        lanzarPrincipal()

        TranslateFormIfNeeded()

        ' Load compares this code with a looked-up threshold. This constructor starts it from a
        ' constant.
        Me._codigoClienteMostrar = App.IntConstants.ResolveInt(10616)


        ' Or evaluates both Contains calls. Only the connection string is lowercased, so the
        ' looked-up substrings match only if they are lowercase too.
        If LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(324)) Or LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(333)) Then
            _isDepositEnabled = App.IntConstants.ResolveInt(10620) <> 0
            Me._searchKey = App.StringTable.ResolveString(20953)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the first constructor, but the customer to show comes from the caller and
    ''' TranslateFormIfNeeded is not called.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String, ByVal codigocliente_mostrar As Long)


        MyBase.New()
        InitializeComponent()
        Me._accessConnection = conexion
        Me._dbConnection = New ConexionBD(Me._accessConnection)

        Me._connectionString2 = disco
        Me._appDirectory = proc

        Me._resizer = tamaño
        Me._codigoEmpresa = idiomaTrad
        Me._discoProcesador = Me._connectionString2 & Me._appDirectory
        AbroConexionInformes()
        Me._accessRights = obtenerNombreBD()


        lanzarPrincipal()

        Me._codigoClienteMostrar = codigocliente_mostrar


        If LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(324)) Or LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(333)) Then
            _isDepositEnabled = App.IntConstants.ResolveInt(10656) <> 0
            Me._searchKey = App.StringTable.ResolveString(20953)
        End If

    End Sub

    ''' <summary>
    ''' Calls ObtenerDisco_Procesador with the two path fields and then joins them. It opens its own
    ''' connection through ConexionBD.AbrirConexion, which here happens after AbroConexionInformes.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        InitializeComponent()
        ObtenerDisco_Procesador(Me._connectionString2, Me._appDirectory)
        Me._discoProcesador = Me._connectionString2 & Me._appDirectory
        AbroConexionInformes()
        Me._dbConnection = ConexionBD.AbrirConexion
        Me._accessConnection = Me._dbConnection._conexion
        Me._accessRights = obtenerNombreBD()

        ' Builds the resizer from the connection opened just above, instead of receiving one from
        ' the caller.
        _resizer = New Redimensionar(_accessConnection, Me._connectionString2, Me._appDirectory)


        lanzarPrincipal()

        TranslateFormIfNeeded()


        If LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(324)) Or LCase(_dbConnection._conexion.ConnectionString).Contains(App.StringTable.ResolveString(333)) Then
            _isDepositEnabled = App.IntConstants.ResolveInt(10692) <> 0
            Me._searchKey = App.StringTable.ResolveString(20953)
        End If


    End Sub
#End Region
#Region "METODOS propios del formulario"

    Private Sub CerrarFormulario(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' Stores the holder's form in _instance before closing, so that reference is set even
        ' after this window is gone.
        _instance = App.PrincipalFormHolder.Form
        Me.Close()
    End Sub



    Private Sub CargarFormulario(sender As Object, e As EventArgs) Handles Me.Load

        ' Replaces the constructor's ConexionBD with a fresh wrapper over the same OleDb
        ' connection.
        Me._dbConnection = New ConexionBD(Me._accessConnection)
        Me._licencia = New Utilidades1(Me._dbConnection, Me._connectionString2, Me._appDirectory, Me._accessRights, Application.StartupPath)
        'Migracion SQL
        CargarDatosMigracion()
        ' Runs after CargarDatosMigracion and before the grid is loaded, so its flags and
        ' _customerCode are set by the time the grid fills.
        Me.CargarDatosIniciales()
        'Contando con el codigo postal 
        Me.Cargaridentificacionregional()

        ApplyMenuVisibility()
        'Cargamos todos los clientes. 
        cargarGridClientes()

        MostrarCliente()


        ' Only when the requested code is above the looked-up threshold does the form search the
        ' grid for it and show the customer again.
        If Me._codigoClienteMostrar > App.IntConstants.ResolveInt(6772) Then
            Me.BuscarEnGrid(Me._codigoClienteMostrar, Me._bonusSearch, App.StringTable.ResolveString(21501), App.StringTable.ResolveString(36293), Me.grid_Clientes)
            MostrarCliente()
        End If

        ' Frame4's visibility comes from the access rights read in the constructor.
        App.QueryHelpers.SetPanelVisibility(Me._accessRights, Me.Frame4)


    End Sub
    Public Sub CargarDatosIniciales()


        Dim MIDATATABLE As DataTableReader

        MIDATATABLE = _dbConnection.ConsultaBD_DataTableReader(App.StringTable.ResolveString(2610))
        If MIDATATABLE.Read Then

            ' IIf evaluates both branch constants and returns one of them by comparing the column
            ' with a looked-up integer.
            Me._isNewRecord = IIf(MIDATATABLE.Item(App.StringTable.ResolveString(2746)) = App.IntConstants.ResolveInt(6776), App.IntConstants.ResolveInt(6784) <> 0, App.IntConstants.ResolveInt(6788) <> 0)
            Me._confirmLicense = IIf(MIDATATABLE.Item(App.StringTable.ResolveString(2763)) = App.IntConstants.ResolveInt(6792), App.IntConstants.ResolveInt(6800) <> 0, App.IntConstants.ResolveInt(6804) <> 0)
        End If

        ' The query text puts _discoProcesador between two looked-up fragments, so the row that is
        ' read depends on the path built in the constructor.
        MIDATATABLE = _dbConnection.ConsultaBD_DataTableReader(App.StringTable.ResolveString(2784) & _discoProcesador & App.StringTable.ResolveString(2909))

        If MIDATATABLE.Read Then
            ' If there is no row, _customerCode keeps its field default.
            Me._customerCode = MIDATATABLE.Item(App.StringTable.ResolveString(2912))
        End If
    End Sub
    ''' <summary>
    ''' Obtenemos la identificación regional para poner por defecto en el campo Código postal.
    ''' </summary>
    Public Sub Cargaridentificacionregional()

        Dim MidataReader As DataTableReader
        MidataReader = _dbConnection.ConsultaBD_DataTableReader(App.StringTable.ResolveString(2299))
        If MidataReader.Read Then
            ' IsDBNull picks the looked-up default before the column value is assigned to the
            ' String, so a null column never reaches _connectionString.
            _connectionString = IIf(IsDBNull(MidataReader.Item(App.StringTable.ResolveString(2410))), App.StringTable.ResolveString(1331), MidataReader.Item(App.StringTable.ResolveString(2410)))
        Else
            _connectionString = App.StringTable.ResolveString(1331)
        End If
        ' Only this reader is closed explicitly among the loaders shown.
        MidataReader.Close()

        ' If the value read has the looked-up length, the default is put back.
        If _connectionString.Length = App.IntConstants.ResolveInt(6808) Then
            _connectionString = App.StringTable.ResolveString(1331)
        End If


        Label22.Text = _connectionString
    End Sub

    Public Sub cargarGridClientes()

        Dim SqlGridResultado As String
        SqlGridResultado = App.StringTable.ResolveString(36306)

        Dim dataTableReaderResultado As DataTable
        dataTableReaderResultado = _dbConnection.ConsultaBD_DataTable(SqlGridResultado)

        ' Binding the DataTable creates the grid columns that the loop below then adjusts.
        grid_Clientes.DataSource = dataTableReaderResultado

        Dim i As Integer

        ' Start, end offset and step all come from the constant table.
        For i = App.IntConstants.ResolveInt(6816) To grid_Clientes.Columns.Count - App.IntConstants.ResolveInt(6812) Step App.IntConstants.ResolveInt(6852)

            ' Every column first gets one visibility. The three named columns are then set to a
            ' second visibility.
            grid_Clientes.Columns(i).Visible = App.IntConstants.ResolveInt(6820) <> 0
            ' Column names are lowercased before they are compared with the three looked-up names.
            If LCase(grid_Clientes.Columns(i).Name) = App.StringTable.ResolveString(21525) Or LCase(grid_Clientes.Columns(i).Name) = App.StringTable.ResolveString(21469) Or LCase(grid_Clientes.Columns(i).Name) = App.StringTable.ResolveString(21482) Then
                grid_Clientes.Columns(i).Visible = App.IntConstants.ResolveInt(6848) <> 0
            End If
        Next

    End Sub

#End Region



End Class
