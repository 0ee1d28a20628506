' Collects the rows for a chart that compares two series and saves them to the database.
' FillReportTable loads the chart table through a data adapter, seeds zero-value rows, then adds
' one row for each result of a fixed sequence of queries. Those queries run first against an
' optional external data file and then against the main connection. Each row holds an amount, a
' label from AppConfig.ObtenerTextoGrafico and a series ID that is either BoxNumber or _year2. The
' added rows are pushed back through the adapter's insert command, and then a description and
' observations are written. The method reads the class members BoxNumber, _year2, IncludeAll,
' UseExternalFile, Description, Observations, _fromDate and _toDate.
Imports System.Windows.Forms
Imports App.Resources
Imports Utilidades

Partial Public Class GraficosCaja
    ''' <summary>
    ''' The method's result is the set of rows it inserts. The steps must stay in this order. Fill
    ''' gives dt the columns that the seeded and queried rows write into. Update must run only after
    ''' every row has been added, because it sends the rows added up to that moment.
    ''' </summary>
    Private Sub FillReportTable()
        Dim sql As String = ""
        Dim reader As DataTableReader

        ' Runs a resource-defined statement through RecordingDb before any chart data is read or
        ' written. It has already taken effect if any later step throws.
        RecordingDb.GrabacionBD(My.Resources.Resources.InsertarIDGrabacion)


        '------------------------------------------------------------
        'Ahora obtengo los datos para mostrarlos en el gráfico
        '------------------------------------------------------------
        Dim dt As New DataTable
        ' The adapter does two jobs. Fill loads the existing rows and, with them, the column
        ' schema that dt needs. Its command builder later produces the INSERT that Update uses.
        ' The adapter opens and closes AppConfig.miConexion by itself when the connection is
        ' closed.
        Dim da As New OleDb.OleDbDataAdapter(My.Resources.Resources.SelectTablaGrafico, AppConfig.miConexion)
        Dim cbCmd As New OleDb.OleDbCommandBuilder(da)
        ' With True, the builder names the insert parameters after the columns where it can.
        ' Assigning InsertCommand fixes the command that Update will run for new rows.
        da.InsertCommand = cbCmd.GetInsertCommand(True)
        Dim filasSeleccionadas As Integer
        ' Rows loaded here are marked Unchanged, so Update does not insert them a second time.
        filasSeleccionadas = da.Fill(dt)

        'Filas vacías para los dos periodos que se comparan
        Dim IDTipoCobro As Integer
        ' Seeds four zero rows, one per label per series, so both labels exist for both series IDs
        ' even when every query below returns nothing. For example, IDTipoCobro = 0 adds (0,
        ' ObtenerTextoGrafico(0), BoxNumber) and (0, ObtenerTextoGrafico(0), _year2), and
        ' IDTipoCobro = 1 adds the same pair for label 1. These rows are inserted by Update like
        ' any other row.
        For IDTipoCobro = 0 To 1
            Dim dgRC001 As DataRow = dt.NewRow
            dgRC001(My.Resources.Resources.campoImporteGrafico) = 0
            dgRC001(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(IDTipoCobro)
            dgRC001(My.Resources.Resources.campoIDGrafico) = BoxNumber
            dt.Rows.Add(dgRC001)

            Dim dgRC002 As DataRow = dt.NewRow
            dgRC002(My.Resources.Resources.campoImporteGrafico) = 0
            dgRC002(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(IDTipoCobro)
            dgRC002(My.Resources.Resources.campoIDGrafico) = _year2
            dt.Rows.Add(dgRC002)
        Next

        'Datos de la conta, solo si se usa el fichero externo y existe
        If UseExternalFile Then
            Dim nombreFichero As String = My.Resources.Resources.NombreFicheroConta
            ' The file is looked for beside the executable. If UseExternalFile is set but the file
            ' is missing, this whole block is skipped without notice, and only the main-connection
            ' queries below add rows.
            If IO.File.Exists(Application.StartupPath & My.Resources.Resources.SeparadorRuta & nombreFichero) Then
                ' The connection string wraps the file's full path between two resource fragments.
                ' The path is built the same way as in the existence check above, so both refer to
                ' the same file.
                Dim cadenaConexion As String = My.Resources.Resources.CadenaConexionConta_Parte1 & Application.StartupPath &
                                               My.Resources.Resources.SeparadorRuta & nombreFichero & My.Resources.Resources.CadenaConexionConta_Parte2
                ' Using disposes the connection when the block ends, including when a query
                ' throws. The readers returned by ConsultaBD_DataTableReader are DataTableReader
                ' objects, which read from in-memory tables rather than from the open connection.
                Using conexionConta As New OleDb.OleDbConnection(cadenaConexion)
                ' A newly created connection starts Closed, so this opens it on every pass. A
                ' failure to open propagates out of the method before Update runs.
                If conexionConta.State = ConnectionState.Closed Then conexionConta.Open()
                ' Wraps the open connection so the external queries go through a
                ' ConsultaBD_DataTableReader call like the one used on DbConnection below.
                Dim conta As New ConexionBD(conexionConta)

                ' Each query is built by concatenation: a resource prefix, then BoxNumber or
                ' _year2, then a resource suffix. The value in the middle is also written to
                ' campoIDGrafico for every result row. In every query of this method, the series a
                ' row is tagged with matches the value its query was built with.
                sql = My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte1 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                ' Each result row becomes one chart row. A query with no results adds nothing, and
                ' the zero rows seeded earlier still represent that series.
                While reader.Read
                    Dim dgConta01 As DataRow = dt.NewRow
                    ' FormatNumber rounds to AppConfig.NumeroDecimales places and returns text
                    ' with a leading zero, no thousands grouping and no parentheses for negatives.
                    ' For example, 1234.5 with 2 decimals gives 1234.50, with the decimal
                    ' separator of the current culture. The outer call formats that already
                    ' rounded text again, so the stored value matches a single call.
                    dgConta01(My.Resources.Resources.campoImporteGrafico) = FormatNumber(FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                                      AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False),
                                                                                         AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    ' CInt turns campoTipoObjetivo into the index passed to ObtenerTextoGrafico,
                    ' the same kind of Integer index as the 0 and 1 used for the seeded rows. A
                    ' null in that column makes CInt throw, which ends the method before Update.
                    dgConta01(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta01(My.Resources.Resources.campoIDGrafico) = BoxNumber
                    dt.Rows.Add(dgConta01)
                End While

                ' Same row shape as the loop above, but this query is filtered and tagged with
                ' _year2 and formatted with a single FormatNumber call.
                sql = My.Resources.Resources.ConsultaGraficoCaja02 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                While reader.Read
                    Dim dgConta02 As DataRow = dt.NewRow
                    dgConta02(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                         AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    dgConta02(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta02(My.Resources.Resources.campoIDGrafico) = _year2
                    dt.Rows.Add(dgConta02)
                End While

                ' When IncludeAll is set, the 05 and 06 queries add rows to both series. Otherwise
                ' those rows are left out of the chart entirely.
                If IncludeAll Then
                    sql = My.Resources.Resources.ConsultaGraficoCaja05 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                    reader = conta.ConsultaBD_DataTableReader(sql)
                    While reader.Read
                        Dim dgConta03 As DataRow = dt.NewRow
                        dgConta03(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                             AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                        dgConta03(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                        dgConta03(My.Resources.Resources.campoIDGrafico) = BoxNumber
                        dt.Rows.Add(dgConta03)
                    End While

                    sql = My.Resources.Resources.ConsultaGraficoCaja06 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                    reader = conta.ConsultaBD_DataTableReader(sql)
                    While reader.Read
                        Dim dgConta04 As DataRow = dt.NewRow
                        dgConta04(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                             AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                        dgConta04(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                        dgConta04(My.Resources.Resources.campoIDGrafico) = _year2
                        dt.Rows.Add(dgConta04)
                    End While
                End If

                'Como son valores negativos hay que poner el signo negativo
                sql = My.Resources.Resources.ConsultaGraficoCaja07 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                While reader.Read
                    Dim dgConta05 As DataRow = dt.NewRow
                    ' Unary minus applied to the formatted string makes Visual Basic convert it
                    ' back to a number, so the column receives the negated, rounded value. For
                    ' example, a result of 80 with 2 decimals is stored as -80. Turning off
                    ' grouping in FormatNumber keeps that text convertible.
                    dgConta05(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                          AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    dgConta05(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta05(My.Resources.Resources.campoIDGrafico) = BoxNumber
                    dt.Rows.Add(dgConta05)
                End While

                sql = My.Resources.Resources.ConsultaGraficoCaja07 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                While reader.Read
                    Dim dgConta06 As DataRow = dt.NewRow
                    dgConta06(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                          AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    dgConta06(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta06(My.Resources.Resources.campoIDGrafico) = _year2
                    dt.Rows.Add(dgConta06)
                End While

                ' This pair reads campoTicsa instead of campoIngreso and takes both its prefix and
                ' its suffix from its own resources.
                sql = My.Resources.Resources.ConsultaGraficoCaja08_Parte1 & BoxNumber & My.Resources.Resources.ConsultaGraficoCaja08_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                While reader.Read
                    Dim dgConta07 As DataRow = dt.NewRow
                    dgConta07(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoTicsa),
                                                                                         AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    dgConta07(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta07(My.Resources.Resources.campoIDGrafico) = BoxNumber
                    dt.Rows.Add(dgConta07)
                End While

                sql = My.Resources.Resources.ConsultaGraficoCaja08_Parte1 & _year2 & My.Resources.Resources.ConsultaGraficoCaja08_Parte2
                reader = conta.ConsultaBD_DataTableReader(sql)
                While reader.Read
                    Dim dgConta08 As DataRow = dt.NewRow
                    dgConta08(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoTicsa),
                                                                                          AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                    dgConta08(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                    dgConta08(My.Resources.Resources.campoIDGrafico) = _year2
                    dt.Rows.Add(dgConta08)
                End While
                End Using
            End If
        End If

        ' From here the main connection runs the same kind of queries. When the external file is
        ' used, a label and series can get rows from both sources, and each result is kept as a
        ' separate row rather than added into an existing one.
        sql = My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte1 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        ' These queries run whether or not UseExternalFile is set or the external file exists.
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC01 As DataRow = dt.NewRow
            ' As in the external block, the amount is formatted twice before being stored for the
            ' BoxNumber series of this first pair.
            dgRC01(My.Resources.Resources.campoImporteGrafico) = FormatNumber(FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                           AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False),
                                                                              AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC01(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC01(My.Resources.Resources.campoIDGrafico) = BoxNumber
            dt.Rows.Add(dgRC01)
        End While

        sql = My.Resources.Resources.ConsultaGraficoCaja02 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC02 As DataRow = dt.NewRow
            dgRC02(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                              AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC02(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC02(My.Resources.Resources.campoIDGrafico) = _year2
            dt.Rows.Add(dgRC02)
        End While

        ' The 03 and 04 pair runs only on the main connection. The external block has no matching
        ' queries, so these rows come from one source.
        sql = My.Resources.Resources.ConsultaGraficoCaja03 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC03 As DataRow = dt.NewRow
            dgRC03(My.Resources.Resources.campoImporteGrafico) = FormatNumber(FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                           AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False),
                                                                              AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC03(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC03(My.Resources.Resources.campoIDGrafico) = BoxNumber
            dt.Rows.Add(dgRC03)
        End While

        sql = My.Resources.Resources.ConsultaGraficoCaja04 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC04 As DataRow = dt.NewRow
            dgRC04(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                              AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC04(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC04(My.Resources.Resources.campoIDGrafico) = _year2
            dt.Rows.Add(dgRC04)
        End While

        ' The same IncludeAll switch as in the external block, here controlling the 05 and 06 pair
        ' on the main connection.
        If IncludeAll Then
            sql = My.Resources.Resources.ConsultaGraficoCaja05 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
            reader = DbConnection.ConsultaBD_DataTableReader(sql)
            While reader.Read
                Dim dgRC05 As DataRow = dt.NewRow
                dgRC05(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                  AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                dgRC05(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                dgRC05(My.Resources.Resources.campoIDGrafico) = BoxNumber
                dt.Rows.Add(dgRC05)
            End While

            sql = My.Resources.Resources.ConsultaGraficoCaja06 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
            reader = DbConnection.ConsultaBD_DataTableReader(sql)
            While reader.Read
                Dim dgRC06 As DataRow = dt.NewRow
                dgRC06(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                                  AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
                dgRC06(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
                dgRC06(My.Resources.Resources.campoIDGrafico) = _year2
                dt.Rows.Add(dgRC06)
            End While
        End If

        'Como son valores negativos hay que poner el signo negativo
        sql = My.Resources.Resources.ConsultaGraficoCaja07 & BoxNumber & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        ' The 07 prefix is used for both series, and only the concatenated value changes between
        ' this query and the next. Both results are stored negated, as explained for the external
        ' block.
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC07 As DataRow = dt.NewRow
            dgRC07(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                               AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC07(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC07(My.Resources.Resources.campoIDGrafico) = BoxNumber
            dt.Rows.Add(dgRC07)
        End While

        sql = My.Resources.Resources.ConsultaGraficoCaja07 & _year2 & My.Resources.Resources.DevueltoPorSaldoMovimientoCaja_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC08 As DataRow = dt.NewRow
            dgRC08(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoIngreso),
                                                                               AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC08(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC08(My.Resources.Resources.campoIDGrafico) = _year2
            dt.Rows.Add(dgRC08)
        End While

        ' Reads campoTicsa with the 08 prefix and suffix resources, as in the external block.
        sql = My.Resources.Resources.ConsultaGraficoCaja08_Parte1 & BoxNumber & My.Resources.Resources.ConsultaGraficoCaja08_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC09 As DataRow = dt.NewRow
            dgRC09(My.Resources.Resources.campoImporteGrafico) = FormatNumber(reader.Item(My.Resources.Resources.campoTicsa),
                                                                              AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC09(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC09(My.Resources.Resources.campoIDGrafico) = BoxNumber
            dt.Rows.Add(dgRC09)
        End While

        sql = My.Resources.Resources.ConsultaGraficoCaja08_Parte1 & _year2 & My.Resources.Resources.ConsultaGraficoCaja08_Parte2
        reader = DbConnection.ConsultaBD_DataTableReader(sql)
        While reader.Read
            Dim dgRC10 As DataRow = dt.NewRow
            ' The unary minus converts the formatted text back to a number before storing it, as
            ' with the 07 rows.
            dgRC10(My.Resources.Resources.campoImporteGrafico) = -FormatNumber(reader.Item(My.Resources.Resources.campoTicsa),
                                                                               AppConfig.NumeroDecimales, TriState.True, TriState.False, TriState.False)
            dgRC10(My.Resources.Resources.campoTexto) = AppConfig.ObtenerTextoGrafico(CInt(reader.Item(My.Resources.Resources.campoTipoObjetivo)))
            dgRC10(My.Resources.Resources.campoIDGrafico) = _year2
            dt.Rows.Add(dgRC10)
        End While

        ' Update runs the generated INSERT once for each added row: the four seeded rows plus
        ' every row added from the queries. If an insert fails, Update throws and the two
        ' statements below do not run.
        da.Update(dt)
        ' Records the chart's description and period in one statement built from resource
        ' fragments. Single quotes in Description are doubled so the text stays inside its SQL
        ' string literal; for example, it's becomes it''s. _fromDate and _toDate each appear
        ' twice, rendered with ToShortDateString, whose format follows the current culture.
        RecordingDb.GrabacionBD(My.Resources.Resources.InsertarGraficoCaja & Replace(Description, "'", "''") &
                                            My.Resources.Resources.ImplantoGraficoTotalCobroTipoPago & _fromDate.ToShortDateString & My.Resources.Resources.ImplantoGraficoTotalCobroTipoPago2 & _toDate.ToShortDateString &
                                            My.Resources.Resources.ImplantoGraficoTotalDevueltoTipoPago & _fromDate.ToShortDateString & My.Resources.Resources.ImplantoGraficoTotalDevueltoTipoPago2 & _toDate.ToShortDateString &
                                            My.Resources.Resources.Insertar2ValoresGrafico2)
        ' Stores Observations with the same quote doubling. It runs only after the statement above
        ' has succeeded, and the two resource fragments supply the SQL around the text.
        RecordingDb.GrabacionBD(My.Resources.Resources.ActualizarObservacionesGrafico & Replace(Observations, "'", "''") &
                                                                  My.Resources.Resources.FinActualizarObservacionesGrafico)
    End Sub

End Class
