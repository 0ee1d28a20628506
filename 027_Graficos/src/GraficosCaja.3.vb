' Rebuilds the BALAN38 table with one period's daily income, expense and balance figures, and then
' records the run in DESCRIPCIONES. The method first empties BALAN38 and loads its columns into an
' in-memory DataTable. It adds two placeholder rows per calendar day and then rows summed per
' FECHA_ASIENTO from the BALANCETEORICO-ANT data, read from an optional spreadsheet and then from
' DbConnection. When IsCompared is set, most groups are also queried for the same window one year
' later, labelled with the following year. All collected rows are written back in a single adapter
' Update before the two DESCRIPCIONES inserts run.
Imports Utilidades
Imports System.IO
Imports System.Data.OleDb
Imports App.Resources

Partial Public Class GraficosCaja

    ''' <summary>
    ''' Relies on class state set beforehand: _fromDate and _toDate, the UseExternalFile, IsCompared
    ''' and IncludeAll flags, DateFormat, RutaArchivosInformes, Description and Observations. Every
    ''' row reuses the ID column for its value, whether a fixed marker or an amount, so readers of
    ''' BALAN38 tell rows apart by FECHAD and AÑO.
    ''' </summary>
    Private Sub FillAndSaveMonthlyReport()
        Dim consulta As String = ""
        ' Clears the whole table before the rebuild, so each run replaces the previous contents
        ' instead of adding to them.
        Dim RegAfectados As Integer = RecordingDb.GrabacionBD("Delete from BALAN38")
        Dim lector As DataTableReader
        Dim t As New DataTable
        ' The command builder derives the INSERT statement from this SELECT, so the SELECT must
        ' return the table's key columns for the builder to work.
        Dim adap As New OleDbDataAdapter("SELECT * from BALAN38", AppConfig.bdConta)
        Dim comand As New OleDbCommandBuilder(adap)
        ' Passing True makes the generated insert use column names as parameter names; only
        ' inserts are needed because every row in t is added, never edited or deleted.
        adap.InsertCommand = comand.GetInsertCommand(True)
        ' Fill gives t the columns of BALAN38, so later NewRow calls produce rows that match the
        ' table. Because the rows are added in memory, the final Update sends them all through the
        ' insert command.
        adap.Fill(t)

        ' Formatting as a short date and assigning the string back to a Date field drops any time
        ' of day. Without this, the day loop and the date comparisons below could miss the last
        ' day.
        _toDate = Format(_toDate, "short date")
        _fromDate = Format(_fromDate, "short date")
        ' The loop cursor starts at the period start. After the loop ends it holds the day after
        ' _toDate, and the balance rows below use it as their date.
        Dim miFechaD2 As Date = Format(_fromDate, "short date")
        'Recorremos el Rango de Fechas
        While miFechaD2 <= _toDate
            'AÑO 1
            Dim NewRow As DataRow = t.NewRow
            ' One row per day with value 2 for the end-date year and one with value 3 for the
            ' following year, so every day in the range appears for both years. Example: a
            ' three-day range gives six rows.
            NewRow("ID") = 2
            NewRow("FECHAD") = miFechaD2.ToShortDateString()
            ' Rows are labelled with _toDate's year even when the range starts in the previous
            ' year, for example a December-to-January range.
            NewRow("AÑO") = _toDate.Year.ToString
            t.Rows.Add(NewRow)

            'AÑO 2
            Dim NewRow2 As DataRow = t.NewRow
            NewRow2("ID") = 3
            NewRow2("FECHAD") = miFechaD2.ToShortDateString()
            ' The second-year label is always _toDate's year plus one, matching the shifted
            ' windows queried when IsCompared is set.
            NewRow2("AÑO") = _toDate.AddYears(1).Year.ToString 'AÑO2
            t.Rows.Add(NewRow2)
            ' Advancing by AddDays and re-normalising keeps the cursor on whole days, so the
            ' inclusive comparison with _toDate ends after exactly one pass per day.
            miFechaD2 = miFechaD2.AddDays(1)
            miFechaD2 = Format(miFechaD2, "short date")
        End While

        '***********************************************************
        If UseExternalFile Then
            ' The spreadsheet part runs only when the flag is set and the file exists under the
            ' application folder plus RutaArchivosInformes; otherwise it is skipped without an
            ' error.
            Dim rutaBalTeoricoPos As String = "BALANCETEORICO-ANT.xls"
            If File.Exists(Application.StartupPath & RutaArchivosInformes & rutaBalTeoricoPos) Then

                ' Jet OLEDB opens the .xls workbook as a database. Excel 8.0 selects the binary
                ' workbook format, and HDR=NO tells the driver that the first row is not a header.
                Dim cadConexionADO_teoricoPos As String = _
                "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" _
                & Application.StartupPath & RutaArchivosInformes & rutaBalTeoricoPos _
                & ";Extended Properties=""Excel 8.0;HDR=NO"""

                Dim BaseDatosTeorico As New OleDbConnection(cadConexionADO_teoricoPos)
                ' Opens the connection only if it is closed, and it is closed again once all
                ' spreadsheet queries are done.
                If (BaseDatosTeorico.State = ConnectionState.Closed) Then BaseDatosTeorico.Open()
                ' Wrapping the connection in ConexionBD lets the spreadsheet be queried through
                ' the same ConsultaBD_DataTableReader call used later for DbConnection.
                Dim BD_XLS_ADO As New ConexionBD(BaseDatosTeorico)

                'INGRESOS del periodo
                consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
                ' The query reads the sheet range A3:U999, one row per FECHA_ASIENTO, summing
                ' SALDO_EUROS for entries with CODIGO_DIARIO 1. The date bounds are included, and
                ' both are formatted with DateFormat.
                lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                While lector.Read
                    Dim fila As DataRow = t.NewRow
                    ' FormatNumber rounds the sum to AppConfig.decimalesMonedaGlobal decimals
                    ' before it is stored. Example: a sum of 10.456 with two decimals is stored as
                    ' 10.46.
                    fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    fila("FECHAD") = lector("FECHA_ASIENTO")
                    fila("AÑO") = _toDate.Year.ToString
                    t.Rows.Add(fila)
                End While
                ' Comparison mode repeats the query over the same days shifted one year forward.
                ' Example: March 1 to 31 of year Y becomes March 1 to 31 of Y+1, and those rows
                ' are labelled Y+1.
                If IsCompared Then
                    consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
                    lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                    While lector.Read
                        Dim fila As DataRow = t.NewRow
                        fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        fila("FECHAD") = lector("FECHA_ASIENTO")
                        fila("AÑO") = _toDate.AddYears(1).Year.ToString
                        t.Rows.Add(fila)
                    End While
                End If

                ' IncludeAll adds the SALDO_DOLARES sums for the same CODIGO_DIARIO 1 entries, as
                ' separate rows with the same date and year labels as the euro rows.
                If IncludeAll Then
                    consulta = "SELECT SUM(SALDO_DOLARES) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
                    lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                    While lector.Read
                        Dim fila As DataRow = t.NewRow
                        fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        fila("FECHAD") = lector("FECHA_ASIENTO")
                        fila("AÑO") = _toDate.Year.ToString
                        t.Rows.Add(fila)
                    End While
                    If IsCompared Then
                        consulta = "SELECT SUM(SALDO_DOLARES) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
                        lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                        While lector.Read
                            Dim fila As DataRow = t.NewRow
                            fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                            fila("FECHAD") = lector("FECHA_ASIENTO")
                            fila("AÑO") = _toDate.AddYears(1).Year.ToString
                            t.Rows.Add(fila)
                        End While
                    End If
                End If

                'PROYECCIONES DE GASTOS
                consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 2 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
                ' CODIGO_DIARIO 2 entries are projected expenses, taken from the spreadsheet.
                lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                While lector.Read()
                    Dim fila As DataRow = t.NewRow
                    ' Expense sums are negated so they sit below zero next to the income rows.
                    ' Example: a rounded 10.46 is stored as -10.46.
                    fila("ID") = -FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    fila("FECHAD") = lector("FECHA_ASIENTO")
                    fila("AÑO") = _toDate.Year.ToString
                    t.Rows.Add(fila)
                End While
                lector.Close()
                If IsCompared Then
                    consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 2 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
                    lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                    While lector.Read()
                        Dim fila As DataRow = t.NewRow
                        fila("ID") = -FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        fila("FECHAD") = lector("FECHA_ASIENTO")
                        fila("AÑO") = _toDate.AddYears(1).Year.ToString
                        t.Rows.Add(fila)
                    End While
                End If
                'FIN DE PROYECCIONES DE GASTOS

                'SALDOS
                consulta = "SELECT SUM(saldada) AS DebeSaldos, MAX(FECHA_ASIENTO) AS FECHA_SALDO FROM [BALANCETEORICO-ANT$A3:U999] Where FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " AND IVAIMPORTE = 1"
                ' There is no GROUP BY, so the query returns a single row. It holds the total of
                ' saldada over entries with IVAIMPORTE 1 in the period.
                lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                While lector.Read()
                    Dim fila As DataRow = t.NewRow
                    fila("ID") = lector("DebeSaldos")
                    ' The balance row is dated with the loop cursor, which is the day after
                    ' _toDate, so it sits just past the daily rows.
                    fila("FECHAD") = miFechaD2.ToShortDateString()
                    fila("AÑO") = _toDate.Year.ToString
                    t.Rows.Add(fila)
                End While
                If IsCompared Then
                    consulta = "SELECT SUM(saldada) AS DebeSaldos, MAX(FECHA_ASIENTO) AS FECHA_SALDO FROM [BALANCETEORICO-ANT$A3:U999] Where FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " AND IVAIMPORTE = 1"
                    lector = BD_XLS_ADO.ConsultaBD_DataTableReader(consulta)
                    While lector.Read()
                        Dim fila As DataRow = t.NewRow
                        ' The comparison-year balance is negated, but a null sum, which the query
                        ' returns when there are no matching entries, stays null instead of
                        ' failing on the negation.
                        fila("ID") = If(IsDBNull(lector("DebeSaldos")), DBNull.Value, -lector("DebeSaldos"))
                        fila("FECHAD") = miFechaD2.ToShortDateString()
                        fila("AÑO") = _toDate.AddYears(1).Year.ToString
                        t.Rows.Add(fila)
                    End While
                End If
                ' Closes the spreadsheet connection once its rows are in t; the queries that
                ' follow use DbConnection.
                BaseDatosTeorico.Close()
            End If
        End If

        '**************************************************
        'INGRESOS del periodo
        consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
        ' The same income query now runs against DbConnection, so when a spreadsheet was read,
        ' each date can get income rows from both sources.
        lector = DbConnection.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            Dim fila As DataRow = t.NewRow
            fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            fila("FECHAD") = lector("FECHA_ASIENTO")
            fila("AÑO") = _toDate.Year.ToString
            t.Rows.Add(fila)
        End While
        ' Like every comparison block, this one uses _fromDate and _toDate moved forward one year,
        ' and its rows are labelled with the following year.
        If IsCompared Then
            consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
            lector = DbConnection.ConsultaBD_DataTableReader(consulta)
            While lector.Read()
                Dim fila As DataRow = t.NewRow
                fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                fila("FECHAD") = lector("FECHA_ASIENTO")
                fila("AÑO") = _toDate.AddYears(1).Year.ToString
                t.Rows.Add(fila)
            End While
        End If

        'Los INGRESOS "Sin IVA"
        consulta = "SELECT SUM(IMPORTE_SIN_IVA) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
        ' Income without VAT (IMPORTE_SIN_IVA) is added as another set of rows per date for the
        ' same CODIGO_DIARIO 1 entries.
        lector = DbConnection.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            Dim fila As DataRow = t.NewRow
            fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            fila("FECHAD") = lector("FECHA_ASIENTO")
            fila("AÑO") = _toDate.Year.ToString
            t.Rows.Add(fila)
        End While
        If IsCompared Then
            consulta = "SELECT SUM(IMPORTE_SIN_IVA) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
            lector = DbConnection.ConsultaBD_DataTableReader(consulta)
            While lector.Read()
                Dim fila As DataRow = t.NewRow
                fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                fila("FECHAD") = lector("FECHA_ASIENTO")
                fila("AÑO") = _toDate.AddYears(1).Year.ToString
                t.Rows.Add(fila)
            End While
        End If

        ' Dollar sums are included only when IncludeAll is set, and their comparison-year rows
        ' only when IsCompared is also set.
        If IncludeAll Then
            consulta = "SELECT SUM(SALDO_DOLARES) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " GROUP BY FECHA_ASIENTO"
            lector = DbConnection.ConsultaBD_DataTableReader(consulta)
            While lector.Read()
                Dim fila As DataRow = t.NewRow
                fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                fila("FECHAD") = lector("FECHA_ASIENTO")
                fila("AÑO") = _toDate.Year.ToString
                t.Rows.Add(fila)
            End While
            If IsCompared Then
                consulta = "SELECT SUM(SALDO_DOLARES) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 1 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
                lector = DbConnection.ConsultaBD_DataTableReader(consulta)
                While lector.Read()
                    Dim fila As DataRow = t.NewRow
                    fila("ID") = FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    fila("FECHAD") = lector("FECHA_ASIENTO")
                    fila("AÑO") = _toDate.AddYears(1).Year.ToString
                    t.Rows.Add(fila)
                End While
            End If
        End If

        'GASTOS (comisiones)
        consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 2 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " AND IVAIMPORTE = 99 GROUP BY FECHA_ASIENTO"
        ' Entries with IVAIMPORTE 99 are stored negated, as are the IVAIMPORTE 77 entries below.
        lector = DbConnection.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            Dim fila As DataRow = t.NewRow
            fila("ID") = -FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            fila("FECHAD") = lector("FECHA_ASIENTO")
            fila("AÑO") = _toDate.Year.ToString
            t.Rows.Add(fila)
        End While
        lector.Close()

        'GASTOS (importes)
        consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 2 AND FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " AND IVAIMPORTE = 77 GROUP BY FECHA_ASIENTO"
        ' Expenses are read in two groups, IVAIMPORTE 99 and IVAIMPORTE 77, each giving its own
        ' negated rows per date.
        lector = DbConnection.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            Dim fila As DataRow = t.NewRow
            fila("ID") = -FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            fila("FECHAD") = lector("FECHA_ASIENTO")
            fila("AÑO") = _toDate.Year.ToString
            t.Rows.Add(fila)
        End While
        lector.Close()

        ' The comparison-year expense query has no IVAIMPORTE filter, so it sums all CODIGO_DIARIO
        ' 2 entries of the shifted window in one group.
        If IsCompared Then
            consulta = "SELECT SUM(SALDO_EUROS) AS Debe, FECHA_ASIENTO FROM [BALANCETEORICO-ANT$A3:U999] Where CODIGO_DIARIO = 2 AND FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " GROUP BY FECHA_ASIENTO"
            lector = DbConnection.ConsultaBD_DataTableReader(consulta)
            While lector.Read()
                Dim fila As DataRow = t.NewRow
                fila("ID") = -FormatNumber(lector("Debe"), AppConfig.decimalesMonedaGlobal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                fila("FECHAD") = lector("FECHA_ASIENTO")
                fila("AÑO") = _toDate.AddYears(1).Year.ToString
                t.Rows.Add(fila)
            End While
        End If

        'SALDOS
        consulta = "SELECT SUM(saldada) AS DebeSaldos, MAX(FECHA_ASIENTO) AS FECHA_SALDO FROM [BALANCETEORICO-ANT$A3:U999] Where FECHA_ASIENTO >= " & Format(_fromDate, DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate, DateFormat) & " AND IVAIMPORTE = 1"
        ' Balance total for the main database, again one aggregate row over entries with
        ' IVAIMPORTE 1 in the period.
        lector = DbConnection.ConsultaBD_DataTableReader(consulta)
        While lector.Read()
            Dim fila As DataRow = t.NewRow
            fila("ID") = lector("DebeSaldos")
            ' This row takes its date from the latest FECHA_ASIENTO found (FECHA_SALDO), unlike
            ' the spreadsheet balance row, which uses the day after the period.
            fila("FECHAD") = lector("FECHA_SALDO")
            fila("AÑO") = _toDate.Year.ToString
            t.Rows.Add(fila)
        End While
        If IsCompared Then
            consulta = "SELECT SUM(saldada) AS DebeSaldos, MAX(FECHA_ASIENTO) AS FECHA_SALDO FROM [BALANCETEORICO-ANT$A3:U999] Where FECHA_ASIENTO >= " & Format(_fromDate.AddYears(1), DateFormat) & " AND FECHA_ASIENTO <= " & Format(_toDate.AddYears(1), DateFormat) & " AND IVAIMPORTE = 1"
            lector = DbConnection.ConsultaBD_DataTableReader(consulta)
            While lector.Read()
                Dim fila As DataRow = t.NewRow
                fila("ID") = If(IsDBNull(lector("DebeSaldos")), DBNull.Value, -lector("DebeSaldos"))
                ' The comparison-year balance uses the day after _toDate as its date. Once this
                ' row is added, all collected rows are inserted into BALAN38 by the single adapter
                ' Update. Replace then doubles each single quote in Description and Observations
                ' before they are embedded in the two DESCRIPCIONES inserts, so a value such as
                ' d'Or is written as d''Or and stays inside its SQL literal.
                fila("FECHAD") = miFechaD2.ToShortDateString()
                fila("AÑO") = _toDate.AddYears(1).Year.ToString
                t.Rows.Add(fila)
            End While
        End If

        'GRABACION DE LOS DATOS EN LA BASE DE DATOS MDB
        adap.Update(t)

        'Insertamos la orden de proyección y grafico de caja
        RegAfectados = RecordingDb.GrabacionBD("Insert into DESCRIPCIONES (TABLA,CLAVE,CONCEPTO,NOMCAMPO,DATO) " _
                                                & "VALUES ('ContaFich','BALANCETEORICO','" & Replace(Description, "'", "''") _
                                                & " " & _fromDate.ToShortDateString() _
                                                & " - " & _toDate.ToShortDateString() _
                                                & "','ORDEN_PROYECCION','" & _fromDate.ToShortDateString() _
                                                & "#" & _toDate.ToShortDateString() _
                                                & "#ANALITICA')")

        'GRABAMOS EN LA BD LAS OBSERVACIONES DE LA PROYECCION
        RegAfectados = RecordingDb.GrabacionBD("Insert INTO DESCRIPCIONES (TABLA,CLAVE,CONCEPTO,NOMCAMPO,DATO) " _
                                                & "VALUES ('Analitica','RESUL_PROYECCION','" & Replace(Observations, "'", "''") _
                                                & "','Historico de Cajas','')")
    End Sub

End Class
