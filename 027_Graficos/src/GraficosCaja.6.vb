Imports App.Resources
Imports Utilidades

Partial Public Class GraficosCaja
    ''' <summary>
    ''' Builds the chart rows for two months. It adds placeholder days first, then amounts from the
    ''' external file when it is used, then amounts from the main database. Then it saves the rows
    ''' and records the run. Every amount and date is turned into text by FormatNumber or Format
    ''' before it is stored.
    ''' </summary>
    Private Sub BuildMonthlyReport()
        ' Holds the text of the query about to be sent. Every query below assigns it just before
        ' calling ConsultaBD_DataTableReader, so each call sees only its own text.
        Dim sql As String = ""

        ' This runs before the table is read, so Fill sees whatever this command leaves in the
        ' database.
        RecordingDb.GrabacionBD(StringTable.GetString(487))

        ' Each query call reassigns this variable, and each While loop reads the reader most
        ' recently returned, from whichever connection produced it.
        Dim reader As DataTableReader
        ' This single table collects the placeholder days and every query result, from both
        ' sources and both months, before one Update sends them all.
        Dim dt As New DataTable
        ' This adapter both loads the table and saves it. Its select text therefore decides which
        ' columns the rows below must fill and which table the generated insert targets.
        Dim da As New OleDb.OleDbDataAdapter(StringTable.GetString(532), AppConfig.ConnectionString)
        ' The builder is tied to this adapter and reads its select command to learn the columns.
        ' It must exist before GetInsertCommand is called.
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        ' The insert command is generated from the adapter's select text. The Boolean argument
        ' chooses whether its parameters are named after the columns. Only an insert command is
        ' set, because this method only adds rows.
        da.InsertCommand = cb.GetInsertCommand(EmbeddedData.ReadInt32At(16832) <> 0)

        ' Fill also creates the columns from the select's result. The row(...) assignments below
        ' therefore find those columns even when the query returns no rows.
        da.Fill(dt)

        ' BoxNumber is the year argument here and in the first-month labels, paired with _month1.
        ' The second month pairs _year2 with _month2 in the same way. The DateTime constructor
        ' throws ArgumentOutOfRangeException if the year, month or day is out of range.
        Dim fecha As Date = New DateTime(BoxNumber, _
                                         _month1, _
                                         EmbeddedData.ReadInt32At(16836))
        ' One variable serves every row. Each NewRow call returns a fresh row, so reassigning the
        ' variable does not disturb rows already added to dt.
        Dim row As DataRow
        ' Adds one placeholder row per step, and the loop ends only when AddDays moves the date
        ' out of _month1.
        While fecha.Month = _month1
            ' NewRow gives a row with dt's columns that is not yet part of the table. Its values
            ' are set first, and Rows.Add then attaches it.
            row = dt.NewRow
            ' A placeholder day's amount is a fixed value read from EmbeddedData rather than from
            ' a query. That way every stepped day of the month gets a row even when no query
            ' returns anything for it.
            row(StringTable.GetString(1760)) = EmbeddedData.ReadInt32At(16840)
            ' The day rows and every query row below format their date with the same format
            ' string. That way a placeholder day and the amounts for that day carry identical date
            ' text. Change these formats together.
            row(StringTable.GetString(1802)) = Format(fecha, StringTable.GetString(6521))
            ' All first-month rows get this same label, and the query rows for _month1 build it
            ' the same way. Changing one without the others would make their labels differ.
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                StringTable.GetString(62561) & _
                BoxNumber
            ' Rows.Add marks the row as Added, which is what makes the later Update send it
            ' through the generated insert command.
            dt.Rows.Add(row)
            ' The step also comes from EmbeddedData. The number of placeholder rows is how many
            ' steps fit between the start day and the end of _month1. A step of zero would keep
            ' the date inside the month.
            fecha = fecha.AddDays(EmbeddedData.ReadDoubleAt(16844))
        End While

        ' CDate parses the composed text with the current culture, so its day, month and year
        ' order must match the machine's date settings. Text it cannot read throws
        ' InvalidCastException. This start date is built from _year2 and _month2.
        fecha = CDate(StringTable.GetString(50607) & _
                      _month2 & _
                      StringTable.GetString(50612) & _
                      _year2)
        ' The condition tests only the month. If the parsed start date falls outside _month2, the
        ' body never runs and the second month gets no placeholder rows.
        While fecha.Month = _month2
            row = dt.NewRow
            ' The second month reads its placeholder amount from its own EmbeddedData offset,
            ' independent of the value used for the first month.
            row(StringTable.GetString(1760)) = EmbeddedData.ReadInt32At(16852)
            ' This uses the same format string as the first-month days and every query row, so
            ' second-month days line up with their amounts by identical date text.
            row(StringTable.GetString(1802)) = Format(fecha, StringTable.GetString(6521))
            ' Second-month labels join the month name with _year2, which is exactly how every
            ' second-month query row below builds its label.
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                StringTable.GetString(62561) & _
                _year2
            dt.Rows.Add(row)
            ' As in the first loop, the step comes from EmbeddedData and decides how many
            ' second-month days are added before the month changes.
            fecha = fecha.AddDays(EmbeddedData.ReadDoubleAt(16856))
        End While

        Dim ruta_resultados As String
        ' This wraps the external connection. It is assigned only inside the external-file block
        ' and used only by the queries there.
        Dim conexion As Utilidades.ConexionBD
        Dim OleDbConn As OleDb.OleDbConnection
        ' The connection string for the external file is assembled from parts so that it embeds
        ' the same startup path, separator and file name that File.Exists checked.
        Dim conexionok As String
        ' Scratch array for every SQL text and the connection string. Each use starts from a new
        ' CreateArray call whose length comes from EmbeddedData, and the pieces are joined in
        ' index order.
        Dim values As String()

        ' The external accounting file is read only when UseExternalFile is set and the file
        ' exists in the startup folder. If the file is missing, this step is skipped without an
        ' error and only main-database rows are added.
        If UseExternalFile Then
            ' The file name from the string table is used twice, once for the existence check and
            ' once inside the connection string, so both refer to the same file.
            ruta_resultados = StringTable.GetString(577)
            ' The path is the startup folder, then a separator from the string table, then the
            ' file name. The connection string below repeats those same three parts in the same
            ' order.
            If System.IO.File.Exists(Application.StartupPath & _
                                     StringTable.GetString(592) & _
                                     ruta_resultados) Then
                ' The array length must cover every index assigned below. Otherwise the
                ' assignments throw IndexOutOfRangeException before any connection is made.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(16864))
                values(EmbeddedData.ReadInt32At(16868)) = StringTable.GetString(607)
                values(EmbeddedData.ReadInt32At(16872)) = Application.StartupPath
                values(EmbeddedData.ReadInt32At(16876)) = StringTable.GetString(592)
                values(EmbeddedData.ReadInt32At(16880)) = ruta_resultados
                values(EmbeddedData.ReadInt32At(16884)) = StringTable.GetString(700)
                ' String.Concat joins the elements in index order and treats any element left
                ' unset as empty text.
                conexionok = String.Concat(values)
                ' Creating the connection does not open it. The State check below opens it only
                ' when it is in the state read from EmbeddedData.
                OleDbConn = New OleDb.OleDbConnection(conexionok)
                ' Every query in this block runs through this connection, which is handed to
                ' ConexionBD after this check.
                If OleDbConn.State = EmbeddedData.ReadInt32At(16888) Then OleDbConn.Open()
                ' The Try begins after Open. Finally therefore closes the connection if any
                ' external query throws, but an exception from Open itself leaves the method
                ' before the Try.
                Try
                ' ConexionBD receives the already opened connection and runs each external query
                ' through it.
                conexion = New Utilidades.ConexionBD(OleDbConn)

                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(16892))
                ' The external queries use the same string-table pieces as the matching
                ' main-database queries further down. Both sources get the same question, sent
                ' over different connections.
                values(EmbeddedData.ReadInt32At(16896)) = StringTable.GetString(62568)
                ' The first-month query filters on BoxNumber and _month1, and the second on _year2
                ' and _month2, matching the labels given to their rows. The numbers are joined
                ' into the SQL text as they are.
                values(EmbeddedData.ReadInt32At(16900)) = CStr(BoxNumber)
                values(EmbeddedData.ReadInt32At(16904)) = StringTable.GetString(11717)
                values(EmbeddedData.ReadInt32At(16908)) = CStr(_month1)
                values(EmbeddedData.ReadInt32At(16912)) = StringTable.GetString(63000)
                ' The query is its pieces joined in order. Each query builds its own array, so
                ' changing a piece here affects only this external first-month query.
                sql = String.Concat(values)
                ' The returned reader replaces the one held before, and the loop below reads it
                ' through to the end.
                reader = conexion.ConsultaBD_DataTableReader(sql)

                ' Each result row adds one table row. An empty result adds nothing, leaving only
                ' the placeholder days for that month.
                While reader.Read = True
                    ' Each result row becomes its own table row. Several rows can share a date,
                    ' and they stay separate rows in dt rather than being summed here.
                    row = dt.NewRow
                    ' The inner FormatNumber already rounds to AppConfig.DecimalPlaces and returns
                    ' text. The outer call formats that text again to the same places, so the
                    ' value keeps the same rounding. With two places, 1234.567 becomes 1234.57
                    ' either way.
                    row(StringTable.GetString(1760)) = FormatNumber(FormatNumber( _
                                                        reader(StringTable.GetString(1779)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(16916), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16920), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16924), TriState)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(16928), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16932), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16936), TriState))
                    ' The result's date column is formatted with the shared format string, so this
                    ' row's date text matches its placeholder day exactly.
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                    ' This row came from the external file, yet it gets the same first-month label
                    ' as the placeholder days and the main-database rows.
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                                                   StringTable.GetString(62561) & _
                                                   BoxNumber
                    dt.Rows.Add(row)
                End While

                ' Second-month version of the query above. Only the year and the month joined into
                ' the text differ.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(16940))
                values(EmbeddedData.ReadInt32At(16944)) = StringTable.GetString(62568)
                ' For the second month the year comes from _year2, not from BoxNumber.
                values(EmbeddedData.ReadInt32At(16948)) = CStr(_year2)
                values(EmbeddedData.ReadInt32At(16952)) = StringTable.GetString(11717)
                values(EmbeddedData.ReadInt32At(16956)) = CStr(_month2)
                values(EmbeddedData.ReadInt32At(16960)) = StringTable.GetString(63000)
                sql = String.Concat(values)
                reader = conexion.ConsultaBD_DataTableReader(sql)

                ' This loop formats the amount once, while the first-month loop formats it twice.
                ' As the earlier comment shows, both produce the same text.
                While reader.Read = True
                    row = dt.NewRow
                    row(StringTable.GetString(1760)) = FormatNumber( _
                                                        reader(StringTable.GetString(1779)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(16964), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16968), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(16972), TriState))
                    ' The date uses the same column and format as the first-month rows, so both
                    ' months' rows are keyed identically by date text.
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                                                   StringTable.GetString(62561) & _
                                                   _year2
                    dt.Rows.Add(row)
                End While

                ' These extra queries run only when IncludeAll is set. Without it, neither source
                ' adds these rows.
                If IncludeAll Then

                    ' The IncludeAll queries use a different opening piece and a different
                    ' separator between year and month than the base query. They keep the same
                    ' closing piece.
                    values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(16976))
                    values(EmbeddedData.ReadInt32At(16980)) = StringTable.GetString(63041)
                    ' As in the base query, the first month filters on BoxNumber and _month1.
                    values(EmbeddedData.ReadInt32At(16984)) = CStr(BoxNumber)
                    values(EmbeddedData.ReadInt32At(16988)) = StringTable.GetString(2994)
                    values(EmbeddedData.ReadInt32At(16992)) = CStr(_month1)
                    values(EmbeddedData.ReadInt32At(16996)) = StringTable.GetString(63000)
                    sql = String.Concat(values)
                    reader = conexion.ConsultaBD_DataTableReader(sql)

                    ' These rows read the same amount and date columns as the base query and store
                    ' the amount without negation.
                    While reader.Read = True
                        row = dt.NewRow
                        row(StringTable.GetString(1760)) = FormatNumber( _
                                                            reader(StringTable.GetString(1779)), _
                                                            AppConfig.DecimalPlaces, _
                                                            CType(EmbeddedData.ReadInt32At(17000), TriState), _
                                                            CType(EmbeddedData.ReadInt32At(17004), TriState), _
                                                            CType(EmbeddedData.ReadInt32At(17008), TriState))
                        row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                                                       StringTable.GetString(62561) & _
                                                       BoxNumber
                        dt.Rows.Add(row)
                    End While

                    ' Second-month IncludeAll query. Only _year2 and _month2 change from the
                    ' first-month version.
                    values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17012))
                    values(EmbeddedData.ReadInt32At(17016)) = StringTable.GetString(63041)
                    values(EmbeddedData.ReadInt32At(17020)) = CStr(_year2)
                    values(EmbeddedData.ReadInt32At(17024)) = StringTable.GetString(2994)
                    values(EmbeddedData.ReadInt32At(17028)) = CStr(_month2)
                    values(EmbeddedData.ReadInt32At(17032)) = StringTable.GetString(63000)
                    sql = String.Concat(values)
                    reader = conexion.ConsultaBD_DataTableReader(sql)

                    While reader.Read = True
                        row = dt.NewRow
                        row(StringTable.GetString(1760)) = FormatNumber( _
                                                            reader(StringTable.GetString(1779)), _
                                                            AppConfig.DecimalPlaces, _
                                                            CType(EmbeddedData.ReadInt32At(17036), TriState), _
                                                            CType(EmbeddedData.ReadInt32At(17040), TriState), _
                                                            CType(EmbeddedData.ReadInt32At(17044), TriState))
                        row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                                                       StringTable.GetString(62561) & _
                                                       _year2
                        dt.Rows.Add(row)
                    End While

                End If

                ' This query kind reads the same columns as the base query, but its amounts are
                ' negated below, so its rows enter the table with the opposite sign.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17048))
                values(EmbeddedData.ReadInt32At(17052)) = StringTable.GetString(63803)
                values(EmbeddedData.ReadInt32At(17056)) = CStr(BoxNumber)
                values(EmbeddedData.ReadInt32At(17060)) = StringTable.GetString(3981)
                values(EmbeddedData.ReadInt32At(17064)) = CStr(_month1)
                values(EmbeddedData.ReadInt32At(17068)) = StringTable.GetString(63000)
                sql = String.Concat(values)
                reader = conexion.ConsultaBD_DataTableReader(sql)

                While reader.Read = True
                    row = dt.NewRow
                    ' FormatNumber returns rounded text, and CDbl turns it back into a Double so
                    ' it can be negated. With two decimal places, 150.256 is stored as -150.26.
                    ' CDbl reads the text with the current culture, the same culture FormatNumber
                    ' wrote it with.
                    row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                                        reader(StringTable.GetString(1779)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(17072), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17076), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17080), TriState)))
                    ' The date handling is unchanged from the other queries, so negated rows share
                    ' date text with positive rows of the same day.
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                                                   StringTable.GetString(62561) & _
                                                   BoxNumber
                    dt.Rows.Add(row)
                End While

                ' Second-month version of the negated query. Its rows are negated in the same way.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17084))
                values(EmbeddedData.ReadInt32At(17088)) = StringTable.GetString(63803)
                values(EmbeddedData.ReadInt32At(17092)) = CStr(_year2)
                values(EmbeddedData.ReadInt32At(17096)) = StringTable.GetString(3981)
                values(EmbeddedData.ReadInt32At(17100)) = CStr(_month2)
                values(EmbeddedData.ReadInt32At(17104)) = StringTable.GetString(63000)
                sql = String.Concat(values)
                reader = conexion.ConsultaBD_DataTableReader(sql)

                While reader.Read = True
                    row = dt.NewRow
                    ' Rounding happens in FormatNumber before CDbl, so the value is rounded first
                    ' and negated second. A result that is already negative is stored as positive.
                    row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                                        reader(StringTable.GetString(1779)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(17108), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17112), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17116), TriState)))
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                                                   StringTable.GetString(62561) & _
                                                   _year2
                    dt.Rows.Add(row)
                End While

                ' This query kind differs from the others in its opening piece, its separator and
                ' its closing piece. Its closing piece is not the one the other queries end with.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17120))
                values(EmbeddedData.ReadInt32At(17124)) = StringTable.GetString(64207)
                values(EmbeddedData.ReadInt32At(17128)) = CStr(BoxNumber)
                values(EmbeddedData.ReadInt32At(17132)) = StringTable.GetString(31732)
                values(EmbeddedData.ReadInt32At(17136)) = CStr(_month1)
                values(EmbeddedData.ReadInt32At(17140)) = StringTable.GetString(64359)
                sql = String.Concat(values)
                reader = conexion.ConsultaBD_DataTableReader(sql)

                ' This query reads its amount and date from different column names than the other
                ' queries, so its rows use their own keys.
                While reader.Read = True
                    row = dt.NewRow
                    ' First-month amounts of this query are read from its own amount column and
                    ' stored as formatted text without negation.
                    row(StringTable.GetString(1760)) = FormatNumber( _
                                                        reader(StringTable.GetString(31949)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(17144), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17148), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17152), TriState))
                    ' The date comes from this query's own date column but still uses the shared
                    ' format, so the row lines up with the placeholder day.
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(53723)), StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                                                   StringTable.GetString(62561) & _
                                                   BoxNumber
                    dt.Rows.Add(row)
                End While

                ' Second-month version, built from the same pieces as the first-month query above.
                values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17156))
                values(EmbeddedData.ReadInt32At(17160)) = StringTable.GetString(64207)
                values(EmbeddedData.ReadInt32At(17164)) = CStr(_year2)
                values(EmbeddedData.ReadInt32At(17168)) = StringTable.GetString(31732)
                values(EmbeddedData.ReadInt32At(17172)) = CStr(_month2)
                values(EmbeddedData.ReadInt32At(17176)) = StringTable.GetString(64359)
                sql = String.Concat(values)
                reader = conexion.ConsultaBD_DataTableReader(sql)

                While reader.Read = True
                    row = dt.NewRow
                    ' Unlike the first-month rows of this query, these second-month amounts are
                    ' negated. The main-database copy of this query does the same, so changes to
                    ' the sign belong in both sources.
                    row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                                        reader(StringTable.GetString(31949)), _
                                                        AppConfig.DecimalPlaces, _
                                                        CType(EmbeddedData.ReadInt32At(17180), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17184), TriState), _
                                                        CType(EmbeddedData.ReadInt32At(17188), TriState)))
                    row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(53723)), StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                                                   StringTable.GetString(62561) & _
                                                   _year2
                    dt.Rows.Add(row)
                End While

                Finally
                    ' This runs whether the queries succeed or throw, so the external connection
                    ' is closed before the main-database queries start. An exception still
                    ' propagates after Close.
                    OleDbConn.Close()
                End Try

            End If

        End If

        ' The main database is always queried, whether or not the external file was read. Its rows
        ' follow the external ones in the same table, so one day can hold several rows from
        ' different sources.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17192))
        ' From here on, queries run through DbConnection instead of the external conexion. The
        ' pieces are the same as those of the external base query.
        values(EmbeddedData.ReadInt32At(17196)) = StringTable.GetString(62568)
        values(EmbeddedData.ReadInt32At(17200)) = CStr(BoxNumber)
        values(EmbeddedData.ReadInt32At(17204)) = StringTable.GetString(11717)
        values(EmbeddedData.ReadInt32At(17208)) = CStr(_month1)
        values(EmbeddedData.ReadInt32At(17212)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        ' The main-database queries go through the class's DbConnection member. This method
        ' neither opens nor closes a connection for them.
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            ' The amount is formatted twice here, as in the external first-month base query, and
            ' the result is the same rounded text.
            row(StringTable.GetString(1760)) = FormatNumber(FormatNumber( _
                                                reader(StringTable.GetString(1779)), _
                                                AppConfig.DecimalPlaces, _
                                                CType(EmbeddedData.ReadInt32At(17216), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17220), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17224), TriState)), _
                                                AppConfig.DecimalPlaces, _
                                                CType(EmbeddedData.ReadInt32At(17228), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17232), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17236), TriState))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            ' Main-database rows carry the same first-month label as the placeholder and external
            ' rows, so all three sources group under one label.
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                StringTable.GetString(62561) & _
                BoxNumber
            dt.Rows.Add(row)
        End While

        ' Second-month main-database base query, filtered on _year2 and _month2.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17240))
        values(EmbeddedData.ReadInt32At(17244)) = StringTable.GetString(62568)
        values(EmbeddedData.ReadInt32At(17248)) = CStr(_year2)
        values(EmbeddedData.ReadInt32At(17252)) = StringTable.GetString(11717)
        values(EmbeddedData.ReadInt32At(17256)) = CStr(_month2)
        values(EmbeddedData.ReadInt32At(17260)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            row(StringTable.GetString(1760)) = FormatNumber( _
                                        reader(StringTable.GetString(1779)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17264), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17268), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17272), TriState))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                StringTable.GetString(62561) & _
                _year2
            dt.Rows.Add(row)
        End While

        ' This query kind runs only against the main database and has no counterpart in the
        ' external block. Its first-month amounts are formatted twice and its second-month amounts
        ' once.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17276))
        values(EmbeddedData.ReadInt32At(17280)) = StringTable.GetString(64390)
        values(EmbeddedData.ReadInt32At(17284)) = CStr(BoxNumber)
        values(EmbeddedData.ReadInt32At(17288)) = StringTable.GetString(5920)
        values(EmbeddedData.ReadInt32At(17292)) = CStr(_month1)
        values(EmbeddedData.ReadInt32At(17296)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            row(StringTable.GetString(1760)) = FormatNumber(FormatNumber( _
                                                reader(StringTable.GetString(1779)), _
                                                AppConfig.DecimalPlaces, _
                                                CType(EmbeddedData.ReadInt32At(17300), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17304), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17308), TriState)), _
                                                AppConfig.DecimalPlaces, _
                                                CType(EmbeddedData.ReadInt32At(17312), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17316), TriState), _
                                                CType(EmbeddedData.ReadInt32At(17320), TriState))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                StringTable.GetString(62561) & _
                BoxNumber
            dt.Rows.Add(row)
        End While

        ' Second-month version of the main-database-only query, with the same pieces and _year2
        ' and _month2 joined in.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17324))
        values(EmbeddedData.ReadInt32At(17328)) = StringTable.GetString(64390)
        values(EmbeddedData.ReadInt32At(17332)) = CStr(_year2)
        values(EmbeddedData.ReadInt32At(17336)) = StringTable.GetString(5920)
        values(EmbeddedData.ReadInt32At(17340)) = CStr(_month2)
        values(EmbeddedData.ReadInt32At(17344)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            row(StringTable.GetString(1760)) = FormatNumber( _
                                        reader(StringTable.GetString(1779)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17348), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17352), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17356), TriState))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                StringTable.GetString(62561) & _
                _year2
            dt.Rows.Add(row)
        End While

        ' The same IncludeAll rule applies to the main database as to the external file above.
        If IncludeAll Then

            ' The main-database IncludeAll queries use the same pieces as the external ones and
            ' store their amounts without negation.
            values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17360))
            values(EmbeddedData.ReadInt32At(17364)) = StringTable.GetString(63041)
            values(EmbeddedData.ReadInt32At(17368)) = CStr(BoxNumber)
            values(EmbeddedData.ReadInt32At(17372)) = StringTable.GetString(2994)
            values(EmbeddedData.ReadInt32At(17376)) = CStr(_month1)
            values(EmbeddedData.ReadInt32At(17380)) = StringTable.GetString(63000)
            sql = String.Concat(values)
            reader = DbConnection.ConsultaBD_DataTableReader(sql)
            While reader.Read = True
                row = dt.NewRow
                row(StringTable.GetString(1760)) = FormatNumber( _
                                            reader(StringTable.GetString(1779)), _
                                            AppConfig.DecimalPlaces, _
                                            CType(EmbeddedData.ReadInt32At(17384), TriState), _
                                            CType(EmbeddedData.ReadInt32At(17388), TriState), _
                                            CType(EmbeddedData.ReadInt32At(17392), TriState))
                row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                    StringTable.GetString(62561) & _
                    BoxNumber
                dt.Rows.Add(row)
            End While

            ' Second-month IncludeAll query against the main database.
            values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17396))
            values(EmbeddedData.ReadInt32At(17400)) = StringTable.GetString(63041)
            values(EmbeddedData.ReadInt32At(17404)) = CStr(_year2)
            values(EmbeddedData.ReadInt32At(17408)) = StringTable.GetString(2994)
            values(EmbeddedData.ReadInt32At(17412)) = CStr(_month2)
            values(EmbeddedData.ReadInt32At(17416)) = StringTable.GetString(63000)
            sql = String.Concat(values)
            reader = DbConnection.ConsultaBD_DataTableReader(sql)
            While reader.Read = True
                row = dt.NewRow
                row(StringTable.GetString(1760)) = FormatNumber( _
                                            reader(StringTable.GetString(1779)), _
                                            AppConfig.DecimalPlaces, _
                                            CType(EmbeddedData.ReadInt32At(17420), TriState), _
                                            CType(EmbeddedData.ReadInt32At(17424), TriState), _
                                            CType(EmbeddedData.ReadInt32At(17428), TriState))
                row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                    StringTable.GetString(62561) & _
                    _year2
                dt.Rows.Add(row)
            End While

        End If

        ' The negated query kind, now against the main database. It uses the same pieces as its
        ' external counterpart.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17432))
        values(EmbeddedData.ReadInt32At(17436)) = StringTable.GetString(63803)
        values(EmbeddedData.ReadInt32At(17440)) = CStr(BoxNumber)
        values(EmbeddedData.ReadInt32At(17444)) = StringTable.GetString(3981)
        values(EmbeddedData.ReadInt32At(17448)) = CStr(_month1)
        values(EmbeddedData.ReadInt32At(17452)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            ' As in the external block, the amount is rounded to text by FormatNumber, read back
            ' by CDbl and then negated.
            row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                        reader(StringTable.GetString(1779)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17456), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17460), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17464), TriState)))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                StringTable.GetString(62561) & _
                BoxNumber
            dt.Rows.Add(row)
        End While

        ' Second-month version of the negated main-database query.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17468))
        values(EmbeddedData.ReadInt32At(17472)) = StringTable.GetString(63803)
        values(EmbeddedData.ReadInt32At(17476)) = CStr(_year2)
        values(EmbeddedData.ReadInt32At(17480)) = StringTable.GetString(3981)
        values(EmbeddedData.ReadInt32At(17484)) = CStr(_month2)
        values(EmbeddedData.ReadInt32At(17488)) = StringTable.GetString(63000)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                        reader(StringTable.GetString(1779)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17492), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17496), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17500), TriState)))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(7488)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                StringTable.GetString(62561) & _
                _year2
            dt.Rows.Add(row)
        End While

        ' The query kind with its own amount and date columns, against the main database. Its
        ' pieces match the external version.
        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17504))
        values(EmbeddedData.ReadInt32At(17508)) = StringTable.GetString(64207)
        values(EmbeddedData.ReadInt32At(17512)) = CStr(BoxNumber)
        values(EmbeddedData.ReadInt32At(17516)) = StringTable.GetString(31732)
        values(EmbeddedData.ReadInt32At(17520)) = CStr(_month1)
        values(EmbeddedData.ReadInt32At(17524)) = StringTable.GetString(64359)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            row(StringTable.GetString(1760)) = FormatNumber( _
                                        reader(StringTable.GetString(31949)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17528), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17532), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17536), TriState))
            ' This uses the query's own date column, formatted like every other row so that it
            ' lines up by day.
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(53723)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month1) & _
                StringTable.GetString(62561) & _
                BoxNumber
            dt.Rows.Add(row)
        End While

        values = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17540))
        values(EmbeddedData.ReadInt32At(17544)) = StringTable.GetString(64207)
        values(EmbeddedData.ReadInt32At(17548)) = CStr(_year2)
        values(EmbeddedData.ReadInt32At(17552)) = StringTable.GetString(31732)
        values(EmbeddedData.ReadInt32At(17556)) = CStr(_month2)
        values(EmbeddedData.ReadInt32At(17560)) = StringTable.GetString(64359)
        sql = String.Concat(values)
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read = True
            row = dt.NewRow
            ' The second-month amounts are negated here, matching the external copy of this query.
            row(StringTable.GetString(1760)) = -CDbl(FormatNumber( _
                                        reader(StringTable.GetString(31949)), _
                                        AppConfig.DecimalPlaces, _
                                        CType(EmbeddedData.ReadInt32At(17564), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17568), TriState), _
                                        CType(EmbeddedData.ReadInt32At(17572), TriState)))
            row(StringTable.GetString(1802)) = Format(reader(StringTable.GetString(53723)), StringTable.GetString(6521))
            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(_month2) & _
                StringTable.GetString(62561) & _
                _year2
            dt.Rows.Add(row)
        End While

        ' Only rows added in this run are sent. Fill accepted the rows it loaded, so they stay
        ' Unchanged, and Update runs the generated insert for each new row. A failed insert throws
        ' here, before the run is recorded below, so a failed save leaves no run record.
        da.Update(dt)

        ' Pieces of the statement that records this run. They are joined with String.Concat, like
        ' the query texts.
        Dim ct1 As String() = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(17576))
        ct1(EmbeddedData.ReadInt32At(17580)) = StringTable.GetString(6165)
        ' Single quotes are doubled so the text stays inside the quoted SQL literal it is joined
        ' into. Observations is handled the same way below.
        ct1(EmbeddedData.ReadInt32At(17584)) = Replace(Description, "'", "''")
        ct1(EmbeddedData.ReadInt32At(17588)) = StringTable.GetString(6226)
        ' ToShortDateString writes the date in the current culture's short format, so the database
        ' must read dates in that same format. Each of the two dates is joined in twice.
        ct1(EmbeddedData.ReadInt32At(17592)) = _fromDate.ToShortDateString
        ct1(EmbeddedData.ReadInt32At(17596)) = StringTable.GetString(6291)
        ' The end date uses the same short-date format as the start date, so both dates are
        ' written in one culture's form.
        ct1(EmbeddedData.ReadInt32At(17600)) = _toDate.ToShortDateString
        ct1(EmbeddedData.ReadInt32At(17604)) = StringTable.GetString(53734)
        ' This is the second appearance of the start date. Because it comes from the same
        ' ToShortDateString call on the same value, both appearances carry identical text.
        ct1(EmbeddedData.ReadInt32At(17608)) = _fromDate.ToShortDateString
        ct1(EmbeddedData.ReadInt32At(17612)) = StringTable.GetString(53801)
        ' The second appearance of the end date, matching its first appearance character for
        ' character.
        ct1(EmbeddedData.ReadInt32At(17616)) = _toDate.ToShortDateString
        ct1(EmbeddedData.ReadInt32At(17620)) = StringTable.GetString(39354)
        ' This uses the same RecordingDb as the call at the start of the method. It runs only
        ' after Update has returned without throwing.
        RecordingDb.GrabacionBD(String.Concat(ct1))
        ' Observations are recorded in a separate statement, after the run record above.
        RecordingDb.GrabacionBD(StringTable.GetString(6359) & _
                                                      Replace(Observations, "'", "''") & _
                                                      StringTable.GetString(58232))

    End Sub

End Class
