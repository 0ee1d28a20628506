Imports CajaData
Imports Utilidades
Imports Utilidades.Ficheros
Imports Utilidades.GestionBD
Imports Utilidades.GestionUsuarios
Imports Utilidades.UtilidadesCaja
Imports Utilidades.Utiles


Partial Public Class Listados_Estadisticas


    ''' <summary>
    ''' Builds one detail row per sale or refund line for the period desde–hasta, optionally limited
    ''' to tiendaSel, and collects running totals while reading. It then inserts the rows into the
    ''' informes table through a single Update, writes each total and the derived cash balance as
    ''' separate statements through bdInformes.GrabacionBD, and reads and writes nothing else. All
    ''' reads go through bd_anterior; desde, hasta, tiendaSel, migracion, list_completo, Emp_Nombre,
    ''' espacio and tipo_Programa are shared state that must be set before the call.
    ''' </summary>
    Sub CrearListadoVentasXSecciones()

        Dim Consulta As String = ""
        Dim Dr As OleDb.OleDbDataReader
        Dim Dr1 As OleDb.OleDbDataReader
        ' saldo_ini, ventas and the per-period totals start at 0 and keep that value whenever
        ' their query returns no row or returns DBNull, so the later writes still have a number to
        ' emit.
        Dim saldo_ini As Double = 0
        Dim num_fichas As Long = 0
        Dim saldo_fin As Double = 0
        Dim devoluciones As Double = 0
        Dim corr As Double = 0

        Dim ventas As Double = 0


        ' ventas21 collects only the lines that meet the special condition at the first test in
        ' each loop; those lines never become detail rows and only feed saldo_caja and its own
        ' summary line.
        Dim ventas21 As Double = 0
        Dim ventas1 As Double = 0
        Dim ventas0 As Double = 0
        Dim ventasVale As Double = 0
        Dim ventasTarjeta As Double = 0
        Dim ventas0Efectivo As Double = 0
        Dim ventasOtros As Double = 0

        ' This statement is sent to the informes database before any rows are built, so it runs
        ' even if a later query fails.
        Dim num_prog As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(38531))


        ' Crear un objeto DataTable a partir de una consulta
        Dim dt As New DataTable
        ' The adapter's select only serves to give dt the target table's schema; rows added below
        ' are written back by da_traspasos.Update at the end.
        Dim da_traspasos As New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim Cmd_Traspasos As New OleDb.OleDbCommandBuilder(da_traspasos)
        ' The command builder derives the INSERT from the select; passing True makes it name the
        ' parameters after the columns, so the DataRow column names set below must match the
        ' table's columns exactly.
        da_traspasos.InsertCommand = Cmd_Traspasos.GetInsertCommand(True)
        ' Rows loaded here stay Unchanged, so Update later inserts only the rows added by this
        ' method.
        Dim numRegistros As Integer = da_traspasos.Fill(dt)


        'Saldo del dia anterior   
        If desde = hasta Then
            Consulta = StringTable.DecodeString(5224) & Format(desde, DateFormat) & StringTable.DecodeString(1036)

            ' An empty tiendaSel adds no store filter, so the totals cover every store in
            ' bd_anterior.
            If tiendaSel <> "" Then
                Consulta &= StringTable.DecodeString(91149) & tiendaSel & StringTable.DecodeString(1098)
            End If

            Dr = bd_anterior.ConsultaBD(Consulta)

            ' Only the first returned row is read; any further rows are ignored.
            If Dr.Read Then
                saldo_ini = Dr(StringTable.DecodeString(5958))
            End If
        End If

        ' contador_ant holds the key of the previous row so that num_fichas increases once per run
        ' of consecutive rows with the same key, not once per line.
        Dim contador_ant As Long = 0

        ' The period query selects line-level rows joined to their header data for desde through
        ' hasta; the suffix appended at the end decides row order, which the num_fichas counting
        ' relies on.
        Consulta = StringTable.DecodeString(91212) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                   Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        If tiendaSel <> "" Then
            Consulta &= StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel &
                        StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
        End If

        Consulta &= StringTable.DecodeString(7778)

        Dr = bd_anterior.ConsultaBD(Consulta)

        Dim saldo_caja As Double

        While Dr.Read

            ' A key is counted again each time it reappears after a different key, and a first key
            ' equal to the initial 0 is not counted. For keys 7, 7, 9, 7, num_fichas rises by 3.
            If contador_ant <> Dr(StringTable.DecodeString(8320)) Then
                contador_ant = Dr(StringTable.DecodeString(8320))
                num_fichas = num_fichas + 1
            End If

            ' VB's And evaluates both operands. When the first field equals 2 and the second
            ' matches the decoded code, only ventas21 grows and no row is added.
            If Dr(StringTable.DecodeString(15234)) = 2 And Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                ventas21 = ventas21 + Dr(StringTable.DecodeString(8138))
            Else

                ' Each remaining line becomes one new DataRow. Columns not assigned in the
                ' branches below are left at the column default.
                Dim row As DataRow = dt.NewRow
                row.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                row.Item(StringTable.DecodeString(40655)) = espacio
                ' The extra store column is filled only when migracion is set; otherwise it keeps
                ' its default.
                If migracion Then
                    row.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                End If
                row.Item(StringTable.DecodeString(1944)) = desde
                row.Item(StringTable.DecodeString(1957)) = hasta
                row.Item(StringTable.DecodeString(5774)) = Dr(StringTable.DecodeString(7878))
                row.Item(StringTable.DecodeString(4360)) = Dr(StringTable.DecodeString(7899))
                row.Item(StringTable.DecodeString(5787)) = Dr(StringTable.DecodeString(7899))
                row.Item(StringTable.DecodeString(5802)) = Dr(StringTable.DecodeString(1767))
                row.Item(StringTable.DecodeString(5830)) = Dr(StringTable.DecodeString(11984))
                row.Item(StringTable.DecodeString(5868)) = Dr(StringTable.DecodeString(15182))
                row.Item(StringTable.DecodeString(5881)) = Dr(StringTable.DecodeString(7967))
                ' A DBNull value becomes an empty string. In that case the type column at the next
                ' step is left unset.
                Dim TipoPago As String = IIf(IsDBNull(Dr(StringTable.DecodeString(15247))), "", Dr(StringTable.DecodeString(15247)))
                If TipoPago.Length > 0 Then
                    ' One code is matched case-insensitively and mapped to a fixed label. Every
                    ' other code is resolved through DbLookups.FindValueByCode using the first
                    ' field and the code.
                    If TipoPago.ToUpper = StringTable.DecodeString(29030) Then
                        row.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(92921)
                    Else
                        row.Item(StringTable.DecodeString(4456)) = DbLookups.FindValueByCode(bd_anterior, Dr(StringTable.DecodeString(15234)), Dr(StringTable.DecodeString(15247)))
                    End If
                End If

                ' Net amount is the line total minus the two deductible fields. For a line of 121
                ' with 17 and 4, the net is 100 and the next column gets 21.
                row.Item(StringTable.DecodeString(4404)) = Dr(StringTable.DecodeString(8138)) - (Dr(StringTable.DecodeString(8151)) + Dr(StringTable.DecodeString(8168)))
                row.Item(StringTable.DecodeString(5894)) = Dr(StringTable.DecodeString(8151)) + Dr(StringTable.DecodeString(8168))

                ' The first Select only updates totals. Lines whose header field equals 4 add no
                ' amount to any total, but ventas0 and ventasTarjeta are still incremented for
                ' them.
                Select Case Dr(StringTable.DecodeString(15247))
                    Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                        If Dr(StringTable.DecodeString(15234)) <> 2 Then
                            If Dr(StringTable.DecodeString(8083)) <> 4 Then
                                ventas1 = ventas1 + Dr(StringTable.DecodeString(8138))
                            End If
                            ' ventas0 adds the quantity field, not the amount, and only when the
                            ' first field is not 2.
                            ventas0 = ventas0 + 1 * Dr(StringTable.DecodeString(15158))
                        End If

                    Case StringTable.DecodeString(15279)
                        If Dr(StringTable.DecodeString(8083)) <> 4 Then
                            ventasVale = ventasVale + Dr(StringTable.DecodeString(8138))
                        End If
                        ' The card total per line is a looked-up amount times the quantity field.
                        ' When tipo_Programa contains either decoded marker, the lookup also
                        ' filters on a second field, and DBNull falls back to a fixed decoded
                        ' value; otherwise only the id is used. For example, a looked-up 5 with a
                        ' quantity of 3 adds 15.
                        If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Then
                            ventasTarjeta = ventasTarjeta + DbLookups.GetAmountByFilter(bd_anterior, Dr(StringTable.DecodeString(15234)),
                                IIf(IsDBNull(Dr(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Dr(StringTable.DecodeString(15282)))) * Dr(StringTable.DecodeString(15158))
                        Else
                            ventasTarjeta = ventasTarjeta + DbLookups.GetAmountById(bd_anterior, Dr(StringTable.DecodeString(15234))) * Dr(StringTable.DecodeString(15158))
                        End If

                    Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                        If Dr(StringTable.DecodeString(8083)) <> 4 Then
                            ventas0Efectivo = ventas0Efectivo + Dr(StringTable.DecodeString(8138))
                        End If

                    Case StringTable.DecodeString(15337)
                        If Dr(StringTable.DecodeString(8083)) <> 4 Then
                            ventasOtros = ventasOtros + Dr(StringTable.DecodeString(8138))
                        End If
                End Select

                ' The second Select sets the two grouping columns and, for some codes, replaces
                ' the description with a prefixed form. Codes in neither case keep those grouping
                ' columns unset and the plain description.
                Select Case Dr(StringTable.DecodeString(15247))
                    Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274),
                         StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                        row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                        row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)

                        If Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                            row.Item(StringTable.DecodeString(5830)) = Dr(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & Dr(StringTable.DecodeString(11984))
                        End If
                        If Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                            row.Item(StringTable.DecodeString(5830)) = Dr(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & Dr(StringTable.DecodeString(11984))
                        End If
                        If Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                            row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & Dr(StringTable.DecodeString(11984))
                        End If
                        If Dr(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then
                            row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & Dr(StringTable.DecodeString(11984))
                        End If

                    ' For these two codes the description starts with a count fetched by
                    ' DbLookups.GetCountById for the header id. This runs one extra query per
                    ' matching line.
                    Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                        row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                        row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                        row.Item(StringTable.DecodeString(5830)) = CStr(DbLookups.GetCountById(bd_anterior, Dr(StringTable.DecodeString(7899)))) & StringTable.DecodeString(29192) & Dr(StringTable.DecodeString(11984))
                End Select

                ' When the header field equals 4, the row is kept but its description gets a fixed
                ' prefix and both amount columns are zeroed. This overrides every value set above.
                If Dr(StringTable.DecodeString(8083)) = 4 Then
                    row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & Dr(StringTable.DecodeString(11984))
                    row.Item(StringTable.DecodeString(4404)) = 0
                    row.Item(StringTable.DecodeString(5894)) = 0
                End If

                dt.Rows.Add(row)
            End If

        End While

        ' Only with list_completo set, a second pass reads the header records selected by a
        ' separate query. Each header adds exactly one to num_fichas, whatever its number of
        ' lines.
        If list_completo Then
            Consulta = StringTable.DecodeString(92950) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                       Format(hasta, DateFormat) & StringTable.DecodeString(7637)

            If tiendaSel <> "" Then
                Consulta &= StringTable.DecodeString(94206) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel &
                            StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
            End If

            Consulta &= StringTable.DecodeString(94303)

            Dr = bd_anterior.ConsultaBD(Consulta)

            While Dr.Read

                num_fichas = num_fichas + 1

                ' For each header, a nested query fetches its lines by key. Dr must stay open
                ' while Dr1 is read, because header-level columns keep coming from Dr.
                Consulta = StringTable.DecodeString(94394) & Dr(StringTable.DecodeString(8320))

                If tiendaSel <> "" Then
                    Consulta &= StringTable.DecodeString(94580) & tiendaSel & StringTable.DecodeString(1098)
                End If

                Dr1 = bd_anterior.ConsultaBD(Consulta)

                While Dr1.Read

                    ' Same ventas21 rule as in the first pass, tested on the line reader Dr1.
                    If Dr1(StringTable.DecodeString(15234)) = 2 And Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                        ventas21 = ventas21 + Dr1(StringTable.DecodeString(8138))
                    Else

                        Dim row1 As DataRow = dt.NewRow
                        row1.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                        row1.Item(StringTable.DecodeString(40655)) = espacio
                        If migracion Then
                            row1.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                        End If
                        row1.Item(StringTable.DecodeString(1944)) = desde
                        row1.Item(StringTable.DecodeString(1957)) = hasta
                        ' In this pass, header data (id, date, the field compared with 4) is taken
                        ' from Dr, and line data (description, amounts, codes) from Dr1.
                        row1.Item(StringTable.DecodeString(5774)) = Dr(StringTable.DecodeString(7878))
                        row1.Item(StringTable.DecodeString(4360)) = Dr(StringTable.DecodeString(7899))
                        row1.Item(StringTable.DecodeString(5787)) = Dr(StringTable.DecodeString(7899))
                        row1.Item(StringTable.DecodeString(5802)) = Dr(StringTable.DecodeString(1767))
                        row1.Item(StringTable.DecodeString(5830)) = Dr1(StringTable.DecodeString(11984))
                        row1.Item(StringTable.DecodeString(5868)) = Dr1(StringTable.DecodeString(15182))
                        row1.Item(StringTable.DecodeString(5881)) = Dr(StringTable.DecodeString(7967))
                        row1.Item(StringTable.DecodeString(4456)) = DbLookups.FindValueByCode(bd_anterior, Dr1(StringTable.DecodeString(15234)), Dr1(StringTable.DecodeString(15247)))
                        row1.Item(StringTable.DecodeString(4404)) = Dr1(StringTable.DecodeString(8138)) - (Dr1(StringTable.DecodeString(8151)) + Dr1(StringTable.DecodeString(8168)))
                        row1.Item(StringTable.DecodeString(5894)) = Dr1(StringTable.DecodeString(8151)) + Dr1(StringTable.DecodeString(8168))

                        Select Case Dr1(StringTable.DecodeString(15247))
                            Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                                If Dr1(StringTable.DecodeString(15234)) <> 2 Then
                                    ' The check against 4 uses the header's field, so every line
                                    ' of a header with that value is excluded from the amount
                                    ' totals together.
                                    If Dr(StringTable.DecodeString(8083)) <> 4 Then
                                        ventas1 = ventas1 + Dr1(StringTable.DecodeString(8138))
                                    End If
                                    ventas0 = ventas0 + 1 * Dr1(StringTable.DecodeString(15158))
                                End If

                            Case StringTable.DecodeString(15279)
                                If Dr(StringTable.DecodeString(8083)) <> 4 Then
                                    ventasVale = ventasVale + Dr1(StringTable.DecodeString(8138))
                                End If
                                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Then
                                    ventasTarjeta = ventasTarjeta + DbLookups.GetAmountByFilter(bd_anterior, Dr1(StringTable.DecodeString(15234)),
                                        IIf(IsDBNull(Dr1(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Dr1(StringTable.DecodeString(15282)))) * Dr1(StringTable.DecodeString(15158))
                                Else
                                    ventasTarjeta = ventasTarjeta + DbLookups.GetAmountById(bd_anterior, Dr1(StringTable.DecodeString(15234))) * Dr1(StringTable.DecodeString(15158))
                                End If

                            Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                                If Dr(StringTable.DecodeString(8083)) <> 4 Then
                                    ventas0Efectivo = ventas0Efectivo + Dr1(StringTable.DecodeString(8138))
                                End If

                            Case StringTable.DecodeString(15337)
                                If Dr(StringTable.DecodeString(8083)) <> 4 Then
                                    ventasOtros = ventasOtros + Dr1(StringTable.DecodeString(8138))
                                End If
                        End Select

                        Select Case Dr1(StringTable.DecodeString(15247))
                            Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274),
                                 StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)

                                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                                    row1.Item(StringTable.DecodeString(5830)) = Dr1(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & Dr1(StringTable.DecodeString(11984))
                                End If
                                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                                    row1.Item(StringTable.DecodeString(5830)) = Dr1(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & Dr1(StringTable.DecodeString(11984))
                                End If
                                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                                    row1.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & Dr1(StringTable.DecodeString(11984))
                                End If
                                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then
                                    row1.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & Dr1(StringTable.DecodeString(11984))
                                End If

                            Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                                ' Unlike the first pass, this Select does not set the grouping
                                ' columns; they are set unconditionally after the zeroing check.
                                row1.Item(StringTable.DecodeString(5830)) = CStr(DbLookups.GetCountById(bd_anterior, Dr(StringTable.DecodeString(7899)))) & StringTable.DecodeString(29192) & Dr1(StringTable.DecodeString(11984))
                        End Select

                        If Dr(StringTable.DecodeString(8083)) = 4 Then
                            row1.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & Dr1(StringTable.DecodeString(11984))
                            row1.Item(StringTable.DecodeString(4404)) = 0
                            row1.Item(StringTable.DecodeString(5894)) = 0
                        End If

                        ' Every row from this pass gets the same fixed grouping values, which
                        ' places them apart from the rows of the first pass.
                        row1.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                        row1.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)

                        dt.Rows.Add(row1)
                    End If

                End While

            End While

        End If

        ' saldo_fin is read as a single aggregated value for the range and store; DBNull becomes
        ' 0.
        Consulta = StringTable.DecodeString(61315) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                   Format(hasta, DateFormat) & StringTable.DecodeString(61709)

        If tiendaSel <> "" Then
            Consulta &= StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        End If

        Dr = bd_anterior.ConsultaBD(Consulta)

        If Dr.Read Then
            saldo_fin = IIf(IsDBNull(Dr(StringTable.DecodeString(61776))), 0, Dr(StringTable.DecodeString(61776)))
        End If

        ' devoluciones is read the same way, as a single value with DBNull becoming 0.
        Consulta = StringTable.DecodeString(94675) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                   Format(hasta, DateFormat) & StringTable.DecodeString(1036)

        If tiendaSel <> "" Then
            Consulta &= StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        End If

        Dr = bd_anterior.ConsultaBD(Consulta)

        If Dr.Read Then
            devoluciones = IIf(IsDBNull(Dr(StringTable.DecodeString(62499))), 0, Dr(StringTable.DecodeString(62499)))
        End If

        ' The third pass reads refund headers, then their lines. Every line found here is added as
        ' a negated row and is subtracted from the totals.
        Consulta = StringTable.DecodeString(94878) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                   Format(hasta, DateFormat) & StringTable.DecodeString(1036)

        If tiendaSel <> "" Then
            Consulta &= StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel &
                        StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
        End If

        Consulta &= StringTable.DecodeString(15000)

        Dr = bd_anterior.ConsultaBD(Consulta)

        ' This pass has no ventas21 exclusion, so every line of every returned header produces a
        ' row.
        While Dr.Read

            Consulta = StringTable.DecodeString(95792) & Dr(StringTable.DecodeString(8320))

            If tiendaSel <> "" Then
                Consulta &= StringTable.DecodeString(95917) & tiendaSel & StringTable.DecodeString(1098)
            End If

            Dr1 = bd_anterior.ConsultaBD(Consulta)

            While Dr1.Read

                Dim row2 As DataRow = dt.NewRow
                row2.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                row2.Item(StringTable.DecodeString(40655)) = espacio
                If migracion Then
                    row2.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                End If
                row2.Item(StringTable.DecodeString(1944)) = desde
                row2.Item(StringTable.DecodeString(1957)) = hasta
                row2.Item(StringTable.DecodeString(5774)) = Dr(StringTable.DecodeString(7878))
                row2.Item(StringTable.DecodeString(4360)) = Dr(StringTable.DecodeString(7899))
                ' The second id column joins two header fields with a decoded separator instead of
                ' repeating the id.
                row2.Item(StringTable.DecodeString(5787)) = Dr(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & Dr(StringTable.DecodeString(18604))
                row2.Item(StringTable.DecodeString(5802)) = Dr(StringTable.DecodeString(17215))
                row2.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & Dr1(StringTable.DecodeString(11984))
                row2.Item(StringTable.DecodeString(5868)) = Dr1(StringTable.DecodeString(15182))
                row2.Item(StringTable.DecodeString(5881)) = Dr(StringTable.DecodeString(7967))
                row2.Item(StringTable.DecodeString(4456)) = DbLookups.FindValueByCode(bd_anterior, Dr1(StringTable.DecodeString(15234)), Dr1(StringTable.DecodeString(15247)))
                ' Amounts are negated, and a DBNull second deductible counts as 0. A line of 121
                ' with 17 and 4 gives -100 net and -21.
                row2.Item(StringTable.DecodeString(4404)) = -(Dr1(StringTable.DecodeString(8138)) - (Dr1(StringTable.DecodeString(8151)) +
                    IIf(IsDBNull(Dr1(StringTable.DecodeString(8168))), 0, Dr1(StringTable.DecodeString(8168)))))
                row2.Item(StringTable.DecodeString(5894)) = -(Dr1(StringTable.DecodeString(8151)) +
                    IIf(IsDBNull(Dr1(StringTable.DecodeString(8168))), 0, Dr1(StringTable.DecodeString(8168))))

                ' ventas1 and ventas0 drop for these codes even when the header field equals 4,
                ' unlike the guarded subtraction from ventasVale.
                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or
                   Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                    ventas1 = ventas1 - Dr1(StringTable.DecodeString(8138))
                    ventas0 = ventas0 - 1 * Dr1(StringTable.DecodeString(15158))
                End If

                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15279) Then
                    If Dr(StringTable.DecodeString(8083)) <> 4 Then
                        ventasVale = ventasVale - Dr1(StringTable.DecodeString(8138))
                    End If
                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Then
                        ventasTarjeta = ventasTarjeta - DbLookups.GetAmountByFilter(bd_anterior, Dr1(StringTable.DecodeString(15234)),
                            IIf(IsDBNull(Dr1(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Dr1(StringTable.DecodeString(15282)))) * Dr1(StringTable.DecodeString(15158))
                    Else
                        ventasTarjeta = ventasTarjeta - DbLookups.GetAmountById(bd_anterior, Dr1(StringTable.DecodeString(15234))) * Dr1(StringTable.DecodeString(15158))
                    End If
                End If

                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15322) Or Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15325) Or
                   Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                    ventas0Efectivo = ventas0Efectivo - Dr1(StringTable.DecodeString(8138))
                End If

                ' This comparison uses its own decoded code value, separate from the one tested in
                ' the earlier passes.
                If Dr1(StringTable.DecodeString(15247)) = StringTable.DecodeString(95982) Then
                    ventasOtros = ventasOtros - Dr1(StringTable.DecodeString(8138))
                End If

                ' Refund rows get their own fixed grouping values, so they can be told apart from
                ' sale rows in the informes table.
                row2.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                row2.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)

                dt.Rows.Add(row2)

            End While

        End While

        ' corr comes from one more aggregate query over the range; DBNull becomes 0.
        Consulta = StringTable.DecodeString(62510) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                   Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        If tiendaSel <> "" Then
            Consulta &= StringTable.DecodeString(62642) & tiendaSel & StringTable.DecodeString(1098)
        End If

        Dr = bd_anterior.ConsultaBD(Consulta)

        If Dr.Read Then
            corr = IIf(IsDBNull(Dr(StringTable.DecodeString(62499))), 0, Dr(StringTable.DecodeString(62499)))
        End If

        ' As with saldo_ini, the sales figure for the cash balance is fetched only for a
        ' single-day range and stays 0 otherwise.
        If desde = hasta Then
            Consulta = StringTable.DecodeString(62699) & Format(desde, DateFormat) & StringTable.DecodeString(7637)

            If tiendaSel <> "" Then
                Consulta &= StringTable.DecodeString(62826) & tiendaSel & StringTable.DecodeString(1098)
            End If

            Dr = bd_anterior.ConsultaBD(Consulta)

            If Dr.Read Then
                ventas = IIf(IsDBNull(Dr(StringTable.DecodeString(62499))), 0, Dr(StringTable.DecodeString(62499)))
            End If
        End If

        ' A single Update inserts every row added above through the generated insert command. It
        ' must run after all three passes, and it returns the number of rows affected.
        Dim numActualizados As Integer = da_traspasos.Update(dt)

        ' ventas1 absorbs the cash and other totals only here, after every pass. For example, 300
        ' + 50 + 20 is written as 370, while ventas0Efectivo and ventasOtros are not written
        ' separately.
        ventas1 = ventas1 + ventas0Efectivo + ventasOtros

        ' Each total is turned into text with CStr, which follows the current culture. One decoded
        ' substring is then replaced by another before the text is appended to the statement.
        Dim reg_ventas1 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(CStr(ventas1), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_ventasVale As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21795) & Replace(CStr(ventasVale), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_ventasTarjeta As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21862) & Replace(CStr(ventasTarjeta), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_ventas0 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(CStr(ventas0), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_saldoIni As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(CStr(saldo_ini), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_numFichas As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(CStr(num_fichas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(CStr(corr), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim reg_saldoFin As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(CStr(saldo_fin), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' This statement carries no value and is sent after the totals and before the balance
        ' lines.
        bdInformes.GrabacionBD(StringTable.DecodeString(96030))

        ' The cash balance adds the opening balance, ventas21 and devoluciones, and subtracts
        ' saldo_fin, corr and ventas. With 100, 50 and 10 added and 30, 5 and 20 subtracted,
        ' saldo_caja is 105.
        saldo_caja = -saldo_fin - corr + saldo_ini + ventas21 - ventas + devoluciones

        ' Each balance component gets its own line only when it is strictly positive. Zero or
        ' negative values are skipped, even though they still count in saldo_caja.
        If ventas21 > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(CStr(ventas21), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        End If

        ' saldo_fin, corr and ventas use a different statement prefix from ventas21, devoluciones
        ' and saldo_ini, matching their sign in the saldo_caja formula.
        If saldo_fin > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(CStr(saldo_fin), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If

        If corr > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(CStr(corr), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        End If

        If devoluciones > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(CStr(devoluciones), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        End If

        If saldo_ini > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(CStr(saldo_ini), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        End If

        If ventas > 0 Then
            Dim num_linea As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(CStr(ventas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))
        End If

        ' The final balance is always written, including when it is zero or negative.
        Dim reg_saldoCaja As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(CStr(saldo_caja), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

    End Sub

End Class
