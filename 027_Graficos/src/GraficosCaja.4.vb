' Rebuilds the month-by-month rows of TablasInf for the span from _fromDate to _toDate and then
' records the refresh in Actualizaciones. RefreshCalendarData first empties TablasInf and loads
' its empty schema into a DataTable. It then adds two zero-valued placeholder rows per month and
' appends monthly totals from ArchivoCalculosPrev.csv and from salidas rows with ClavePago 'PEN'.
' When IsCompared is set, each query is repeated for the same span one year earlier. Every row
' stays in memory until one adapter Update writes them all, and the flags UseExternalFile,
' IncludeAll and IsCompared choose which queries run and over which connection.
Imports System.Data.OleDb
Imports Utilidades
Imports App.Resources

Partial Public Class GraficosCaja


    ''' <summary>
    ''' Runs in a fixed order: clear, fill schema, add placeholders, append query rows, write back,
    ''' log. Every row gets three columns: COLUMN_VALUE holds the amount, COLUMN_FLAGS holds the
    ''' month label, and APP_NAME holds the year label. Rows for the current span get _toDate's
    ''' year, and rows for the span a year earlier get _toDate's year plus one. If _toDate falls in
    ''' year Y, current rows carry "Y" and comparison rows carry "Y+1".
    ''' </summary>
    Private Sub RefreshCalendarData()

        ' Reused for every query text in the method. Each assignment overwrites the previous text,
        ' and a query is read only right after its own text is built.
        Dim sqlEU As String = ""

        ' This deletes every TablasInf row, so no row from an earlier run is loaded again by the
        ' Fill below. On an empty table nothing is deleted.
        RecordingDb.GrabacionBD("DELETE FROM TablasInf")

        ' Reassigned by each query call. A reader is consumed completely by its Do While loop
        ' before the next query replaces it, so no two readers are read at once.
        Dim drEU As DataTableReader
        Dim dtEU As New DataTable
        ' The SELECT * is used for its column layout and for the command builder. After the DELETE
        ' above it returns no rows, so dtEU starts with the columns of TablasInf and is otherwise
        ' empty.
        Dim MyAdaptEU As New OleDbDataAdapter("SELECT * FROM TablasInf", AppConfig.cn)
        Dim MyCBEU As New OleDbCommandBuilder(MyAdaptEU)
        ' Passing True makes the builder name the insert parameters after the columns. This
        ' InsertCommand is what Update at the end uses to write every row added to dtEU.
        MyAdaptEU.InsertCommand = MyCBEU.GetInsertCommand(True)
        ' Fill is what gives dtEU its columns. Without it, the by-name assignments such as
        ' drRowEU("COLUMN_VALUE") below would fail, because NewRow would produce a row with no
        ' columns.
        MyAdaptEU.Fill(dtEU)
        Dim drRowEU As DataRow

        'Creamos intervalo para poder iniciar bucle y recorrer intervalos
        Dim ddInt As DateTime = _fromDate

        ' Steps one calendar month at a time from _fromDate and stops once the step passes
        ' _toDate. If _toDate is three months and five days after _fromDate, ddInt takes four
        ' values and eight placeholder rows are added. If _fromDate is after _toDate, the loop
        ' adds nothing.
        Do While ddInt <= _toDate

            'Para Euros
            drRowEU = dtEU.NewRow
            ' Zero-valued rows make sure every month in the span is present in TablasInf even when
            ' no query returns data for it.
            drRowEU("COLUMN_VALUE") = 0
            ' Placeholders carry the full date text in COLUMN_FLAGS. The query rows below instead
            ' carry AppConfig.NumeroMes of the month number, so the two kinds of row may hold
            ' different label formats.
            drRowEU("COLUMN_FLAGS") = Format(ddInt, "dd/MM/yyyy")
            ' This first placeholder is labelled with _toDate's year, the same label the
            ' current-span query rows use.
            drRowEU("APP_NAME") = _toDate.Year.ToString
            dtEU.Rows.Add(drRowEU)

            drRowEU = dtEU.NewRow
            drRowEU("COLUMN_VALUE") = 0
            drRowEU("COLUMN_FLAGS") = Format(ddInt, "dd/MM/yyyy")
            ' This second placeholder carries the year label that the comparison rows use, so both
            ' series have a zero row for each month. It is added even when IsCompared is off.
            drRowEU("APP_NAME") = _toDate.AddYears(1).Year.ToString
            dtEU.Rows.Add(drRowEU)

            ' AddMonths clamps to the last valid day of a shorter month. Starting on the 31st
            ' gives the 30th or the 28th or 29th in later steps, and the day stays at that lower
            ' value from then on.
            ddInt = ddInt.AddMonths(1)

        Loop

        'Calculamos la prevision si nos marcan User para ello.
        ' o para calculo de Desviaciones
        If UseExternalFile Then
            'Creamos variables que definan donde estan los archivos de calculos + emplazamiento de retorno
            Dim Direc As String = "ArchivoCalculosPrev.csv"
            ' The whole external-file branch depends on this check. If UseExternalFile is set but
            ' the file is missing, nothing in the branch runs. The later Not UseExternalFile
            ' blocks are skipped too, so only the salidas queries after the branch add rows.
            If System.IO.File.Exists(Application.StartupPath & "\ArchivosCalculo\" & Direc) Then
                'El fichero existe.   

                'Creación de la cadena de conexion al fichero de calculos
                Dim cadcc As String = String.Concat("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=",
                                                    Application.StartupPath,
                                                    "\ArchivosCalculo\",
                                                    Direc,
                                                    ";Extended Properties=""text;HDR=Yes;FMT=Delimited""")
                ' Uses the Jet text driver with HDR=Yes, so the first CSV line supplies column
                ' names such as DINERO, VOUCHER, CHEQUE, FECHAFactura and PREFIJOS, which the
                ' queries refer to by name.
                Dim cne As New OleDbConnection(cadcc)

                ' A newly constructed OleDbConnection starts closed, so this opens it before it is
                ' handed to ConexionBD.
                If cne.State = ConnectionState.Closed Then
                    cne.Open()
                End If

                ' Every query in this branch goes through cnce and therefore through the text-file
                ' connection, including the ones on salidas. The matching queries after the branch
                ' use DbConnection instead.
                Dim cnce As New ConexionBD(cne)


                'Obtencion Euros Servicios Cobrados en EFECTIVO
                sqlEU = String.Concat("SELECT  IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                      " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                      " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE))+ " &
                                      " IIf((Isnull(SUM(DINERO))) and (Isnull(SUM(VOUCHER))) and (IsNull(SUM(CHEQUE))),1,0)" &
                                      " AS TOTAL," &
                                      " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                                      " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                                      "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                                      " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                      Format(_fromDate, DateFormat),
                                      " AND FECHAFactura <= ", Format(_toDate, DateFormat),
                                      " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

                ' The query sums DINERO, VOUCHER and CHEQUE per invoice month, treating each null
                ' sum as 0, and adds 1 only when all three sums are null. With sums of 100, null
                ' and 20 the TOTAL is 120; with all three null it is 1. Only rows whose PREFIJOS
                ' is in the range 200 to 299 and whose FECHAFactura falls in the span are summed.
                drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                ' Adds one row per month and year group that the query returns. Months with no
                ' matching rows in the file produce no row here, which leaves only the
                ' placeholders for them.
                Do While drEU.Read
                    Dim drRow As DataRow = dtEU.NewRow
                    ' The inner FormatNumber rounds TOTAL to AppConfig.cTipoDECIMAL decimal places
                    ' and returns text. The outer call formats that text again with the same digit
                    ' count, so COLUMN_VALUE receives formatted text rather than a raw number.
                    drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                      TriState.UseDefault,
                                                                      TriState.UseDefault,
                                                                      TriState.UseDefault),
                                                         AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                         TriState.UseDefault, TriState.UseDefault)
                    ' The row is keyed by month number only. Because the query groups by both
                    ' month and year, a span longer than twelve months can add two rows with the
                    ' same COLUMN_FLAGS and the same year label.
                    drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                    ' The year label comes from _toDate, not from ANNOFact. All current-span rows
                    ' therefore share one label even when the span crosses a year boundary.
                    drRow("APP_NAME") = _toDate.Year.ToString
                    dtEU.Rows.Add(drRow)
                Loop


                ' Repeats the sum for the span shifted back one year with AddYears(-1). A span
                ' that ends on 29 February shifts to 28 February.
                If IsCompared Then
                    'Obtencion Euros Servicios Cobrados en EFECTIVO Año anterior ejercicio
                    sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, SUM(CHEQUE) AS CH," &
                                          "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                          " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                          " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE))+ " &
                                          " IIf((Isnull(SUM(DINERO))) and (Isnull(SUM(VOUCHER))) and (IsNull(SUM(CHEQUE))),1,0)" &
                                          " AS TOTAL," &
                                          " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                                          " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                                          "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                                          " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                          Format(_fromDate.AddYears(-1), DateFormat),
                                          " AND FECHAFactura <= ", Format(_toDate.AddYears(-1), DateFormat),
                                          " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

                    ' The extra DN, VO and CH columns in this query are selected but not read.
                    ' Only TOTAL and MESFact are copied into the row.
                    drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                    ' Same row building as the current-span loop, except for the year label
                    ' assigned below.
                    Do While drEU.Read
                        Dim drRow As DataRow = dtEU.NewRow
                        ' Same double formatting as the current-span rows, so prior-year values
                        ' are rounded to the same number of decimal places.
                        drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                          TriState.UseDefault,
                                                                          TriState.UseDefault,
                                                                          TriState.UseDefault),
                                                             AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                             TriState.UseDefault, TriState.UseDefault)
                        drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                        ' Labels these prior-year amounts with _toDate's year plus one, the same
                        ' label as the second placeholder per month.
                        drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                        dtEU.Rows.Add(drRow)
                    Loop
                End If

                'Calculamos la prevision de servicios a talonario prevista para el año

                If IncludeAll Then
                    'Obtencion Pesetas Servicios Cobrados en EFECTIVO
                    sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, " &
                                          "SUM(CHEQUE) AS CH," &
                                          "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                          " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                          " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE)) AS TOTAL," &
                                          " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                                          " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                                          "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                                          " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                          Format(_fromDate, DateFormat),
                                          " AND FECHAFactura <= ", Format(_toDate, DateFormat),
                                          " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

                    ' Unlike the first query, this TOTAL has no +1 term, so a month whose three
                    ' sums are all null yields 0. It covers the same PREFIJOS range and span,
                    ' which means its rows appear alongside the first query's rows for the same
                    ' months and year label.
                    drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                    Do While drEU.Read
                        Dim drRow As DataRow = dtEU.NewRow
                        ' Same double FormatNumber rounding to AppConfig.cTipoDECIMAL places.
                        drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                          TriState.UseDefault,
                                                                          TriState.UseDefault,
                                                                          TriState.UseDefault),
                                                             AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                             TriState.UseDefault, TriState.UseDefault)
                        drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                        drRow("APP_NAME") = _toDate.Year.ToString
                        dtEU.Rows.Add(drRow)
                    Loop


                    ' Runs only when both IncludeAll and IsCompared are set, and covers the span
                    ' one year earlier.
                    If IsCompared Then
                        'Obtencion CORONAS Servicios Cobrados en EFECTIVO Año anterior ejercicio
                        sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, " &
                                              "SUM(CHEQUE) AS CH," &
                                              "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                              " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                              " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE)) AS TOTAL," &
                                              " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) " &
                                              "AS ANNOFact" &
                                              " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" &
                                              Application.StartupPath & "\ArchivosCalculo" & Chr(34) &
                                              ".ArchivoCalculosPrev.CSV" &
                                              " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                              Format(_fromDate.AddYears(-1), DateFormat),
                                              " AND FECHAFactura <= ", Format(_toDate.AddYears(-1), DateFormat),
                                              " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

                        ' Executed on the text-file connection cnce, like every query in this
                        ' branch.
                        drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                        Do While drEU.Read
                            Dim drRow As DataRow = dtEU.NewRow
                            ' Same rounding as the other file-based rows.
                            drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                              TriState.UseDefault,
                                                                              TriState.UseDefault,
                                                                              TriState.UseDefault),
                                                                 AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                                 TriState.UseDefault, TriState.UseDefault)
                            drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                            ' Prior-year rows again take _toDate's year plus one as their label.
                            drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                            dtEU.Rows.Add(drRow)
                        Loop

                    End If
                End If

                'Saldo pendiente en negativo
                sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario2," &
                                      " iif(isnull([SumOfContado]-[SumOfTalonario2]),0,[SumOfContado]-[SumOfTalonario2])  as Total," &
                                      " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                      " FROM salidas" &
                                      " WHERE salidas.ClavePago='PEN' AND " &
                                      "salidas.FechaOrden >= ", Format(_fromDate, DateFormat),
                                      " And salidas.FechaOrden <= ", Format(_toDate, DateFormat),
                                      " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                      " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

                ' Total is SumOfContado minus SumOfTalonario2 for each month of salidas rows with
                ' ClavePago 'PEN' in the span. If either sum is null the difference is null, and
                ' the IIf turns it into 0. With sums of 500 and 200 the Total is 300.
                drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                Do While drEU.Read
                    Dim drRow As DataRow = dtEU.NewRow
                    ' The unary minus turns the formatted text back into a number and flips its
                    ' sign, so Total 300 is stored as -300. These rows are formatted once, not
                    ' twice.
                    drRow("COLUMN_VALUE") = -FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                          TriState.UseDefault,
                                                          TriState.UseDefault, TriState.UseDefault)
                    drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                    drRow("APP_NAME") = _toDate.Year.ToString
                    dtEU.Rows.Add(drRow)
                Loop

                ' Same difference for the span one year earlier, also stored negated.
                If IsCompared Then
                    'Saldo pendiente en negativo año anterior
                    sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario2," &
                                          " iif(isnull([SumOfContado]-[SumOfTalonario2]),0,[SumOfContado]-[SumOfTalonario2]) As Total," &
                                          " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                          " FROM salidas" &
                                          " WHERE salidas.ClavePago='PEN' AND " &
                                          "salidas.FechaOrden >= ",
                                          Format(_fromDate.AddYears(-1), DateFormat),
                                          " And salidas.FechaOrden <= ",
                                          Format(_toDate.AddYears(-1), DateFormat),
                                          " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                          " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

                    ' The comparison query also goes through cnce.
                    drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                    Do While drEU.Read
                        Dim drRow As DataRow = dtEU.NewRow
                        ' Negated like the current-span difference, so a prior-year Total of 300
                        ' becomes -300.
                        drRow("COLUMN_VALUE") = -FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                              TriState.UseDefault,
                                                              TriState.UseDefault, TriState.UseDefault)
                        drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                        drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                        dtEU.Rows.Add(drRow)
                    Loop
                End If

                ''Obtención del saldo neto a final de mes a traves de la diferencia entre importe facturado e importe cobrado
                sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario," &
                                      " iif(isnull([SumOfContado]+[SumOfTalonario]),0,[SumOfContado]+[SumOfTalonario])  as Total," &
                                      " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                      " FROM salidas" &
                                      " WHERE salidas.ClavePago='PEN' AND " &
                                      "salidas.FechaOrden >= ", Format(_fromDate, DateFormat),
                                      " And salidas.FechaOrden <= ", Format(_toDate, DateFormat),
                                      " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                      " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

                ' Total here is SumOfContado plus SumOfTalonario. A single null sum makes the
                ' whole Total 0, so sums of 500 and null give 0, not 500.
                drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                Do While drEU.Read
                    Dim drRow As DataRow = dtEU.NewRow
                    ' Stored with its sign unchanged, unlike the difference rows above it.
                    drRow("COLUMN_VALUE") = FormatNumber(drEU("Total"), AppConfig.cTipoDECIMAL,
                                                         TriState.UseDefault,
                                                         TriState.UseDefault, TriState.UseDefault)
                    drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                    drRow("APP_NAME") = _toDate.Year.ToString
                    dtEU.Rows.Add(drRow)
                Loop

                ' Same sum for the prior-year span. Its rows are negated, while the current-span
                ' sum above keeps its sign.
                If IsCompared Then
                    'Obtener Coronas Pendientes mismo Mes año anterior
                    sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario," &
                                          " iif(isnull([SumOfContado]+[SumOfTalonario]),0,[SumOfContado]+[SumOfTalonario]) As Total," &
                                          " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                          " FROM salidas" &
                                          " WHERE salidas.ClavePago='PEN' AND " &
                                          "salidas.FechaOrden >= ",
                                          Format(_fromDate.AddYears(-1), DateFormat),
                                          " And salidas.FechaOrden <= ",
                                          Format(_toDate.AddYears(-1), DateFormat),
                                          " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                          " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

                    drEU = cnce.ConsultaBD_DataTableReader(sqlEU)

                    Do While drEU.Read
                        Dim drRow As DataRow = dtEU.NewRow
                        ' With sums of 500 and 200 the prior-year row stores -700, while the
                        ' current-span sum query stores 700.
                        drRow("COLUMN_VALUE") = -FormatNumber(drEU("Total"), AppConfig.cTipoDECIMAL,
                                                              TriState.UseDefault,
                                                              TriState.UseDefault, TriState.UseDefault)
                        drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                        drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                        dtEU.Rows.Add(drRow)
                    Loop
                End If

                ' Reached only when every query above returns without an exception. The connection
                ' is closed here after the last reader in the branch has been consumed.
                cne.Close()
            End If
        End If

        'Obtencion Euros Servicios Cobrados en EFECTIVO
        sqlEU = String.Concat("SELECT  IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                              " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                              " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE))+ " &
                              " IIf((Isnull(SUM(DINERO))) and (Isnull(SUM(VOUCHER))) and (IsNull(SUM(CHEQUE))),1,0)" &
                              " AS TOTAL," &
                              " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                              " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                              "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                              " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                              Format(_fromDate, DateFormat),
                              " AND FECHAFactura <= ", Format(_toDate, DateFormat),
                              " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

        ' This block runs only when UseExternalFile is not set and the file exists. Its FROM
        ' clause still names ArchivoCalculosPrev.CSV through the inline TEXT;HDR=Yes;DATABASE=
        ' source, read here through DbConnection.
        If Not UseExternalFile AndAlso System.IO.File.Exists(Application.StartupPath & "\ArchivosCalculo\ArchivoCalculosPrev.csv") Then
        ' The query text built just before the If is executed only inside this block, because the
        ' block's End If comes after the IsCompared part. Both the current-span and the prior-year
        ' file sums are therefore skipped when UseExternalFile is set.
        drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

        ' Produces the same kind of rows as the file sum at the start of the external branch,
        ' including the TOTAL of 1 for a month whose three sums are all null.
        Do While drEU.Read
            Dim drRow As DataRow = dtEU.NewRow
            ' Rounded to AppConfig.cTipoDECIMAL places twice, like every file-sum row.
            drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                              TriState.UseDefault,
                                                              TriState.UseDefault,
                                                              TriState.UseDefault),
                                                 AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                 TriState.UseDefault, TriState.UseDefault)
            drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
            drRow("APP_NAME") = _toDate.Year.ToString
            dtEU.Rows.Add(drRow)
        Loop

        ' Nested inside the Not UseExternalFile block, so this prior-year file sum runs only when
        ' that block's condition holds and IsCompared is set.
        If IsCompared Then
            'Obtencion Euros Servicios Cobrados en EFECTIVO Año anterior ejercicio
            sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, SUM(CHEQUE) AS CH," &
                                  "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                  " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                  " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE))+ " &
                                  " IIf((Isnull(SUM(DINERO))) and (Isnull(SUM(VOUCHER))) and (IsNull(SUM(CHEQUE))),1,0)" &
                                  " AS TOTAL," &
                                  " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                                  " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                                  "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                                  " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                  Format(_fromDate.AddYears(-1), DateFormat),
                                  " AND FECHAFactura <= ", Format(_toDate.AddYears(-1), DateFormat),
                                  " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

            ' Goes through DbConnection, with the CSV source named inline in the FROM clause
            ' rather than through a dedicated connection.
            drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

            Do While drEU.Read
                Dim drRow As DataRow = dtEU.NewRow
                drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                  TriState.UseDefault,
                                                                  TriState.UseDefault,
                                                                  TriState.UseDefault),
                                                     AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                     TriState.UseDefault, TriState.UseDefault)
                drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                ' Prior-year label: _toDate's year plus one.
                drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                dtEU.Rows.Add(drRow)
            Loop
        End If
        End If

        'Obtener Pesetas Servicios Talonario según la facturacion - cobro
        sqlEU = String.Concat("SELECT IIf(IsNull(Sum(salidas.Contado)),0,Sum(salidas.Contado))+ " &
                              "IIf(IsNull(Sum(salidas.Talonario)),0,Sum(salidas.Talonario)) as Total," &
                              " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                              " FROM salidas" &
                              " WHERE salidas.ClavePago='PEN' AND salidas.FechaOrden >= ",
                              Format(_fromDate, DateFormat),
                              " And salidas.FechaOrden <= ", Format(_toDate, DateFormat),
                              " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                              " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

        ' Runs for every call, whatever the flags. Each sum is replaced by 0 on its own before
        ' adding, so sums of 500 and null give 500. The alias-based sum query further down gives 0
        ' for the same data.
        drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

        Do While drEU.Read
            Dim drRow As DataRow = dtEU.NewRow
            ' Stored as positive, double-formatted text.
            drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"),
                                                              AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                              TriState.UseDefault, TriState.UseDefault),
                                                 AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                 TriState.UseDefault, TriState.UseDefault)
            drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
            drRow("APP_NAME") = _toDate.Year.ToString
            dtEU.Rows.Add(drRow)
        Loop

        ' Prior-year version of the same per-column null-safe sum.
        If IsCompared Then
            'Obtener Pesetas Servicios Cobrados Mismo Mes año anterior
            sqlEU = String.Concat("SELECT IIf(IsNull(Sum(salidas.Contado)),0,Sum(salidas.Contado))+ " &
                                  "IIf(IsNull(Sum(salidas.Talonario)),0,Sum(salidas.Talonario)) as Total," &
                                  " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                  " FROM salidas" &
                                  " WHERE salidas.ClavePago='PEN' AND salidas.FechaOrden >= ",
                                  Format(_fromDate.AddYears(-1), DateFormat),
                                  " And salidas.FechaOrden <= ",
                                  Format(_toDate.AddYears(-1), DateFormat),
                                  " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                  " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

            ' Executed for every call where IsCompared is set, over DbConnection.
            drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

            Do While drEU.Read
                Dim drRow As DataRow = dtEU.NewRow
                ' Unlike the other salidas comparison rows, this sum is stored without negation.
                drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                  TriState.UseDefault,
                                                                  TriState.UseDefault, TriState.UseDefault),
                                                     AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                     TriState.UseDefault, TriState.UseDefault)
                drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                dtEU.Rows.Add(drRow)
            Loop
        End If

        'Calculamos la prevision de servicios a talonario prevista para el año
        If IncludeAll AndAlso Not UseExternalFile AndAlso System.IO.File.Exists(Application.StartupPath & "\ArchivosCalculo\ArchivoCalculosPrev.csv") Then
            'Obtencion Pesetas Servicios Cobrados en EFECTIVO
            sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, " &
                                  "SUM(CHEQUE) AS CH," &
                                  "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                  " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                  " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE)) AS TOTAL," &
                                  " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) AS ANNOFact" &
                                  " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" & Application.StartupPath &
                                  "\ArchivosCalculo" & Chr(34) & ".ArchivoCalculosPrev.CSV" &
                                  " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                  Format(_fromDate, DateFormat),
                                  " AND FECHAFactura <= ", Format(_toDate, DateFormat),
                                  " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

            ' Matches the IncludeAll query in the external branch but runs over DbConnection. Its
            ' condition excludes UseExternalFile, so at most one of the two versions runs in a
            ' call.
            drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

            Do While drEU.Read
                Dim drRow As DataRow = dtEU.NewRow
                drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                  TriState.UseDefault,
                                                                  TriState.UseDefault,
                                                                  TriState.UseDefault),
                                                     AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                     TriState.UseDefault, TriState.UseDefault)
                drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                drRow("APP_NAME") = _toDate.Year.ToString
                dtEU.Rows.Add(drRow)
            Loop

            ' Only with IncludeAll, IsCompared, Not UseExternalFile and the file present.
            If IsCompared Then
                'Obtencion CORONAS Servicios Cobrados en EFECTIVO Año anterior ejercicio
                sqlEU = String.Concat("SELECT  Sum(DINERO) AS DN, SUM(VOUCHER) AS VO, " &
                                      "SUM(CHEQUE) AS CH," &
                                      "IIf(IsNull(Sum(DINERO)),0,Sum(DINERO))+ " &
                                      " iIf(isnull(SUM(VOUCHER)),0,SUM(VOUCHER))+ " &
                                      " IIf(IsNull(Sum(CHEQUE)),0,Sum(CHEQUE)) AS TOTAL," &
                                      " Month([FECHAFactura]) AS MESFact, Year([FECHAFactura]) " &
                                      "AS ANNOFact" &
                                      " FROM " & Chr(34) & "TEXT;HDR=Yes;DATABASE=" &
                                      Application.StartupPath & "\ArchivosCalculo" & Chr(34) &
                                      ".ArchivoCalculosPrev.CSV" &
                                      " WHERE PREFIJOS >=200 AND PREFIJOS <300 AND FECHAFactura >= ",
                                      Format(_fromDate.AddYears(-1), DateFormat),
                                      " AND FECHAFactura <= ", Format(_toDate.AddYears(-1), DateFormat),
                                      " GROUP BY Month([FECHAFactura]), Year([FECHAFactura])")

                ' Reads the same CSV through DbConnection for the span one year earlier.
                drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

                Do While drEU.Read
                    Dim drRow As DataRow = dtEU.NewRow
                    drRow("COLUMN_VALUE") = FormatNumber(FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                                      TriState.UseDefault,
                                                                      TriState.UseDefault,
                                                                      TriState.UseDefault),
                                                         AppConfig.cTipoDECIMAL, TriState.UseDefault,
                                                         TriState.UseDefault, TriState.UseDefault)
                    drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                    drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                    dtEU.Rows.Add(drRow)
                Loop
            End If
        End If

        'Euros
        sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario2," &
                              " iif(isnull([SumOfContado]-[SumOfTalonario2]),0,[SumOfContado]-[SumOfTalonario2])  as Total," &
                              " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                              " FROM salidas" &
                              " WHERE salidas.ClavePago='PEN' AND " &
                              "salidas.FechaOrden >= ", Format(_fromDate, DateFormat),
                              " And salidas.FechaOrden <= ", Format(_toDate, DateFormat),
                              " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                              " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

        ' The same difference query as in the external branch, run over DbConnection for every
        ' call. When UseExternalFile is set and the file exists, dtEU receives rows from both runs
        ' for the same months and labels.
        drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

        Do While drEU.Read
            Dim drRow As DataRow = dtEU.NewRow
            ' The minus flips the sign, so a monthly difference of 300 is stored as -300.
            drRow("COLUMN_VALUE") = -FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                  TriState.UseDefault,
                                                  TriState.UseDefault, TriState.UseDefault)
            drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
            drRow("APP_NAME") = _toDate.Year.ToString
            dtEU.Rows.Add(drRow)
        Loop

        ' The prior-year difference also runs for every call where IsCompared is set.
        If IsCompared Then
            'Euros 
            sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario2," &
                                  " iif(isnull([SumOfContado]-[SumOfTalonario2]),0,[SumOfContado]-[SumOfTalonario2]) As Total," &
                                  " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                  " FROM salidas" &
                                  " WHERE salidas.ClavePago='PEN' AND " &
                                  "salidas.FechaOrden >= ",
                                  Format(_fromDate.AddYears(-1), DateFormat),
                                  " And salidas.FechaOrden <= ",
                                  Format(_toDate.AddYears(-1), DateFormat),
                                  " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                  " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

            ' Executed over DbConnection.
            drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

            Do While drEU.Read
                Dim drRow As DataRow = dtEU.NewRow
                ' Negated like the current-span difference.
                drRow("COLUMN_VALUE") = -FormatNumber(drEU("TOTAL"), AppConfig.cTipoDECIMAL,
                                                      TriState.UseDefault,
                                                      TriState.UseDefault,
                                                      TriState.UseDefault)
                drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                dtEU.Rows.Add(drRow)
            Loop
        End If

        ''Obtención del saldo neto a final de mes a traves de la diferencia entre importe facturado e importe cobrado
        sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario," &
                              " iif(isnull([SumOfContado]+[SumOfTalonario]),0,[SumOfContado]+[SumOfTalonario])  as Total," &
                              " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                              " FROM salidas" &
                              " WHERE salidas.ClavePago='PEN' AND " &
                              "salidas.FechaOrden >= ", Format(_fromDate, DateFormat),
                              " And salidas.FechaOrden <= ", Format(_toDate, DateFormat),
                              " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                              " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

        ' The null-propagating sum: a month where either sum is null gets Total 0.
        drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

        Do While drEU.Read
            Dim drRow As DataRow = dtEU.NewRow
            ' Kept positive, while its prior-year counterpart below is negated.
            drRow("COLUMN_VALUE") = FormatNumber(drEU("Total"), AppConfig.cTipoDECIMAL,
                                                 TriState.UseDefault,
                                                 TriState.UseDefault, TriState.UseDefault)
            drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
            drRow("APP_NAME") = _toDate.Year.ToString
            dtEU.Rows.Add(drRow)
        Loop

        ' Prior-year sum, run whenever IsCompared is set.
        If IsCompared Then
            'Obtener Coronas Pendientes mismo Mes año anterior
            sqlEU = String.Concat("SELECT Sum(salidas.Contado) AS SumOfContado, Sum(salidas.Talonario) AS SumOfTalonario," &
                                  " iif(isnull([SumOfContado]+[SumOfTalonario]),0,[SumOfContado]+[SumOfTalonario]) As Total," &
                                  " Month(salidas.FechaOrden) AS MESFact, Year(salidas.FechaOrden) AS ANNOFact" &
                                  " FROM salidas" &
                                  " WHERE salidas.ClavePago='PEN' AND " &
                                  "salidas.FechaOrden >= ",
                                  Format(_fromDate.AddYears(-1), DateFormat),
                                  " And salidas.FechaOrden <= ",
                                  Format(_toDate.AddYears(-1), DateFormat),
                                  " GROUP BY Month(salidas.FechaOrden), Year(salidas.FechaOrden)" &
                                  " ORDER BY Year(salidas.FechaOrden), Month(salidas.FechaOrden);")

            drEU = DbConnection.ConsultaBD_DataTableReader(sqlEU)

            Do While drEU.Read
                Dim drRow As DataRow = dtEU.NewRow
                ' A prior-year Total of 700 is stored as -700.
                drRow("COLUMN_VALUE") = -FormatNumber(drEU("Total"), AppConfig.cTipoDECIMAL,
                                                      TriState.UseDefault,
                                                      TriState.UseDefault,
                                                      TriState.UseDefault)
                drRow("COLUMN_FLAGS") = AppConfig.NumeroMes(CInt(drEU("MESFact")))
                drRow("APP_NAME") = _toDate.AddYears(1).Year.ToString
                dtEU.Rows.Add(drRow)
            Loop
        End If

        ' Writes every row added since Fill through the generated InsertCommand, one insert per
        ' row. No row reaches TablasInf before this point, so an exception in any query above
        ' leaves the table empty after the DELETE.
        MyAdaptEU.Update(dtEU)

        'Insertamos en la tabla de "Actualizaciones", esta misma tabla para con la ejecucion
        'de GraficosEvoluciones de a sumar con los valores de las facturas de contado
        Dim stActVar As Integer
        ' Inserts one log row in which TABLE_NAME holds Description with each apostrophe doubled,
        ' so it's becomes it''s. COLUMN_PROPID and COLUMN_VALUE hold the two span ends as short
        ' dates, and APP_NAME holds both ends joined by " - ". The dates follow the current
        ' culture's short date format.
        stActVar = RecordingDb.GrabacionBD("INSERT INTO Actualizaciones ([TABLE_NAME], [COLUMN_PROPID], [COLUMN_VALUE], [APP_NAME]) " &
                                           "VALUES('" & Replace(Description, "'", "''") & "', '" &
                                           _fromDate.ToShortDateString & "', '" &
                                           _toDate.ToShortDateString & "', '" &
                                           _fromDate.ToShortDateString & " - " &
                                           _toDate.ToShortDateString & "')")

        'Guardamos las observaciones de la actualizacion
        RecordingDb.GrabacionBD("UPDATE Actualizaciones SET [COLUMN_FLAGS] = '" & Replace(Observations, "'", "''") &
                                                       "' WHERE [COLUMN_FLAGS] IS NULL")

    End Sub

End Class
