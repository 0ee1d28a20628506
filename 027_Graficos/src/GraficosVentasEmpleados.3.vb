Imports System.Data.OleDb
Imports System.IO
Imports App.Resources

Partial Public Class GraficosVentasEmpleados

    ''' <summary>
    ''' Builds the rows behind the chart for one employee and writes them back. It adds placeholder
    ''' rows for the days of the selected month, then appends the results of several query groups,
    ''' first against an optional archive database and then against the primary one, and may repeat
    ''' each group for a comparison year. It then saves every added row through the adapter and
    ''' appends to Title before storing it. All rows share the columns named by StringTable entries
    ''' 1760, 1802 and 1844, so rows from every source line up in one table.
    ''' </summary>
    Private Sub FillMonthlySalesTable()
        ' Reused by every query group below: each group reassigns it from scratch, and the
        ' comparison-year passes rewrite it in place, so at any point it holds only the statement
        ' of the group just built.
        Dim sql As String = ""
        ' Executed on the secondary connection before the adapter is created or filled, so
        ' whatever it changes is already in place when Fill reads the table below.
        SecondaryConnection.GrabacionBD(StringTable.GetString(487))
        ' One reader variable serves every query. Each ConsultaBD_DataTableReader call replaces
        ' the previous reader, and its rows are copied into the table before the next call.
        Dim reader As DataTableReader
        ' Holds both the rows loaded by Fill and every row added below. It is never cleared, so
        ' each step of this method only appends to it.
        Dim table As New DataTable
        ' The adapter's select text comes from StringTable entry 532 and it connects with
        ' AppConfig.ConnectionString. The same adapter writes the table back at the end, so its
        ' select must expose the columns the rows below fill in.
        Dim adapter As New OleDbDataAdapter(StringTable.GetString(532), AppConfig.ConnectionString)
        Dim builder As New OleDbCommandBuilder(adapter)
        ' OleDbCommandBuilder derives the INSERT statement from the select's schema. The Boolean,
        ' true only when the integer at offset 316 is nonzero, decides whether parameter names are
        ' taken from column names.
        adapter.InsertCommand = builder.GetInsertCommand(EmbeddedData.ReadInt32At(316) <> 0)
        ' Fill supplies both the schema that NewRow copies and any rows already stored. Those
        ' loaded rows have RowState Unchanged, so the final Update inserts only the rows added
        ' later in this method.
        adapter.Fill(table)

        'Empty rows for every day of the selected month
        If SelectedMonth > EmbeddedData.ReadInt32At(320) Then
            ' Starts on the day number read at offset 324 of the selected month and year. A day
            ' number outside that month's range makes the DateTime constructor throw before any
            ' placeholder is added.
            Dim day As New DateTime(SelectedYear, SelectedMonth, EmbeddedData.ReadInt32At(324))
            ' The loop stops once stepping carries the date into another month, so the number of
            ' placeholder rows depends on the month's length, the start day and the step read at
            ' offset 332.
            Do While day.Month = SelectedMonth
                Dim emptyRow As DataRow = table.NewRow()
                ' Each placeholder gets the integer from offset 328 in the value column and the
                ' date text in the same pattern (entry 6521) that query rows use in month mode.
                emptyRow(StringTable.GetString(1760)) = EmbeddedData.ReadInt32At(328)
                emptyRow(StringTable.GetString(1802)) = Format(day, StringTable.GetString(6521))
                ' The label joins GetMonthName, the separator from StringTable entry 6425 and the
                ' year. This is the same text the selected-year query rows receive in month mode,
                ' so placeholders fall into their series.
                emptyRow(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                table.Rows.Add(emptyRow)
                ' AddDays takes a Double, which is why this step is read with ReadDoubleAt while
                ' the other values use ReadInt32At.
                day = day.AddDays(EmbeddedData.ReadDoubleAt(332))
            Loop
        End If

        'Archive database
        If HasParsedDate Then
            Dim archiveFile As String = StringTable.GetString(577)
            ' Both the archive file name and the separator that joins it to the startup folder
            ' come from the string table. When the file is missing, the whole archive section is
            ' skipped and only the primary database contributes rows.
            If File.Exists(Application.StartupPath & StringTable.GetString(592) & archiveFile) Then
                Dim archiveConnection As Utilidades.ConexionBD
                Dim oleConnection As OleDbConnection
                ' The archive path is wrapped between a prefix and a suffix from the string table
                ' to form the connection string. This connection is separate from
                ' PrimaryConnection and is closed at the end of the archive section.
                Dim connectionString As String = StringTable.GetString(607) & Application.StartupPath & StringTable.GetString(592) & archiveFile & StringTable.GetString(700)
                oleConnection = New OleDbConnection(connectionString)
                ' The connection is opened only when its State, converted to an integer, equals
                ' the value read at offset 364.
                If CInt(oleConnection.State) = EmbeddedData.ReadInt32At(364) Then oleConnection.Open()
                ' Every archive query below goes through this wrapper, so it receives the
                ' connection after the Open call above.
                archiveConnection = New Utilidades.ConexionBD(oleConnection)

                ' Every query is assembled in the same order. It starts with a base text and a
                ' fragment chosen by month mode, then adds the selected year and the employee
                ' code. It ends with either the selected month between two fragments or a closing
                ' fragment that covers the whole year.
                sql = StringTable.GetString(6536)
                ' Month mode is decided by comparing SelectedMonth with an integer read from
                ' EmbeddedData. Each comparison in this method reads its own offset, so each
                ' branch decides on its own.
                If SelectedMonth > EmbeddedData.ReadInt32At(368) Then
                    sql &= StringTable.GetString(6639)
                Else
                    sql &= StringTable.GetString(6698)
                End If
                ' The year and the employee code are concatenated as plain text. The
                ' comparison-year passes rely on this, because they locate the year by its text.
                sql = sql & StringTable.GetString(6797) & SelectedYear
                sql = sql & StringTable.GetString(7251) & Employee.codigo
                If SelectedMonth > EmbeddedData.ReadInt32At(372) Then
                    sql = sql & StringTable.GetString(1523) & SelectedMonth & StringTable.GetString(7324)
                Else
                    sql &= StringTable.GetString(7399)
                End If
                ' Rows read here are appended after the placeholders. When the query returns a day
                ' already covered by a placeholder, the table holds both rows.
                reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                Do While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    ' FormatNumber rounds the value to AppConfig.DecimalPlaces and returns a
                    ' string. The three TriState arguments, read at offsets 376 to 384, set the
                    ' leading digit, parentheses for negatives and digit grouping.
                    row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(376), TriState), CType(EmbeddedData.ReadInt32At(380), TriState), CType(EmbeddedData.ReadInt32At(384), TriState))
                    ' In month mode the column named by entry 7488 holds a date, formatted with
                    ' the placeholders' pattern so the labels match. Otherwise it holds a month
                    ' number that GetMonthName turns into a name, and the series label is the year
                    ' alone.
                    If SelectedMonth > EmbeddedData.ReadInt32At(388) Then
                        Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                        row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                    Else
                        ' CInt requires the column to hold a numeric month in year mode; a value
                        ' that cannot convert throws and stops the whole method.
                        row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                        row(StringTable.GetString(1844)) = SelectedYear
                    End If
                    table.Rows.Add(row)
                Loop
                ' Runs only when ComparisonYear exceeds the value at offset 392. The statement
                ' just executed is reused with the year text swapped, so both years come back with
                ' identical filters.
                If ComparisonYear > EmbeddedData.ReadInt32At(392) Then
                    ' String.Replace swaps every occurrence of the selected year's digits in the
                    ' statement for ComparisonYear's digits.
                    sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
                    reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                    Do While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(396), TriState), CType(EmbeddedData.ReadInt32At(400), TriState), CType(EmbeddedData.ReadInt32At(404), TriState))
                        If SelectedMonth > EmbeddedData.ReadInt32At(408) Then
                            Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                            row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                            ' Comparison rows carry ComparisonYear in their series label, which
                            ' keeps them apart from the selected-year rows produced by the same
                            ' statement.
                            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                        Else
                            row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                            row(StringTable.GetString(1844)) = ComparisonYear
                        End If
                        table.Rows.Add(row)
                    Loop
                End If

                ' This extra group runs only when ShowFullList is set, here against the archive
                ' and again later against the primary database.
                If ShowFullList Then
                    ' Builds a second statement in the same order as the first group, with its own
                    ' base, month-mode, year, employee and month-filter fragments.
                    sql = StringTable.GetString(7509)
                    If SelectedMonth > EmbeddedData.ReadInt32At(412) Then
                        sql &= StringTable.GetString(7636)
                    Else
                        sql &= StringTable.GetString(7719)
                    End If
                    sql = sql & StringTable.GetString(7846) & SelectedYear
                    sql = sql & StringTable.GetString(8630) & Employee.codigo
                    If SelectedMonth > EmbeddedData.ReadInt32At(416) Then
                        sql = sql & StringTable.GetString(2994) & SelectedMonth & StringTable.GetString(8727)
                    Else
                        sql &= StringTable.GetString(8826)
                    End If
                    reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                    Do While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(420), TriState), CType(EmbeddedData.ReadInt32At(424), TriState), CType(EmbeddedData.ReadInt32At(428), TriState))
                        If SelectedMonth > EmbeddedData.ReadInt32At(432) Then
                            Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                            row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                        Else
                            row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                            row(StringTable.GetString(1844)) = SelectedYear
                        End If
                        table.Rows.Add(row)
                    Loop
                    If ComparisonYear > EmbeddedData.ReadInt32At(436) Then
                        ' At this point sql holds the full-list statement just built, so the
                        ' comparison pass repeats that statement and not the first group's.
                        sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
                        reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                        Do While reader.Read()
                            Dim row As DataRow = table.NewRow()
                            row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(440), TriState), CType(EmbeddedData.ReadInt32At(444), TriState), CType(EmbeddedData.ReadInt32At(448), TriState))
                            If SelectedMonth > EmbeddedData.ReadInt32At(452) Then
                                Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                                row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                            Else
                                row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                                row(StringTable.GetString(1844)) = ComparisonYear
                            End If
                            table.Rows.Add(row)
                        Loop
                    End If
                End If

                ' This group's amounts are stored negated, for both the selected year and the
                ' comparison year.
                sql = StringTable.GetString(8939)
                If SelectedMonth > EmbeddedData.ReadInt32At(456) Then
                    sql &= StringTable.GetString(9038)
                Else
                    sql &= StringTable.GetString(9093)
                End If
                sql = sql & StringTable.GetString(9190) & SelectedYear
                sql = sql & StringTable.GetString(9616) & Employee.codigo
                If SelectedMonth > EmbeddedData.ReadInt32At(460) Then
                    sql = sql & StringTable.GetString(3981) & SelectedMonth & StringTable.GetString(9685)
                Else
                    sql &= StringTable.GetString(9756)
                End If
                reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                Do While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    ' The formatted string is parsed back with CDbl and negated. For example, with
                    ' two decimal places and no grouping, a stored 12.5 becomes "12.50" and then
                    ' -12.5.
                    row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(464), TriState), CType(EmbeddedData.ReadInt32At(468), TriState), CType(EmbeddedData.ReadInt32At(472), TriState)))
                    If SelectedMonth > EmbeddedData.ReadInt32At(476) Then
                        Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                        row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                    Else
                        row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                        row(StringTable.GetString(1844)) = SelectedYear
                    End If
                    table.Rows.Add(row)
                Loop
                If ComparisonYear > EmbeddedData.ReadInt32At(480) Then
                    ' The year swap works on the negated group's statement, so the comparison rows
                    ' from this pass are negated in the same way.
                    sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
                    reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                    Do While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(484), TriState), CType(EmbeddedData.ReadInt32At(488), TriState), CType(EmbeddedData.ReadInt32At(492), TriState)))
                        If SelectedMonth > EmbeddedData.ReadInt32At(496) Then
                            Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                            row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                        Else
                            row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                            row(StringTable.GetString(1844)) = ComparisonYear
                        End If
                        table.Rows.Add(row)
                    Loop
                End If

                ' This group has its own base text, year fragment and employee fragment, but
                ' reuses the first group's month-mode fragment and month-filter fragments. Its
                ' selected-year amounts keep their sign.
                sql = StringTable.GetString(9841)
                If SelectedMonth > EmbeddedData.ReadInt32At(500) Then
                    sql &= StringTable.GetString(6639)
                Else
                    sql &= StringTable.GetString(9954)
                End If
                sql = sql & StringTable.GetString(10055) & SelectedYear
                sql = sql & StringTable.GetString(10543) & Employee.codigo
                If SelectedMonth > EmbeddedData.ReadInt32At(504) Then
                    ' The month filter is appended in two steps here but produces the same text as
                    ' the single concatenation in the first group.
                    sql = sql & StringTable.GetString(1523) & SelectedMonth
                    sql &= StringTable.GetString(7324)
                Else
                    sql &= StringTable.GetString(7399)
                End If
                reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                Do While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(508), TriState), CType(EmbeddedData.ReadInt32At(512), TriState), CType(EmbeddedData.ReadInt32At(516), TriState))
                    If SelectedMonth > EmbeddedData.ReadInt32At(520) Then
                        Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                        row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                    Else
                        row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                        row(StringTable.GetString(1844)) = SelectedYear
                    End If
                    table.Rows.Add(row)
                Loop
                If ComparisonYear > EmbeddedData.ReadInt32At(524) Then
                    sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
                    reader = archiveConnection.ConsultaBD_DataTableReader(sql)
                    Do While reader.Read()
                        Dim row As DataRow = table.NewRow()
                        ' Unlike this group's selected-year pass above, the comparison pass
                        ' negates its amounts.
                        row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(528), TriState), CType(EmbeddedData.ReadInt32At(532), TriState), CType(EmbeddedData.ReadInt32At(536), TriState)))
                        If SelectedMonth > EmbeddedData.ReadInt32At(540) Then
                            Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                            row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                            row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                        Else
                            row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                            row(StringTable.GetString(1844)) = ComparisonYear
                        End If
                        table.Rows.Add(row)
                    Loop
                End If
                ' Closes the archive connection once all archive groups have run. The primary
                ' queries below go through PrimaryConnection, which this method neither opens nor
                ' closes.
                oleConnection.Close()
            End If
        End If

        'Main database
        sql = StringTable.GetString(6536)
        ' The primary database receives the same statements as the archive, built from the same
        ' string-table entries. A period stored in both sources therefore contributes rows from
        ' each.
        If SelectedMonth > EmbeddedData.ReadInt32At(544) Then
            sql &= StringTable.GetString(6639)
        Else
            sql &= StringTable.GetString(6698)
        End If
        sql = sql & StringTable.GetString(6797) & SelectedYear
        sql = sql & StringTable.GetString(7251) & Employee.codigo
        If SelectedMonth > EmbeddedData.ReadInt32At(548) Then
            sql = sql & StringTable.GetString(1523) & SelectedMonth & StringTable.GetString(7324)
        Else
            sql &= StringTable.GetString(7399)
        End If
        ' These rows land after all archive rows, so table order follows source order rather than
        ' date.
        reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
        Do While reader.Read()
            Dim row As DataRow = table.NewRow()
            row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(552), TriState), CType(EmbeddedData.ReadInt32At(556), TriState), CType(EmbeddedData.ReadInt32At(560), TriState))
            If SelectedMonth > EmbeddedData.ReadInt32At(564) Then
                Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
            Else
                row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                row(StringTable.GetString(1844)) = SelectedYear
            End If
            table.Rows.Add(row)
        Loop
        ' Same year-swap re-run as in the archive section, here on PrimaryConnection with the
        ' threshold read at offset 568.
        If ComparisonYear > EmbeddedData.ReadInt32At(568) Then
            sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
            reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
            Do While reader.Read()
                Dim row As DataRow = table.NewRow()
                row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(572), TriState), CType(EmbeddedData.ReadInt32At(576), TriState), CType(EmbeddedData.ReadInt32At(580), TriState))
                If SelectedMonth > EmbeddedData.ReadInt32At(584) Then
                    Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                    row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                Else
                    row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                    row(StringTable.GetString(1844)) = ComparisonYear
                End If
                table.Rows.Add(row)
            Loop
        End If

        ' This group has no archive counterpart; it runs only against the primary database. Its
        ' amounts keep their sign for both years.
        sql = StringTable.GetString(10624)
        If SelectedMonth > EmbeddedData.ReadInt32At(588) Then
            sql &= StringTable.GetString(10731)
        Else
            sql &= StringTable.GetString(10794)
        End If
        sql = sql & StringTable.GetString(10897) & SelectedYear
        sql = sql & StringTable.GetString(11375) & Employee.codigo
        If SelectedMonth > EmbeddedData.ReadInt32At(592) Then
            ' Uses its own month-filter fragments (entries 5920 and 11452), unlike the shared ones
            ' in the first and last groups.
            sql = sql & StringTable.GetString(5920) & SelectedMonth & StringTable.GetString(11452)
        Else
            sql &= StringTable.GetString(11531)
        End If
        reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
        Do While reader.Read()
            Dim row As DataRow = table.NewRow()
            row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(596), TriState), CType(EmbeddedData.ReadInt32At(600), TriState), CType(EmbeddedData.ReadInt32At(604), TriState))
            If SelectedMonth > EmbeddedData.ReadInt32At(608) Then
                Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
            Else
                row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                row(StringTable.GetString(1844)) = SelectedYear
            End If
            table.Rows.Add(row)
        Loop
        If ComparisonYear > EmbeddedData.ReadInt32At(612) Then
            sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
            reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
            Do While reader.Read()
                Dim row As DataRow = table.NewRow()
                row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(616), TriState), CType(EmbeddedData.ReadInt32At(620), TriState), CType(EmbeddedData.ReadInt32At(624), TriState))
                If SelectedMonth > EmbeddedData.ReadInt32At(628) Then
                    Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                    row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                Else
                    row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                    row(StringTable.GetString(1844)) = ComparisonYear
                End If
                table.Rows.Add(row)
            Loop
        End If

        ' The full-list group repeats the archive's statement on the primary database under the
        ' same ShowFullList condition.
        If ShowFullList Then
            sql = StringTable.GetString(7509)
            If SelectedMonth > EmbeddedData.ReadInt32At(632) Then
                sql &= StringTable.GetString(7636)
            Else
                sql &= StringTable.GetString(7719)
            End If
            sql = sql & StringTable.GetString(7846) & SelectedYear
            sql = sql & StringTable.GetString(8630) & Employee.codigo
            If SelectedMonth > EmbeddedData.ReadInt32At(636) Then
                sql = sql & StringTable.GetString(2994) & SelectedMonth & StringTable.GetString(8727)
            Else
                sql &= StringTable.GetString(8826)
            End If
            reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
            Do While reader.Read()
                Dim row As DataRow = table.NewRow()
                row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(640), TriState), CType(EmbeddedData.ReadInt32At(644), TriState), CType(EmbeddedData.ReadInt32At(648), TriState))
                If SelectedMonth > EmbeddedData.ReadInt32At(652) Then
                    Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                    row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
                Else
                    row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                    row(StringTable.GetString(1844)) = SelectedYear
                End If
                table.Rows.Add(row)
            Loop
            If ComparisonYear > EmbeddedData.ReadInt32At(656) Then
                sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
                reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
                Do While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(660), TriState), CType(EmbeddedData.ReadInt32At(664), TriState), CType(EmbeddedData.ReadInt32At(668), TriState))
                    If SelectedMonth > EmbeddedData.ReadInt32At(672) Then
                        Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                        row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                        row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                    Else
                        row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                        row(StringTable.GetString(1844)) = ComparisonYear
                    End If
                    table.Rows.Add(row)
                Loop
            End If
        End If

        ' The negating group again, on PrimaryConnection. Its selected-year and comparison-year
        ' rows are both stored with the opposite sign.
        sql = StringTable.GetString(8939)
        If SelectedMonth > EmbeddedData.ReadInt32At(676) Then
            sql &= StringTable.GetString(9038)
        Else
            sql &= StringTable.GetString(9093)
        End If
        sql = sql & StringTable.GetString(9190) & SelectedYear
        sql = sql & StringTable.GetString(9616) & Employee.codigo
        If SelectedMonth > EmbeddedData.ReadInt32At(680) Then
            sql = sql & StringTable.GetString(3981) & SelectedMonth & StringTable.GetString(9685)
        Else
            sql &= StringTable.GetString(9756)
        End If
        reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
        Do While reader.Read()
            Dim row As DataRow = table.NewRow()
            ' Each amount is rounded, then parsed and negated, so the stored value carries at most
            ' AppConfig.DecimalPlaces decimals.
            row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(684), TriState), CType(EmbeddedData.ReadInt32At(688), TriState), CType(EmbeddedData.ReadInt32At(692), TriState)))
            If SelectedMonth > EmbeddedData.ReadInt32At(696) Then
                Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
            Else
                row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                row(StringTable.GetString(1844)) = SelectedYear
            End If
            table.Rows.Add(row)
        Loop
        If ComparisonYear > EmbeddedData.ReadInt32At(700) Then
            sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
            reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
            Do While reader.Read()
                Dim row As DataRow = table.NewRow()
                row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(704), TriState), CType(EmbeddedData.ReadInt32At(708), TriState), CType(EmbeddedData.ReadInt32At(712), TriState)))
                If SelectedMonth > EmbeddedData.ReadInt32At(716) Then
                    Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                    row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                Else
                    row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                    row(StringTable.GetString(1844)) = ComparisonYear
                End If
                table.Rows.Add(row)
            Loop
        End If

        ' Mirrors the archive's last group: the selected-year amounts keep their sign, and only
        ' the comparison-year pass below negates them.
        sql = StringTable.GetString(9841)
        If SelectedMonth > EmbeddedData.ReadInt32At(720) Then
            sql &= StringTable.GetString(6639)
        Else
            sql &= StringTable.GetString(9954)
        End If
        sql = sql & StringTable.GetString(10055) & SelectedYear
        sql = sql & StringTable.GetString(10543) & Employee.codigo
        If SelectedMonth > EmbeddedData.ReadInt32At(724) Then
            sql = sql & StringTable.GetString(1523) & SelectedMonth
            sql &= StringTable.GetString(7324)
        Else
            sql &= StringTable.GetString(7399)
        End If
        reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
        Do While reader.Read()
            Dim row As DataRow = table.NewRow()
            row(StringTable.GetString(1760)) = FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(728), TriState), CType(EmbeddedData.ReadInt32At(732), TriState), CType(EmbeddedData.ReadInt32At(736), TriState))
            If SelectedMonth > EmbeddedData.ReadInt32At(740) Then
                Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear
            Else
                row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                row(StringTable.GetString(1844)) = SelectedYear
            End If
            table.Rows.Add(row)
        Loop
        If ComparisonYear > EmbeddedData.ReadInt32At(744) Then
            sql = sql.Replace(CStr(SelectedYear), CStr(ComparisonYear))
            reader = PrimaryConnection.ConsultaBD_DataTableReader(sql)
            Do While reader.Read()
                Dim row As DataRow = table.NewRow()
                ' Negated, unlike the selected-year pass of this same group at the top of this
                ' block.
                row(StringTable.GetString(1760)) = -CDbl(FormatNumber(reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(748), TriState), CType(EmbeddedData.ReadInt32At(752), TriState), CType(EmbeddedData.ReadInt32At(756), TriState)))
                If SelectedMonth > EmbeddedData.ReadInt32At(760) Then
                    Dim monthDate As Date = CDate(reader(StringTable.GetString(7488)))
                    row(StringTable.GetString(1802)) = Format(monthDate, StringTable.GetString(6521))
                    row(StringTable.GetString(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & ComparisonYear
                Else
                    row(StringTable.GetString(1802)) = AppConfig.GetMonthName(CInt(reader(StringTable.GetString(7488))))
                    row(StringTable.GetString(1844)) = ComparisonYear
                End If
                table.Rows.Add(row)
            Loop
        End If

        'Save table
        adapter.Update(table)
        ' Runs after Update has written the added rows. Single quotes in EmployeeName are doubled
        ' so a name containing an apostrophe stays one SQL string literal. The two dates are
        ' inserted in the current culture's short date format.
        SecondaryConnection.GrabacionBD(StringTable.GetString(6165) & Replace(EmployeeName, "'", "''") & StringTable.GetString(6226) & StartDate.ToShortDateString() & StringTable.GetString(6291) & EndDate.ToShortDateString() & StringTable.GetString(6356))

        'Chart title
        If ComparisonYear > EmbeddedData.ReadInt32At(796) Then
            ' Title is appended to rather than replaced, so it keeps whatever text it held before
            ' this call. When a comparison year is set, this branch wins over month mode, and the
            ' title carries no month or year. Mid takes part of Employee.apellidos from a 1-based
            ' start, with a length read from EmbeddedData, and returns the rest of the string when
            ' that length runs past its end.
            Title &= StringTable.GetString(6420) & Employee.nombre & StringTable.GetString(11624) & Mid(Employee.apellidos, EmbeddedData.ReadInt32At(824), EmbeddedData.ReadInt32At(828)) & StringTable.GetString(11627)
        ElseIf SelectedMonth > EmbeddedData.ReadInt32At(836) Then
            ' In month mode the title adds the month name, the separator from entry 6425 and the
            ' selected year.
            Title &= StringTable.GetString(11624) & Employee.nombre & StringTable.GetString(11624) & Mid(Employee.apellidos, EmbeddedData.ReadInt32At(864), EmbeddedData.ReadInt32At(868)) & StringTable.GetString(6420) & AppConfig.GetMonthName(SelectedMonth) & StringTable.GetString(6425) & SelectedYear & StringTable.GetString(11627)
        Else
            ' Otherwise the title adds only the selected year after the name.
            Title &= StringTable.GetString(11624) & Employee.nombre & StringTable.GetString(11624) & Mid(Employee.apellidos, EmbeddedData.ReadInt32At(916), EmbeddedData.ReadInt32At(920)) & StringTable.GetString(6420) & SelectedYear & StringTable.GetString(11627)
        End If
        ' Title is stored through the secondary connection with its single quotes doubled, the
        ' same escaping used for the employee name above.
        SecondaryConnection.GrabacionBD(StringTable.GetString(6359) & Replace(Title, "'", "''") & StringTable.GetString(11630))
    End Sub

End Class
