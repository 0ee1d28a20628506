' Collects rows for a chart report into a table on the temporary connection, records the store
' name, period and title there, and then opens a report form. The constructor reads the store's
' name and town and some flags from the central connection. MostrarReportXSecciones copies the
' caller's year, month, list and title settings into a second instance and runs that instance's
' GraficoReport on a worker thread. While the thread runs, the UI thread keeps a wait dialog
' responsive, then picks an embedded report definition and shows it. GraficoReport builds many
' year-filtered (and optionally month-filtered) queries, each adding rows with an amount, a name
' and a year. It queries an optional file database first, then the central connection, and inserts
' all collected rows in one Update at the end.
Imports System.Data.OleDb
Imports System.Globalization
Imports Utilidades
Imports App.Resources

''' <summary>
''' Each instance owns its own connection wrappers and report parameters. The instance whose
''' GraficoReport runs on the worker thread is a separate object created by MostrarReportXSecciones,
''' so values it sets on its own fields, such as the extended titulo, are not seen on the instance
''' that started it.
''' </summary>
Public Class GraficosVentasSecciones

    ''' <summary>
    ''' Filled in the constructor from the first row of the store lookup, and falls back to "" when
    ''' that column is DBNull. GraficoReport writes it, with single quotes doubled, into the
    ''' statement that stores the period, so it must hold a String and never DBNull.
    ''' </summary>
    Dim nombreTienda As String = ""
    ''' <summary>
    ''' Read from the same first row as nombreTienda under the same DBNull-to-"" rule.
    ''' </summary>
    Dim poblaciónTienda As String = ""
    ''' <summary>
    ''' Wrapper over AppConfig's central connection. The constructor's two lookups and the whole
    ''' second pass of report queries in GraficoReport go through it.
    ''' </summary>
    Dim conStock As ConexionBD
    ''' <summary>
    ''' Wrapper over AppConfig's temporary connection. GraficoReport sends its opening statement and
    ''' the period and title records through it, while the row inserts go through a separate adapter
    ''' on the same connection.
    ''' </summary>
    Dim conTemporal As ConexionBD
    ''' <summary>
    ''' Stored only so it can be handed unchanged to the constructor of the worker instance.
    ''' </summary>
    Dim m_migracion As Boolean
    ''' <summary>
    ''' The same central connection object as the one wrapped by conStock. The second wait dialog is
    ''' built with it.
    ''' </summary>
    Dim m_OleDbConnectionStock As OleDbConnection
    ''' <summary>
    ''' Position given to both wait dialogs and forwarded to the worker instance, so every dialog
    ''' opened from this class appears at the caller's chosen place.
    ''' </summary>
    Dim m_PosicionEsperaDlg As Point
    ''' <summary>
    ''' Size used with m_PosicionEsperaDlg for both wait dialogs and forwarded in the same way.
    ''' </summary>
    Dim m_TamanyoEsperaDlg As Size
    ''' <summary>
    ''' Colour settings taken from AppConfig and passed to each frmEspera.
    ''' </summary>
    Dim Colores As Utilidades.Colorear
    ''' <summary>
    ''' Sizing helper taken from AppConfig and passed to each frmEspera.
    ''' </summary>
    Dim Dimension As Redimensionar
    ''' <summary>
    ''' Language code forwarded to both wait dialogs and to the worker instance.
    ''' </summary>
    Dim _idiomaTrad As String

    ''' <summary>
    ''' Instance whose GraficoReport runs on thGrafico. It is replaced on every call to
    ''' MostrarReportXSecciones, so only the most recent worker instance stays referenced.
    ''' </summary>
    Dim oGrafico As GraficosVentasSecciones
    ''' <summary>
    ''' Worker thread. Its IsAlive state is what the polling loop in MostrarReportXSecciones tests.
    ''' </summary>
    Dim thGrafico As Threading.Thread
    ''' <summary>
    ''' Start of the period, set on the worker instance from AppConfig.InicioPeriodo(anyo, mes). It
    ''' is written with ToShortDateString, so its stored text follows the current culture's short
    ''' date pattern.
    ''' </summary>
    Dim fechaDesde As Date
    ''' <summary>
    ''' End of the period, from AppConfig.FinPeriodo(anyo, mes), written the same way as fechaDesde.
    ''' </summary>
    Dim fechaHasta As Date
    ''' <summary>
    ''' First year. It is concatenated into every query text and stored in the year column of the
    ''' rows each first-year query returns.
    ''' </summary>
    Dim anyo As Integer
    ''' <summary>
    ''' Second year. When it is above the embedded threshold checked before each family's second
    ''' run, the query is re-run with the text of anyo replaced by the text of anyo2, and those rows
    ''' carry anyo2 in the year column.
    ''' </summary>
    Dim anyo2 As Integer
    ''' <summary>
    ''' When above the embedded threshold, each query gets a month fragment followed by this number,
    ''' and the title gets the month name from AppConfig.NombreMes.
    ''' </summary>
    Dim mes As Integer
    Dim seccion As Integer
    ''' <summary>
    ''' When True, GraficoReport runs an extra group of query families, in the file database pass
    ''' and again in the central pass.
    ''' </summary>
    Dim List_Completo As Boolean
    ''' <summary>
    ''' Caller's title. The worker instance appends the year, and the month name when mes passes its
    ''' threshold, before storing it.
    ''' </summary>
    Dim titulo As String
    ''' <summary>
    ''' Flag set from a nonzero embedded integer in the constructor.
    ''' </summary>
    Dim VentasOStock As Boolean
    Dim m_Empleado As Empleado
    ''' <summary>
    ''' Parsed in the constructor from the second lookup's column with an exact format under the
    ''' invariant culture.
    ''' </summary>
    Dim FechaTickets As Date
    ''' <summary>
    ''' Starts from an embedded flag and can be overwritten by a second embedded flag after
    ''' FechaTickets is parsed. When True, GraficoReport first looks for the file database and reads
    ''' from it.
    ''' </summary>
    Dim LineString As Boolean

    ''' <summary>
    ''' Every construction runs both lookups against the central connection, including the
    ''' construction of the worker instance inside MostrarReportXSecciones. Any failure in those
    ''' lookups or in the date parsing is raised from New itself.
    ''' </summary>
    Public Sub New(_posicionEspera As Point, _tamañoEspera As Size, _idiomaTrad As String, _migracion As Boolean)
        ' Both flags are embedded integers read as booleans: any nonzero value gives True and zero
        ' gives False.
        VentasOStock = EmbeddedData.ReadInt32At(2588) <> 0
        LineString = EmbeddedData.ReadInt32At(2592) <> 0
        ' The two wrappers are built from the connection objects held in AppConfig. They must be
        ' ready before the lookups below, which use conStock.
        conStock = New ConexionBD(AppConfig.OleDbconnectionConfCentral)
        conTemporal = New ConexionBD(AppConfig.OleDbconnectionGestionTemporal)
        m_migracion = _migracion
        m_OleDbConnectionStock = AppConfig.OleDbconnectionConfCentral
        m_PosicionEsperaDlg = _posicionEspera
        m_TamanyoEsperaDlg = _tamañoEspera
        Colores = AppConfig.Colores
        Dimension = AppConfig.Dimension
        ' The Me. qualifier is needed because the parameter has the same name as the field.
        ' Without it the parameter would be assigned to itself and the field would stay Nothing.
        Me._idiomaTrad = _idiomaTrad

        Dim dRow As DataTableReader
        ' Only the first row is read. If the query returns no rows, nombreTienda and
        ' poblaciónTienda keep their "" initial values.
        dRow = conStock.ConsultaBD_DataTableReader(StringTable.GetString(11802))
        If dRow.Read Then
            ' IIf evaluates both of its arguments before choosing one, so the column is read
            ' twice. When it is DBNull, the "" branch is returned, which keeps later string
            ' operations such as Replace working on a String.
            nombreTienda = IIf(IsDBNull(dRow.Item(StringTable.GetString(11909))), "", dRow.Item(StringTable.GetString(11909)))
            poblaciónTienda = IIf(IsDBNull(dRow.Item(StringTable.GetString(11922))), "", dRow.Item(StringTable.GetString(11922)))
        End If

        ' The second lookup decides whether FechaTickets is set and whether LineString is
        ' overridden. The reader variable is reused for it.
        dRow = conStock.ConsultaBD_DataTableReader(StringTable.GetString(11941))
        If dRow.Read Then
            ' The null test is turned into 1 for DBNull or 0 otherwise and compared with an
            ' embedded integer. Which of the two states lets the branch run depends on that
            ' integer.
            If If(IsDBNull(dRow.Item(StringTable.GetString(12064))), 1, 0) = EmbeddedData.ReadInt32At(2596) Then
                ' ToString on the column value is compared with an embedded length. A DBNull value
                ' would give "" and length 0, so only text longer than the threshold reaches
                ' ParseExact.
                If dRow.Item(StringTable.GetString(12064)).ToString.Length > EmbeddedData.ReadInt32At(2600) Then
                    ' ParseExact with the invariant culture needs the text to match the format
                    ' exactly. Any mismatch throws FormatException out of the constructor, and so
                    ' out of MostrarReportXSecciones when it builds the worker instance.
                    FechaTickets = DateTime.ParseExact(dRow.Item(StringTable.GetString(12064)), StringTable.GetString(12075), DateTimeFormatInfo.InvariantInfo)
                    ' LineString is replaced only on this path. Otherwise it keeps the value set
                    ' from embedded data at the start of the constructor.
                    LineString = EmbeddedData.ReadInt32At(2604) <> 0
                End If
            End If
        End If
        ' Closes the reader from the second lookup. The variable by then no longer refers to the
        ' first reader.
        dRow.Close()
    End Sub

    ''' <summary>
    ''' Called on the UI thread, and it returns only after the data has been built and the second
    ''' wait dialog has closed. The List_Completo parameter shadows the field of the same name, so
    ''' inside the With block the right-hand List_Completo is the argument and the left-hand
    ''' .List_Completo is the worker instance's field.
    ''' </summary>
    Public Sub MostrarReportXSecciones(_titulo As String, _anyo As Integer, _anyo2 As Integer, _mes As Integer, List_Completo As Boolean, tiendaSel As String, formato As String)

        ' A fresh instance is built with this instance's dialog settings, language and migration
        ' flag. Its constructor repeats the store and date lookups, and its fields, not those of
        ' Me, are what GraficoReport reads on the worker thread.
        oGrafico = New GraficosVentasSecciones(m_PosicionEsperaDlg, m_TamanyoEsperaDlg, _idiomaTrad, m_migracion)
        With oGrafico
            .anyo = _anyo
            .anyo2 = _anyo2
            .mes = _mes
            ' Both period bounds are computed here from the same _anyo and _mes that the worker
            ' uses to build its query texts. This keeps the stored period in line with the year
            ' and month used in the filters.
            .fechaDesde = AppConfig.InicioPeriodo(_anyo, _mes)
            .fechaHasta = AppConfig.FinPeriodo(_anyo, _mes)
            .List_Completo = List_Completo
            .titulo = _titulo
        End With


        ' AddressOf on a Private method is allowed inside its own class. The thread starts with
        ' oGrafico fully configured, because every field is assigned in the With block before
        ' Start.
        thGrafico = New Threading.Thread(AddressOf oGrafico.GraficoReport)
        thGrafico.Start()

        ' The first wait dialog is shown non-modally so that the polling loop below keeps running
        ' on this thread while the dialog is visible.
        Dim MiEsperaDlg As New frmEspera(AppConfig.OleDbconnectionConfCentral, m_PosicionEsperaDlg, m_TamanyoEsperaDlg, Colores, Dimension, _idiomaTrad, EmbeddedData.ReadInt32At(1380) <> 0)
        MiEsperaDlg.Show()

        ' The initial value is only a placeholder. Do ... Loop While tests at the end, so the
        ' first pass always overwrites bClose with IsAlive before the loop condition is checked.
        Dim bClose As Boolean = EmbeddedData.ReadInt32At(1384) <> 0

        ' Each pass reads IsAlive and calls Application.DoEvents, so pending window messages for
        ' the open dialogs are processed between checks. The loop exits on the first pass after
        ' the worker thread has finished.
        Do

            bClose = thGrafico.IsAlive
            Application.DoEvents()

            ' IsAlive is turned into 1 or 0 and compared with an embedded integer; on a match the
            ' dialog's Cerrar is called. The loop itself still ends only when the thread stops
            ' being alive.
            If If(bClose, 1, 0) = EmbeddedData.ReadInt32At(1388) Then
                MiEsperaDlg.Cerrar()
            End If
        Loop While bClose

        ' A second frmEspera is built with a different constructor overload. ShowDialog blocks
        ' here until it closes, so the report form below is created only afterwards.
        MiEsperaDlg = New frmEspera(m_OleDbConnectionStock, m_PosicionEsperaDlg, m_TamanyoEsperaDlg, Colores, Dimension, _idiomaTrad)
        MiEsperaDlg.ShowDialog()

        ' The report definition is chosen on two tests. One is whether formato equals a fixed
        ' string; the other is whether _anyo2 is above an embedded threshold, which mirrors the
        ' test GraficoReport makes before adding second-year rows.
        Dim GraficosReport As New frmGrafico
        If formato = StringTable.GetString(89) Then
            If _anyo2 > EmbeddedData.ReadInt32At(1400) Then
                GraficosReport.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(289)
            Else
                GraficosReport.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(115)
            End If
        Else
            If _anyo2 > EmbeddedData.ReadInt32At(1404) Then
                GraficosReport.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(388)
            Else
                GraficosReport.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(202)
            End If
        End If

        ' Show is non-modal, so this method returns as soon as the report form is displayed.
        GraficosReport.Show()
    End Sub


    ''' <summary>
    ''' Runs on the worker thread and touches no controls. It prepares an adapter on the temporary
    ''' connection and collects every result row into dtMSVTS. Each row gets the same three columns:
    ''' a formatted amount, the name column, and the year used for that query. It then inserts the
    ''' new rows with one Update and stores the period and title. The order of the query families
    ''' sets the order in which rows are added to dtMSVTS.
    ''' </summary>
    Private Sub GraficoReport()
        Dim Data_Strings As String = ""
        Dim resultado As Integer
        ' Runs on the temporary connection before the adapter's Fill, so Fill sees the table as
        ' this statement leaves it. The count returned is stored but not tested.
        resultado = conTemporal.GrabacionBD(StringTable.GetString(487))
        Dim dtMSVTS As New DataTable
        ' The adapter's select text does two jobs. It gives Fill the schema that NewRow needs, and
        ' it lets the command builder generate the insert command that the final Update uses.
        Dim mdaMSVTS As OleDbDataAdapter = New OleDbDataAdapter(StringTable.GetString(532), AppConfig.OleDbconnectionGestionTemporal)
        ' The command builder derives the insert statement from the adapter's select. Because of
        ' this, the select has to return columns that can be mapped back to a single table.
        Dim mcbMSVTS As OleDbCommandBuilder = New OleDbCommandBuilder(mdaMSVTS)
        ' The Boolean argument of GetInsertCommand decides whether the generated parameters are
        ' named after the columns. Its value comes from an embedded integer, with nonzero meaning
        ' True.
        mdaMSVTS.InsertCommand = mcbMSVTS.GetInsertCommand(EmbeddedData.ReadInt32At(1408) <> 0)
        Dim intFilas As Integer
        ' Rows loaded by Fill are in the Unchanged state, and Update only inserts rows in the
        ' Added state. Existing rows are therefore not inserted again; only rows added below are.
        intFilas = mdaMSVTS.Fill(dtMSVTS)
        ' A row is always prepared one step ahead. After each Rows.Add a new row replaces it,
        ' because a DataRow can belong to a table only once and adding the same row again throws.
        ' The last prepared row after the final query is never added.
        Dim drMSVTS As DataRow = dtMSVTS.NewRow()
        ' The file database pass runs only when LineString is True and the file exists. Otherwise
        ' the method goes straight to the central pass.
        If LineString Then
            Dim aux As String = StringTable.GetString(577)
            ' The file path is built from StartupPath, a separator and the file name in aux. The
            ' connection string below embeds the same pieces in the same order.
            If System.IO.File.Exists(Application.StartupPath & StringTable.GetString(592) & aux) Then
                Dim StringSerialization As Utilidades.ConexionBD
                ' The connection string is prefix, path and suffix concatenated. The file name is
                ' kept in aux so the path is identical in the existence check and in the
                ' connection.
                Dim OleDbconnectionStringSerialization As OleDbConnection = New OleDbConnection(StringTable.GetString(607) & Application.StartupPath & StringTable.GetString(592) & aux & StringTable.GetString(700))
                ' The connection is opened only when its state, read as an integer, equals an
                ' embedded value. A newly constructed OleDbConnection starts in the Closed state.
                If CInt(OleDbconnectionStringSerialization.State) = EmbeddedData.ReadInt32At(1436) Then
                    OleDbconnectionStringSerialization.Open()
                End If
                ' This wrapper serves every query of the file database pass. Its connection is
                ' disposed once the last of them has run.
                StringSerialization = New Utilidades.ConexionBD(OleDbconnectionStringSerialization)
                ' Query texts are assembled the same way throughout. For example, with anyo 2023
                ' and mes 5 passing the threshold, the text is prefix & "2023" & month fragment &
                ' "5" & suffix. When mes does not pass, it is prefix & "2023" & suffix.
                Data_Strings = String.Concat(StringTable.GetString(12096), anyo)
                If mes > EmbeddedData.ReadInt32At(1440) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
                Data_Strings &= StringTable.GetString(12814)
                ' The reader is taken from the file database wrapper. Its rows are copied into
                ' dtMSVTS one at a time.
                Dim dtrStringSerialization As DataTableReader = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read
                    ' FormatNumber rounds the amount to AppConfig.CurrentNumDigitsAfterDecimal
                    ' places and returns text. Its three TriState options come from embedded
                    ' integers, so details such as the leading digit and grouping are set by that
                    ' data.
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1444), TriState), CType(EmbeddedData.ReadInt32At(1448), TriState), CType(EmbeddedData.ReadInt32At(1452), TriState))
                    ' The name is read with the same column key that the constructor uses for the
                    ' store name. Its value is copied as read, DBNull included.
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                ' A second run of the same family for anyo2. The rows it adds carry anyo2 in the
                ' year column, so the report can tell the two years apart.
                If anyo2 > EmbeddedData.ReadInt32At(1456) Then
                    ' Replace substitutes every occurrence of the year's digits in the query text.
                    ' For example, with anyo 2023 and anyo2 2022, each "2023" becomes "2022", and
                    ' the rest of the text, including the month filter, stays the same.
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1460), TriState), CType(EmbeddedData.ReadInt32At(1464), TriState), CType(EmbeddedData.ReadInt32At(1468), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If
                ' Second query family of the file database pass. It uses the same month fragment
                ' and the same amount, name and year columns as the first, with a different prefix
                ' and suffix.
                Data_Strings = String.Concat(StringTable.GetString(12967), anyo)
                If mes > EmbeddedData.ReadInt32At(1472) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
                Data_Strings &= StringTable.GetString(13685)
                dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1476), TriState), CType(EmbeddedData.ReadInt32At(1480), TriState), CType(EmbeddedData.ReadInt32At(1484), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(1488) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1492), TriState), CType(EmbeddedData.ReadInt32At(1496), TriState), CType(EmbeddedData.ReadInt32At(1500), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If
                ' Third query family of the file database pass, built and copied the same way.
                Data_Strings = String.Concat(StringTable.GetString(13893), anyo)
                If mes > EmbeddedData.ReadInt32At(1504) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
                Data_Strings &= StringTable.GetString(14605)
                dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1508), TriState), CType(EmbeddedData.ReadInt32At(1512), TriState), CType(EmbeddedData.ReadInt32At(1516), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(1520) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1524), TriState), CType(EmbeddedData.ReadInt32At(1528), TriState), CType(EmbeddedData.ReadInt32At(1532), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If
                ' This family runs only when AppConfig.Servidor equals a fixed string. The same
                ' test gates one family in each later group, in both passes.
                If AppConfig.Servidor = StringTable.GetString(14757) Then
                    Data_Strings = String.Concat(StringTable.GetString(14764), anyo)
                    If mes > EmbeddedData.ReadInt32At(1544) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
                    Data_Strings &= StringTable.GetString(15530)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1548), TriState), CType(EmbeddedData.ReadInt32At(1552), TriState), CType(EmbeddedData.ReadInt32At(1556), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                    If anyo2 > EmbeddedData.ReadInt32At(1560) Then
                        Data_Strings = Data_Strings.Replace(anyo, anyo2)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1564), TriState), CType(EmbeddedData.ReadInt32At(1568), TriState), CType(EmbeddedData.ReadInt32At(1572), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                    End If
                End If
                ' Extra group run only when List_Completo is True. Its query texts use a different
                ' month fragment from the families above.
                If List_Completo Then
                    Data_Strings = String.Concat(StringTable.GetString(15670), anyo)
                    If mes > EmbeddedData.ReadInt32At(1576) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
                    Data_Strings &= StringTable.GetString(16742)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1580), TriState), CType(EmbeddedData.ReadInt32At(1584), TriState), CType(EmbeddedData.ReadInt32At(1588), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                    If anyo2 > EmbeddedData.ReadInt32At(1592) Then
                        Data_Strings = Data_Strings.Replace(anyo, anyo2)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1596), TriState), CType(EmbeddedData.ReadInt32At(1600), TriState), CType(EmbeddedData.ReadInt32At(1604), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                    End If
                    ' Second family of the List_Completo group, with its own prefix and suffix.
                    Data_Strings = String.Concat(StringTable.GetString(16896), anyo)
                    If mes > EmbeddedData.ReadInt32At(1608) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
                    Data_Strings &= StringTable.GetString(17968)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1612), TriState), CType(EmbeddedData.ReadInt32At(1616), TriState), CType(EmbeddedData.ReadInt32At(1620), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                    If anyo2 > EmbeddedData.ReadInt32At(1624) Then
                        Data_Strings = Data_Strings.Replace(anyo, anyo2)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1628), TriState), CType(EmbeddedData.ReadInt32At(1632), TriState), CType(EmbeddedData.ReadInt32At(1636), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                    End If
                    ' Third family of the List_Completo group.
                    Data_Strings = String.Concat(StringTable.GetString(18200), anyo)
                    If mes > EmbeddedData.ReadInt32At(1640) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
                    Data_Strings &= StringTable.GetString(19266)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1644), TriState), CType(EmbeddedData.ReadInt32At(1648), TriState), CType(EmbeddedData.ReadInt32At(1652), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                    If anyo2 > EmbeddedData.ReadInt32At(1656) Then
                        Data_Strings = Data_Strings.Replace(anyo, anyo2)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1660), TriState), CType(EmbeddedData.ReadInt32At(1664), TriState), CType(EmbeddedData.ReadInt32At(1668), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                    End If
                    ' Inside the List_Completo group, this family also needs the fixed
                    ' AppConfig.Servidor value.
                    If AppConfig.Servidor = StringTable.GetString(14757) Then
                        Data_Strings = String.Concat(StringTable.GetString(19442), anyo)
                        If mes > EmbeddedData.ReadInt32At(1680) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
                        Data_Strings &= StringTable.GetString(20562)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1684), TriState), CType(EmbeddedData.ReadInt32At(1688), TriState), CType(EmbeddedData.ReadInt32At(1692), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                        If anyo2 > EmbeddedData.ReadInt32At(1696) Then
                            Data_Strings = Data_Strings.Replace(anyo, anyo2)
                            dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                            While dtrStringSerialization.Read()
                                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1700), TriState), CType(EmbeddedData.ReadInt32At(1704), TriState), CType(EmbeddedData.ReadInt32At(1708), TriState))
                                drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                                dtMSVTS.Rows.Add(drMSVTS)
                                drMSVTS = dtMSVTS.NewRow
                            End While
                        End If
                    End If
                End If
                ' Start of a group whose amounts are stored negated. Its query texts use a third
                ' month fragment.
                Data_Strings = String.Concat(StringTable.GetString(20726), anyo)

                If mes > EmbeddedData.ReadInt32At(1712) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
                Data_Strings &= StringTable.GetString(21416)

                dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read()
                    ' The minus sign is applied to FormatNumber's text, which converts it back to
                    ' a number under the current culture before negating. For example, "12.50" is
                    ' stored as -12.5, so these rows hold a number and not formatted text.
                    drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1716), TriState), CType(EmbeddedData.ReadInt32At(1720), TriState), CType(EmbeddedData.ReadInt32At(1724), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(1728) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1732), TriState), CType(EmbeddedData.ReadInt32At(1736), TriState), CType(EmbeddedData.ReadInt32At(1740), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If

                ' Second negated family of the file database pass.
                Data_Strings = String.Concat(StringTable.GetString(21541), anyo)
                If mes > EmbeddedData.ReadInt32At(1744) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
                Data_Strings &= StringTable.GetString(22231)

                dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1748), TriState), CType(EmbeddedData.ReadInt32At(1752), TriState), CType(EmbeddedData.ReadInt32At(1756), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(1760) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1764), TriState), CType(EmbeddedData.ReadInt32At(1768), TriState), CType(EmbeddedData.ReadInt32At(1772), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If

                ' Third negated family of the file database pass.
                Data_Strings = String.Concat(StringTable.GetString(22435), anyo)
                If mes > EmbeddedData.ReadInt32At(1776) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
                Data_Strings &= StringTable.GetString(23119)

                dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                While dtrStringSerialization.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1780), TriState), CType(EmbeddedData.ReadInt32At(1784), TriState), CType(EmbeddedData.ReadInt32At(1788), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(1792) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1796), TriState), CType(EmbeddedData.ReadInt32At(1800), TriState), CType(EmbeddedData.ReadInt32At(1804), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If
                ' Negated family gated by the same AppConfig.Servidor test as above.
                If AppConfig.Servidor = StringTable.GetString(14757) Then
                    Data_Strings = String.Concat(StringTable.GetString(23267), anyo)
                    If mes > EmbeddedData.ReadInt32At(1816) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
                    Data_Strings &= StringTable.GetString(24005)

                    dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrStringSerialization.Read()
                        drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1820), TriState), CType(EmbeddedData.ReadInt32At(1824), TriState), CType(EmbeddedData.ReadInt32At(1828), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                    If anyo2 > EmbeddedData.ReadInt32At(1832) Then
                        Data_Strings = Data_Strings.Replace(anyo, anyo2)
                        dtrStringSerialization = StringSerialization.ConsultaBD_DataTableReader(Data_Strings)
                        While dtrStringSerialization.Read()
                            drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrStringSerialization.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1836), TriState), CType(EmbeddedData.ReadInt32At(1840), TriState), CType(EmbeddedData.ReadInt32At(1844), TriState))
                            drMSVTS.Item(StringTable.GetString(1802)) = dtrStringSerialization.Item(StringTable.GetString(11909))
                            drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                            dtMSVTS.Rows.Add(drMSVTS)
                            drMSVTS = dtMSVTS.NewRow
                        End While
                    End If
                End If
                ' The file database connection is disposed once all of its queries have been read.
                ' Nothing after this point uses StringSerialization.
                OleDbconnectionStringSerialization.Dispose()
            End If
        End If

        ' The central pass starts here and runs whether or not the file database pass ran. Its
        ' first three families reuse the prefixes and suffixes of the file pass, but through
        ' conStock. When both passes run, rows for the same year can come from both sources.
        Data_Strings = String.Concat(StringTable.GetString(12096), anyo)
        If mes > EmbeddedData.ReadInt32At(1848) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
        Data_Strings &= StringTable.GetString(12814)
        Dim dtrData As DataTableReader = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1852), TriState), CType(EmbeddedData.ReadInt32At(1856), TriState), CType(EmbeddedData.ReadInt32At(1860), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(1864) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            ' The reader variable is reassigned for the anyo2 run. The rows it returns are added
            ' after all of the anyo rows from the same family.
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1868), TriState), CType(EmbeddedData.ReadInt32At(1872), TriState), CType(EmbeddedData.ReadInt32At(1876), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Second central family, with the same text pattern as its counterpart in the file pass.
        Data_Strings = String.Concat(StringTable.GetString(12967), anyo)
        If mes > EmbeddedData.ReadInt32At(1880) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
        Data_Strings &= StringTable.GetString(13685)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1884), TriState), CType(EmbeddedData.ReadInt32At(1888), TriState), CType(EmbeddedData.ReadInt32At(1892), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(1896) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1900), TriState), CType(EmbeddedData.ReadInt32At(1904), TriState), CType(EmbeddedData.ReadInt32At(1908), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Third central family.
        Data_Strings = String.Concat(StringTable.GetString(13893), anyo)
        If mes > EmbeddedData.ReadInt32At(1912) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
        Data_Strings &= StringTable.GetString(14605)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1916), TriState), CType(EmbeddedData.ReadInt32At(1920), TriState), CType(EmbeddedData.ReadInt32At(1924), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(1928) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1932), TriState), CType(EmbeddedData.ReadInt32At(1936), TriState), CType(EmbeddedData.ReadInt32At(1940), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Central family that needs the fixed AppConfig.Servidor value, matching the gated family
        ' of the file pass.
        If AppConfig.Servidor = StringTable.GetString(14757) Then
            Data_Strings = String.Concat(StringTable.GetString(14764), anyo)
            If mes > EmbeddedData.ReadInt32At(1952) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(11717), mes)
            Data_Strings &= StringTable.GetString(15530)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1956), TriState), CType(EmbeddedData.ReadInt32At(1960), TriState), CType(EmbeddedData.ReadInt32At(1964), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(1968) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1972), TriState), CType(EmbeddedData.ReadInt32At(1976), TriState), CType(EmbeddedData.ReadInt32At(1980), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If
        End If

        ' Families that appear only in the central pass. Their texts use yet another month
        ' fragment, and their amounts are stored positive.
        Data_Strings = String.Concat(StringTable.GetString(24141), anyo)
        If mes > EmbeddedData.ReadInt32At(1984) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(5920), mes)
        Data_Strings &= StringTable.GetString(24887)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(1988), TriState), CType(EmbeddedData.ReadInt32At(1992), TriState), CType(EmbeddedData.ReadInt32At(1996), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2000) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2004), TriState), CType(EmbeddedData.ReadInt32At(2008), TriState), CType(EmbeddedData.ReadInt32At(2012), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Second central-only family.
        Data_Strings = String.Concat(StringTable.GetString(25021), anyo)
        If mes > EmbeddedData.ReadInt32At(2016) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(5920), mes)
        Data_Strings &= StringTable.GetString(25767)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2020), TriState), CType(EmbeddedData.ReadInt32At(2024), TriState), CType(EmbeddedData.ReadInt32At(2028), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2032) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2036), TriState), CType(EmbeddedData.ReadInt32At(2040), TriState), CType(EmbeddedData.ReadInt32At(2044), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Third central-only family.
        Data_Strings = String.Concat(StringTable.GetString(25979), anyo)
        If mes > EmbeddedData.ReadInt32At(2048) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(5920), mes)
        Data_Strings &= StringTable.GetString(26719)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2052), TriState), CType(EmbeddedData.ReadInt32At(2056), TriState), CType(EmbeddedData.ReadInt32At(2060), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2064) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2068), TriState), CType(EmbeddedData.ReadInt32At(2072), TriState), CType(EmbeddedData.ReadInt32At(2076), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Central-only family gated by the AppConfig.Servidor test.
        If AppConfig.Servidor = StringTable.GetString(14757) Then
            Data_Strings = String.Concat(StringTable.GetString(26875), anyo)
            If mes > EmbeddedData.ReadInt32At(2088) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(5920), mes)
            Data_Strings &= StringTable.GetString(27669)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2092), TriState), CType(EmbeddedData.ReadInt32At(2096), TriState), CType(EmbeddedData.ReadInt32At(2100), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2104) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2108), TriState), CType(EmbeddedData.ReadInt32At(2112), TriState), CType(EmbeddedData.ReadInt32At(2116), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If
        End If

        ' The List_Completo group again, with the same texts as in the file pass but run on the
        ' central connection.
        If List_Completo Then
            Data_Strings = String.Concat(StringTable.GetString(15670), anyo)
            If mes > EmbeddedData.ReadInt32At(2120) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
            Data_Strings &= StringTable.GetString(16742)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2124), TriState), CType(EmbeddedData.ReadInt32At(2128), TriState), CType(EmbeddedData.ReadInt32At(2132), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2136) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2140), TriState), CType(EmbeddedData.ReadInt32At(2144), TriState), CType(EmbeddedData.ReadInt32At(2148), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If

            Data_Strings = String.Concat(StringTable.GetString(16896), anyo)
            If mes > EmbeddedData.ReadInt32At(2152) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
            Data_Strings &= StringTable.GetString(17968)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2156), TriState), CType(EmbeddedData.ReadInt32At(2160), TriState), CType(EmbeddedData.ReadInt32At(2164), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2168) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2172), TriState), CType(EmbeddedData.ReadInt32At(2176), TriState), CType(EmbeddedData.ReadInt32At(2180), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If

            Data_Strings = String.Concat(StringTable.GetString(18200), anyo)
            If mes > EmbeddedData.ReadInt32At(2184) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
            Data_Strings &= StringTable.GetString(19266)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2188), TriState), CType(EmbeddedData.ReadInt32At(2192), TriState), CType(EmbeddedData.ReadInt32At(2196), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2200) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2204), TriState), CType(EmbeddedData.ReadInt32At(2208), TriState), CType(EmbeddedData.ReadInt32At(2212), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If

            ' Gated family inside the central List_Completo group.
            If AppConfig.Servidor = StringTable.GetString(14757) Then
                Data_Strings = String.Concat(StringTable.GetString(19442), anyo)
                If mes > EmbeddedData.ReadInt32At(2224) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(2994), mes)
                Data_Strings &= StringTable.GetString(20562)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read()
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2228), TriState), CType(EmbeddedData.ReadInt32At(2232), TriState), CType(EmbeddedData.ReadInt32At(2236), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
                If anyo2 > EmbeddedData.ReadInt32At(2240) Then
                    Data_Strings = Data_Strings.Replace(anyo, anyo2)
                    dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                    While dtrData.Read
                        drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2244), TriState), CType(EmbeddedData.ReadInt32At(2248), TriState), CType(EmbeddedData.ReadInt32At(2252), TriState))
                        drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                        drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                        dtMSVTS.Rows.Add(drMSVTS)
                        drMSVTS = dtMSVTS.NewRow
                    End While
                End If
            End If
        End If
        'Todos
        Data_Strings = String.Concat(StringTable.GetString(20726), anyo, StringTable.GetString(27813))
        ' The query text just above adds an extra fragment straight after the year, before the
        ' optional month part. The negated group of the file pass has no such fragment. The
        ' amounts of this family are negated.
        If mes > EmbeddedData.ReadInt32At(2256) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(21416)
        ' As in the negated group earlier, the formatted text is converted back to a number and
        ' negated before it is stored.
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2260), TriState), CType(EmbeddedData.ReadInt32At(2264), TriState), CType(EmbeddedData.ReadInt32At(2268), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2272) Then
            ' The extra fragment after the year stays in place when the year is replaced, so the
            ' anyo2 run keeps the same filter.
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2276), TriState), CType(EmbeddedData.ReadInt32At(2280), TriState), CType(EmbeddedData.ReadInt32At(2284), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Second negated central family, with the same extra fragment after the year.
        Data_Strings = String.Concat(StringTable.GetString(21541), anyo, StringTable.GetString(27813))
        If mes > EmbeddedData.ReadInt32At(2288) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(22231)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2292), TriState), CType(EmbeddedData.ReadInt32At(2296), TriState), CType(EmbeddedData.ReadInt32At(2300), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2304) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2308), TriState), CType(EmbeddedData.ReadInt32At(2312), TriState), CType(EmbeddedData.ReadInt32At(2316), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Third negated central family.
        Data_Strings = String.Concat(StringTable.GetString(22435), anyo, StringTable.GetString(27813))
        If mes > EmbeddedData.ReadInt32At(2320) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(23119)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2324), TriState), CType(EmbeddedData.ReadInt32At(2328), TriState), CType(EmbeddedData.ReadInt32At(2332), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2336) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2340), TriState), CType(EmbeddedData.ReadInt32At(2344), TriState), CType(EmbeddedData.ReadInt32At(2348), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Negated central family that needs the fixed AppConfig.Servidor value.
        If AppConfig.Servidor = StringTable.GetString(14757) Then
            Data_Strings = String.Concat(StringTable.GetString(23267), anyo, StringTable.GetString(27813))
            If mes > EmbeddedData.ReadInt32At(2360) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
            Data_Strings &= StringTable.GetString(24005)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2364), TriState), CType(EmbeddedData.ReadInt32At(2368), TriState), CType(EmbeddedData.ReadInt32At(2372), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2376) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = -FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2380), TriState), CType(EmbeddedData.ReadInt32At(2384), TriState), CType(EmbeddedData.ReadInt32At(2388), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If
        End If

        ' The same three prefixes and suffixes run again with a different fragment after the year,
        ' and this time the amounts are stored positive. The table gets these rows next to the
        ' negated rows of the same families.
        Data_Strings = String.Concat(StringTable.GetString(20726), anyo, StringTable.GetString(27872))
        If mes > EmbeddedData.ReadInt32At(2392) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(21416)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2396), TriState), CType(EmbeddedData.ReadInt32At(2400), TriState), CType(EmbeddedData.ReadInt32At(2404), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2408) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2412), TriState), CType(EmbeddedData.ReadInt32At(2416), TriState), CType(EmbeddedData.ReadInt32At(2420), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Second positive family with this alternate fragment.
        Data_Strings = String.Concat(StringTable.GetString(21541), anyo, StringTable.GetString(27872))
        If mes > EmbeddedData.ReadInt32At(2424) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(22231)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2428), TriState), CType(EmbeddedData.ReadInt32At(2432), TriState), CType(EmbeddedData.ReadInt32At(2436), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2440) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2444), TriState), CType(EmbeddedData.ReadInt32At(2448), TriState), CType(EmbeddedData.ReadInt32At(2452), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Third positive family with this alternate fragment.
        Data_Strings = String.Concat(StringTable.GetString(22435), anyo, StringTable.GetString(27872))
        If mes > EmbeddedData.ReadInt32At(2456) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
        Data_Strings &= StringTable.GetString(23119)
        dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
        While dtrData.Read()
            drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2460), TriState), CType(EmbeddedData.ReadInt32At(2464), TriState), CType(EmbeddedData.ReadInt32At(2468), TriState))
            drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
            drMSVTS.Item(StringTable.GetString(1844)) = anyo
            dtMSVTS.Rows.Add(drMSVTS)
            drMSVTS = dtMSVTS.NewRow
        End While
        If anyo2 > EmbeddedData.ReadInt32At(2472) Then
            Data_Strings = Data_Strings.Replace(anyo, anyo2)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2476), TriState), CType(EmbeddedData.ReadInt32At(2480), TriState), CType(EmbeddedData.ReadInt32At(2484), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
        End If

        ' Positive family with the alternate fragment, gated by the AppConfig.Servidor test.
        If AppConfig.Servidor = StringTable.GetString(14757) Then
            Data_Strings = String.Concat(StringTable.GetString(23267), anyo, StringTable.GetString(27872))
            If mes > EmbeddedData.ReadInt32At(2496) Then Data_Strings = String.Concat(Data_Strings, StringTable.GetString(3981), mes)
            Data_Strings &= StringTable.GetString(24005)
            dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
            While dtrData.Read()
                drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2500), TriState), CType(EmbeddedData.ReadInt32At(2504), TriState), CType(EmbeddedData.ReadInt32At(2508), TriState))
                drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                drMSVTS.Item(StringTable.GetString(1844)) = anyo
                dtMSVTS.Rows.Add(drMSVTS)
                drMSVTS = dtMSVTS.NewRow
            End While
            If anyo2 > EmbeddedData.ReadInt32At(2512) Then
                Data_Strings = Data_Strings.Replace(anyo, anyo2)
                dtrData = conStock.ConsultaBD_DataTableReader(Data_Strings)
                While dtrData.Read
                    drMSVTS.Item(StringTable.GetString(1760)) = FormatNumber(dtrData.Item(StringTable.GetString(12944)), AppConfig.CurrentNumDigitsAfterDecimal, CType(EmbeddedData.ReadInt32At(2516), TriState), CType(EmbeddedData.ReadInt32At(2520), TriState), CType(EmbeddedData.ReadInt32At(2524), TriState))
                    drMSVTS.Item(StringTable.GetString(1802)) = dtrData.Item(StringTable.GetString(11909))
                    drMSVTS.Item(StringTable.GetString(1844)) = anyo2
                    dtMSVTS.Rows.Add(drMSVTS)
                    drMSVTS = dtMSVTS.NewRow
                End While
            End If
        End If

        ' One Update sends every row added since Fill through the generated insert command.
        ' Nothing is inserted until all query families have run, so an exception in any earlier
        ' query leaves the table without the new rows.
        resultado = mdaMSVTS.Update(dtMSVTS)
        ' Single quotes in the store name are doubled so the quotes around it in the statement
        ' stay balanced; for example, A'B is written as A''B. Both dates use ToShortDateString, so
        ' their text depends on the current culture.
        resultado = conTemporal.GrabacionBD(StringTable.GetString(6165) & Replace(nombreTienda, "'", "''") & StringTable.GetString(6226) & fechaDesde.ToShortDateString & StringTable.GetString(6291) & fechaHasta.ToShortDateString & StringTable.GetString(6356))


        ' The title is extended on the worker instance. For example, with title X, mes 5 passing
        ' the threshold and anyo 2023, it becomes X & separator & NombreMes(5) & separator &
        ' "2023". When mes does not pass, it becomes X & separator & "2023".
        If mes > EmbeddedData.ReadInt32At(2560) Then
            titulo = titulo & StringTable.GetString(11624) & AppConfig.NombreMes(mes) & StringTable.GetString(6425) & anyo
        Else
            titulo = titulo & StringTable.GetString(11624) & anyo
        End If
        ' The title is stored with the same quote doubling as the store name, so a quote typed in
        ' the caller's title cannot end the string early.
        resultado = conTemporal.GrabacionBD(String.Concat(StringTable.GetString(6359), Replace(titulo, "'", "''"), StringTable.GetString(27931)))


    End Sub
End Class
