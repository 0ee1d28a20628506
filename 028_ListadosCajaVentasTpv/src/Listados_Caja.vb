' Builds the settings for cash-register listings when the object is constructed. It first stores
' the connections, date range and listing options passed in. It then reads the main database for
' the header, company, branch and tax-inclusion settings, the terminal's identity and ticket
' layout, and flags for invoice type and double numbering. The terminal is found by disk and
' processor values that ObtenerDisco_Procesador reads from a separate local database. If a given
' file exists beside the executable, a further local connection is opened and wrapped in Database.
' All SQL text and column names come from CajaData.StringTable.DecodeString.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Threading
Imports Microsoft.VisualBasic.CompilerServices

Imports Utilidades

Partial Public Class Listados_Caja
    Dim HeaderText As String = ""
    Dim Branch As String = ""
    Dim Company As String = ""
    ''' <summary>
    ''' -1 means no closure is selected; the constructor overwrites it with _numCierre, whose
    ''' default is also -1.
    ''' </summary>
    Private CashClosureId As Long = -1
    Private SeriesFilter As Integer = -1
    Dim Serial As String = ""
    Dim SecondarySerial As String = ""
    ''' <summary>
    ''' Ticket width in characters, kept when no terminal row is found; otherwise it is taken from
    ''' the terminal query, with a decoded fallback used for a null column.
    ''' </summary>
    Dim LineWidth As Integer = 38
    Dim Footer As String = ""
    Dim Header As String = ""
    Dim DecimalPlaces As Integer = 2
    Dim Notes As String = ""
    Dim Parent As Listados_Caja

    Dim WorkerThread As Thread
    ''' <summary>
    ''' Default date format, replaced in the constructor when the connection string marks an Access
    ''' database.
    ''' </summary>
    Dim DateFormat As String = CajaData.StringTable.DecodeString(4531)
#Region "Variables"
    Private ReportConnection As OleDb.OleDbConnection

    Dim DataAccess As Utilidades.ConexionBD
    Dim ReportAccess As Utilidades.ConexionBD
    Private ProgramType As String
    Private IsMigration As Boolean


    Private DataConnection As OleDb.OleDbConnection


    Private Location As System.Drawing.Point
    Private Dimensions As Size
    Private Coloring As Utilidades.Colorear
    Private Resizing As Utilidades.Redimensionar
    Private Language As String

    Private StartDate As Date
    Private EndDate As Date
    Private FullListing As Boolean
    Private GroupTotals As Boolean
    Private FormatType As String
    Private Terminal As String

#End Region
    Private IsAccessDatabase As Boolean = False
    Public FacturasPeruChile As Boolean = False
    Public Doblenumeracion As Boolean = False
    ''' <summary>
    ''' Starts as True and is replaced only when the settings query returns a row.
    ''' </summary>
    Public impuestoincluido As Boolean = True
    Public espacio As String = ""

    Dim Database As Utilidades.ConexionBD
    Private LocalConnection As OleDb.OleDbConnection

    Public Property continuar As Boolean = False

    Private AdditionalConcepts As New Dictionary(Of String, Double)
    Private CashIncome As Double = 0
    Private TaxAmount As Double
    Private OtherOutflows As Double = 0

    ''' <summary>
    ''' DataConnection and ProgramType must be assigned before ObtenerDisco_Procesador runs, because
    ''' that method reads both of them.
    ''' </summary>
    Public Sub New(_conexion As OleDb.OleDbConnection, _conexionInformes As OleDb.OleDbConnection, _idiomaTrad As String, _tipo_programa As String, _migracion As Boolean, _desde As Date, _hasta As Date, Optional _List_Completo As Boolean = False, Optional _tiendaSel As String = "", Optional _Resumido As Boolean = False, Optional _formato_tipo As String = "", Optional _Terminal As String = "", Optional _numCierre As Long = -1, Optional _TerminalListado As Integer = -1)
        DataAccess = New Utilidades.ConexionBD(_conexion)
        ReportAccess = New Utilidades.ConexionBD(_conexionInformes)
        ReportConnection = _conexionInformes
        ProgramType = _tipo_programa
        IsMigration = _migracion
        DataConnection = _conexion
        StartDate = _desde
        EndDate = _hasta

        FullListing = _List_Completo
        CashRegisterFilter = _tiendaSel
        GroupTotals = _Resumido
        FormatType = _formato_tipo
        Terminal = _Terminal
        CashClosureId = _numCierre
        SeriesFilter = _TerminalListado
        Language = _idiomaTrad

        ' Each query uses only its first row; when no row comes back, the field defaults declared
        ' above stay in place.
        Dim n As OleDb.OleDbDataReader = DataAccess.ConsultaBD(CajaData.StringTable.DecodeString(82227))

        If n.Read Then
            ' IIf evaluates both branches, so the column is read even when it is null; a null
            ' gives an empty string.
            HeaderText = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(4282))), "", n(CajaData.StringTable.DecodeString(4282)))

            Branch = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(4671))), "", n(CajaData.StringTable.DecodeString(4671)))
            Company = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(82354))), "", n(CajaData.StringTable.DecodeString(82354)))
            impuestoincluido = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(82361))), CajaData.StringTable.DecodeString(82368), n(CajaData.StringTable.DecodeString(82361)))
        End If
        n.Close()
        ' Company and branch are joined around a decoded separator.
        espacio = Company & CajaData.StringTable.DecodeString(4697) & Branch



        Dim disco As String = ""
        Dim proc As String = ""
        ObtenerDisco_Procesador(disco, proc)
        ' Single quotes are doubled because the values are concatenated straight into SQL text.
        ' Disk and processor are joined with nothing between them.
        disco = disco.Replace("'", "''")
        proc = proc.Replace("'", "''")
        n = DataAccess.ConsultaBD(CajaData.StringTable.DecodeString(82377) & disco & proc & CajaData.StringTable.DecodeString(1098))
        If n.Read Then
            ' A matching row overwrites the Terminal value passed in as _Terminal.
            Terminal = n(CajaData.StringTable.DecodeString(82502))
        End If
        n.Close()
        Dim consulta As String = CajaData.StringTable.DecodeString(82519) & disco & proc & CajaData.StringTable.DecodeString(1098)
        n = DataAccess.ConsultaBD(consulta)
        If n.Read Then

            Serial = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(82993))), "", n(CajaData.StringTable.DecodeString(82993)))

            LineWidth = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(83012))), CajaData.StringTable.DecodeString(83039), n(CajaData.StringTable.DecodeString(83012)))


            Footer = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(83044))), "", n(CajaData.StringTable.DecodeString(83044)))
            Header = IIf(IsDBNull(n(CajaData.StringTable.DecodeString(83075))), "", n(CajaData.StringTable.DecodeString(83075)))

        End If
        n.Close()
        ' The terminal query is reused with one fragment swapped, so it returns the serial for the
        ' second numbering. Unlike Serial, this column gets no null check.
        consulta = consulta.Replace(CajaData.StringTable.DecodeString(83088), CajaData.StringTable.DecodeString(83109))
        n = DataAccess.ConsultaBD(consulta)
        If n.Read Then
            SecondarySerial = n(CajaData.StringTable.DecodeString(82993))
        End If
        n.Close()
        consulta = CajaData.StringTable.DecodeString(83130)
        n = DataAccess.ConsultaBD(consulta)
        If n.Read Then
            If Not IsDBNull(n(CajaData.StringTable.DecodeString(4282))) Then
                ' A Strings function is called late-bound by its decoded name on the header
                ' column. If its result equals either of two decoded values, FacturasPeruChile is
                ' set.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), CajaData.StringTable.DecodeString(83211), New Object() {n(CajaData.StringTable.DecodeString(4282))}, Nothing, Nothing, Nothing) = CajaData.StringTable.DecodeString(83222) Or NewLateBinding.LateGet(Nothing, GetType(Strings), CajaData.StringTable.DecodeString(83211), New Object() {n(CajaData.StringTable.DecodeString(4282))}, Nothing, Nothing, Nothing) = CajaData.StringTable.DecodeString(83231) Then
                    FacturasPeruChile = True
                End If
            End If
        End If
        n.Close()
        n = DataAccess.ConsultaBD(CajaData.StringTable.DecodeString(83242))
        If n.Read Then
            ' Any returned row turns on Doblenumeracion; the row's contents are not read.
            Doblenumeracion = True
        End If
        n.Close()
        ' Either of two lower-cased connection-string fragments sets IsAccessDatabase and switches
        ' DateFormat.
        If LCase(DataAccess._conexion.ConnectionString).Contains(CajaData.StringTable.DecodeString(4706)) Or LCase(DataAccess._conexion.ConnectionString).Contains(CajaData.StringTable.DecodeString(4715)) Then
            IsAccessDatabase = True
            DateFormat = CajaData.StringTable.DecodeString(4730)
        End If
        ' The local connection is created only when this file exists under the startup path;
        ' otherwise LocalConnection and Database stay Nothing and continuar stays False.
        If System.IO.File.Exists(Application.StartupPath & CajaData.StringTable.DecodeString(4747)) Then
            Dim str_cndbHostal As String = CajaData.StringTable.DecodeString(4776) & Application.StartupPath & CajaData.StringTable.DecodeString(4869)
            LocalConnection = New OleDb.OleDbConnection(str_cndbHostal)
            ' A newly created connection is Closed, so this branch always opens it and sets
            ' continuar.
            If LocalConnection.State = ConnectionState.Closed Then
                LocalConnection.Open()
                continuar = True
            End If
            Database = New Utilidades.ConexionBD(LocalConnection)
        End If


    End Sub

    ''' <summary>
    ''' Fills both ByRef outputs from the first row of a local database. They are reset to empty
    ''' first, so they stay empty when no row is returned.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim ruta As String = CajaData.StringTable.DecodeString(4776) & Application.StartupPath & CajaData.StringTable.DecodeString(4984)
        ' When the main connection string contains a given fragment, the local path is instead
        ' built from ProgramType.
        If LCase(DataConnection.ConnectionString).Contains(CajaData.StringTable.DecodeString(5015)) Then
            ruta = CajaData.StringTable.DecodeString(5028) & ProgramType & CajaData.StringTable.DecodeString(4984)
        End If
        Dim cone As New OleDb.OleDbConnection(ruta)
        cone.Open()
        Dim n As OleDb.OleDbDataReader = Nothing
        Try
        Dim con As New Utilidades.ConexionBD(cone)
        n = con.ConsultaBD(CajaData.StringTable.DecodeString(5141))
        If n.Read Then
            disco = n(CajaData.StringTable.DecodeString(5202))
            procesador = n(CajaData.StringTable.DecodeString(5213))
        End If
        Finally
            ' Runs even if the query throws, so the reader and the local connection are closed on
            ' every path.
            If n IsNot Nothing Then n.Close()
            cone.Close()
        End Try
    End Sub


End Class
