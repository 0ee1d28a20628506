Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Builds a per-customer history report in the report store. Several queries against
    ''' MainDatabase, all limited by the Desde–Hasta range and codCliente, append DataRows to a
    ''' single detail table dt. Running totals gathered along the way are written as separate
    ''' statements after dt is saved. A second table follows, and then, unless idiomaTrad equals one
    ''' decoded value, a set of captions. Every query text is assembled from
    ''' StringTable.DecodeString fragments plus Desde, Hasta, codCliente, tiendaSel and tipoventa,
    ''' so those must be set before the call.
    ''' </summary>
    Public Sub CrearListadoHistoricoXClientes()
        Dim mensaje As String = ""
        Dim rsTablas As OleDb.OleDbDataReader
        Dim rs As OleDb.OleDbDataReader
        ' numTickets goes up once per row of the pass that follows each detail pass, and once per
        ' header row of the complete-listing pass; detail and line rows never change it.
        Dim numTickets As Long = 0
        ' Running totals by sale type. The detail passes raise them and the last pass lowers them.
        ' ventasOp and ventasDev are never written on their own; they are folded into
        ' ventasCredito before saving.
        Dim ventasCredito As Double = 0
        Dim ventasAplazado As Double = 0
        Dim ventasContado As Double = 0
        Dim ventasTrans As Double = 0
        Dim ventasOp As Double = 0
        Dim ventasDev As Double = 0
        ' nclientes is the sum of the column read with DecodeString(5958) in the pass that also
        ' uses that value as base and total of its rows.
        Dim nclientes As Double = 0
        ' Runs one statement against the report store before any table is loaded; its Integer
        ' result is kept in IdInforme.
        Dim IdInforme As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(121))

        Dim dt As New DataTable
        ' The adapter is bound to conexionInformes. The command builder derives an INSERT from the
        ' adapter's select text, with parameter names taken from column names (True). Fill brings
        ' in the table's schema, so dt.NewRow below has every column the later Row.Item calls
        ' name. Rows loaded by Fill stay Unchanged, so the later da.Update inserts only rows added
        ' by this method.
        Dim da As New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        da.Fill(dt)

        ' First detail query. The date bounds are formatted with DateFormat and codCliente is
        ' appended directly as text. A non-empty tiendaSel is spliced into four places of the
        ' added condition.
        mensaje = StringTable.DecodeString(164874) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(165976) & codCliente
        If tiendaSel <> "" Then
            mensaje += StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel & StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(166047) & tiendaSel & StringTable.DecodeString(1098)
        End If
        ' tipoventa narrows the query only when it equals one of two decoded codes; any other
        ' value, empty included, adds no condition.
        If tipoventa = StringTable.DecodeString(15268) Then
            mensaje += StringTable.DecodeString(166122)
        ElseIf tipoventa = StringTable.DecodeString(15279) Then
            mensaje += StringTable.DecodeString(166167)
        End If
        ' The fragment from DecodeString(7778) always closes this query, after every optional
        ' condition.
        mensaje += StringTable.DecodeString(7778)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            Dim Row As DataRow = dt.NewRow()
            ' The same source column fills the next two target columns, and the description starts
            ' as the raw text column; the second Select below may replace it.
            Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
            Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(17215))
            Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(11984))
            Row.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(15182))
            Row.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))

            ' The amount column is split three ways, with tax being the sum of two columns.
            ' Example: amount 121 and tax columns 21 and 0. With impuestoincluido this gives base
            ' 100, tax 21, total 121. Without it the result is base 121, tax 21, total 142.
            If impuestoincluido Then
                Row.Item(StringTable.DecodeString(4404)) = rs(StringTable.DecodeString(8138)) - (rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168)))
                Row.Item(StringTable.DecodeString(5894)) = rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168))
                Row.Item(StringTable.DecodeString(5913)) = rs(StringTable.DecodeString(8138))
            Else
                Row.Item(StringTable.DecodeString(4404)) = rs(StringTable.DecodeString(8138))
                Row.Item(StringTable.DecodeString(5894)) = rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168))
                Row.Item(StringTable.DecodeString(5913)) = rs(StringTable.DecodeString(8138)) + (rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168)))
            End If
            ' This Select only updates totals, comparing the type column late-bound against
            ' decoded codes. Three codes go to credit, one to cash, three to ventasOp and one to
            ' ventasDev. A row with any other code changes no total but is still added to dt.
            Select Case rs(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    ' A row whose column from DecodeString(15234) equals 2 stays out of both
                    ' ventasCredito and ventasAplazado. Otherwise ventasAplazado grows by the
                    ' column from DecodeString(15158) whatever the column from DecodeString(8083)
                    ' holds, while ventasCredito takes the amount only when that column is not 4.
                    ' Example: amount 80, value 3, and 4 in that column give ventasAplazado +3 and
                    ' ventasCredito unchanged.
                    If rs(StringTable.DecodeString(15234)) <> 2 Then
                        If rs(StringTable.DecodeString(8083)) <> 4 Then ventasCredito += rs(StringTable.DecodeString(8138))
                        ventasAplazado += (1 * rs(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15279)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasContado += rs(StringTable.DecodeString(8138))
                    ' If tipo_Programa contains any of four decoded markers, the amount comes from
                    ' GetAmountByFilter with the row's filter column, or a decoded default when
                    ' that column is DBNull. Otherwise it comes from GetAmountById. Either result
                    ' is multiplied by the column from DecodeString(15158) and added to
                    ' ventasTrans, with no check against 4. Example: a looked-up 2.5 times 4 adds
                    ' 10.
                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                        ventasTrans += (DbLookups.GetAmountByFilter(MainDatabase, CLng(rs(StringTable.DecodeString(15234))), IIf(IsDBNull(rs(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs(StringTable.DecodeString(15282)))) * rs(StringTable.DecodeString(15158)))
                    Else
                        ventasTrans += (DbLookups.GetAmountById(MainDatabase, CLng(rs(StringTable.DecodeString(15234)))) * rs(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasOp += rs(StringTable.DecodeString(8138))
                Case StringTable.DecodeString(15337)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasDev += rs(StringTable.DecodeString(8138))
            End Select

            ' The second Select sets the two grouping columns and, for some codes, rewrites the
            ' description. A code in neither case list leaves the grouping columns as NewRow left
            ' them and keeps the raw description.
            Select Case rs(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                    Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                    Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                    ' For these two codes the description becomes the value from
                    ' DecodeString(15158), a separator, a decoded label and the original text. The
                    ' codes tested in the next lines use a different label, or only a prefix
                    ' before the text.
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & rs(StringTable.DecodeString(11984))
                Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                    Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                    Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                    ' These two codes get their own pair of grouping values. Their description
                    ' starts with the GetCountById result for the row's id column, followed by a
                    ' separator and the text.
                    Row.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, CLng(rs(StringTable.DecodeString(7899)))) & StringTable.DecodeString(29192) & rs(StringTable.DecodeString(11984))
            End Select

            ' This runs after both Selects, so for a row with 4 in the column from
            ' DecodeString(8083) it overrides any description set above and zeroes base, tax and
            ' total. Such a row is still added to dt, and of the totals only ventasAplazado and
            ' ventasTrans may have counted it.
            If rs(StringTable.DecodeString(8083)) = 4 Then
                Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & rs(StringTable.DecodeString(11984))
                Row.Item(StringTable.DecodeString(4404)) = 0
                Row.Item(StringTable.DecodeString(5894)) = 0
                Row.Item(StringTable.DecodeString(5913)) = 0
            End If

            ' Rows are only added to dt here; they reach the report store in the single da.Update
            ' after every pass.
            dt.Rows.Add(Row)
        End While
        ' The reader is closed before rs is reassigned to the next query.
        rs.Close()

        ' A second query over the same date, customer and shop filters as the first, without the
        ' tipoventa condition and with one fewer tiendaSel placement. Each row counts as a ticket
        ' even when no extra row is produced.
        mensaje = StringTable.DecodeString(166210) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(165976) & codCliente
        If tiendaSel <> "" Then
            mensaje += StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel & StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(1098)
        End If
        mensaje += StringTable.DecodeString(7778)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            numTickets += 1
            Dim coef As Double = 0
            ' TryGetAmount receives the row's key column and fills coef by reference; only on True
            ' is a row added. That row has base and tax 0 and total -coef, so a coef of 5 puts -5
            ' in the total. It also copies into the column from DecodeString(4456) the value that
            ' the detail rows compare with 4.
            If DbLookups.TryGetAmount(MainDatabase, CLng(rs(StringTable.DecodeString(8320))), coef, False) Then
                Dim RowFP As DataRow = dt.NewRow()
                RowFP.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
                RowFP.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(8320))
                RowFP.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(8320))
                RowFP.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(1767))
                RowFP.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                RowFP.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(7950))
                RowFP.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
                RowFP.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(8083))
                RowFP.Item(StringTable.DecodeString(4404)) = 0
                RowFP.Item(StringTable.DecodeString(5894)) = 0
                RowFP.Item(StringTable.DecodeString(5913)) = -coef
                ' These rows carry their own pair of grouping values, separate from those of the
                ' detail rows.
                RowFP.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                RowFP.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                dt.Rows.Add(RowFP)
            End If
        End While
        rs.Close()

        ' Repeats the first pass against a second query text. The prefix, the closing fragment
        ' 11772 and the tiendaSel fragments differ, but row building, tax split, totals and labels
        ' follow the same rules line for line as the first pass.
        mensaje = StringTable.DecodeString(167088) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(168238) & codCliente
        If tiendaSel <> "" Then
            mensaje += StringTable.DecodeString(42547) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel & StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(168313) & tiendaSel & StringTable.DecodeString(1098)
        End If
        If tipoventa = StringTable.DecodeString(15268) Then
            mensaje += StringTable.DecodeString(166122)
        ElseIf tipoventa = StringTable.DecodeString(15279) Then
            mensaje += StringTable.DecodeString(166167)
        End If
        mensaje += StringTable.DecodeString(11772)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            Dim Row As DataRow = dt.NewRow()
            Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
            Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(17215))
            Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(11984))
            Row.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(15182))
            Row.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
            ' Same impuestoincluido split as the first pass. Example: amount 121 with taxes 21
            ' gives base 100 or 121, and total 121 or 142.
            If impuestoincluido Then
                Row.Item(StringTable.DecodeString(4404)) = rs(StringTable.DecodeString(8138)) - (rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168)))
                Row.Item(StringTable.DecodeString(5894)) = rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168))
                Row.Item(StringTable.DecodeString(5913)) = rs(StringTable.DecodeString(8138))
            Else
                Row.Item(StringTable.DecodeString(4404)) = rs(StringTable.DecodeString(8138))
                Row.Item(StringTable.DecodeString(5894)) = rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168))
                Row.Item(StringTable.DecodeString(5913)) = rs(StringTable.DecodeString(8138)) + (rs(StringTable.DecodeString(8151)) + rs(StringTable.DecodeString(8168)))
            End If
            ' Same total rules as the first pass: a 2 in the column from DecodeString(15234) skips
            ' credit and deferred, and a 4 in the column from DecodeString(8083) skips only the
            ' amount-based totals.
            Select Case rs(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    If rs(StringTable.DecodeString(15234)) <> 2 Then
                        If rs(StringTable.DecodeString(8083)) <> 4 Then ventasCredito += rs(StringTable.DecodeString(8138))
                        ventasAplazado += (1 * rs(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15279)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasContado += rs(StringTable.DecodeString(8138))
                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                        ventasTrans += (DbLookups.GetAmountByFilter(MainDatabase, CLng(rs(StringTable.DecodeString(15234))), IIf(IsDBNull(rs(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs(StringTable.DecodeString(15282)))) * rs(StringTable.DecodeString(15158)))
                    Else
                        ventasTrans += (DbLookups.GetAmountById(MainDatabase, CLng(rs(StringTable.DecodeString(15234)))) * rs(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasOp += rs(StringTable.DecodeString(8138))
                Case StringTable.DecodeString(15337)
                    If rs(StringTable.DecodeString(8083)) <> 4 Then ventasDev += rs(StringTable.DecodeString(8138))
            End Select

            ' Same labelling as the first pass, including the rewritten descriptions for the
            ' listed codes.
            Select Case rs(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                    Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                    Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then Row.Item(StringTable.DecodeString(5830)) = rs(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & rs(StringTable.DecodeString(11984))
                    If rs(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & rs(StringTable.DecodeString(11984))
                Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                    Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                    Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                    Row.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, CLng(rs(StringTable.DecodeString(7899)))) & StringTable.DecodeString(29192) & rs(StringTable.DecodeString(11984))
            End Select

            ' As in the first pass, this runs last and zeroes the amounts of rows that have 4 in
            ' that column.
            If rs(StringTable.DecodeString(8083)) = 4 Then
                Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & rs(StringTable.DecodeString(11984))
                Row.Item(StringTable.DecodeString(4404)) = 0
                Row.Item(StringTable.DecodeString(5894)) = 0
                Row.Item(StringTable.DecodeString(5913)) = 0
            End If

            dt.Rows.Add(Row)
        End While
        rs.Close()

        ' Counterpart of the second pass for the second source. Each row counts into numTickets
        ' and may add one -coef row.
        mensaje = StringTable.DecodeString(168392) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(168238) & codCliente
        If tiendaSel <> "" Then
            mensaje += StringTable.DecodeString(42547) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel & StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(1098)
        End If
        mensaje += StringTable.DecodeString(11772)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            numTickets += 1
            Dim coef As Double = 0
            If DbLookups.TryGetAmount(MainDatabase, CLng(rs(StringTable.DecodeString(8320))), coef, False) Then
                Dim RowFP As DataRow = dt.NewRow()
                RowFP.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
                RowFP.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(8320))
                RowFP.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(8320))
                RowFP.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(1767))
                RowFP.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                RowFP.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(7950))
                RowFP.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
                RowFP.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(8083))
                RowFP.Item(StringTable.DecodeString(4404)) = 0
                RowFP.Item(StringTable.DecodeString(5894)) = 0
                RowFP.Item(StringTable.DecodeString(5913)) = -coef
                RowFP.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                RowFP.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                dt.Rows.Add(RowFP)
            End If
        End While
        rs.Close()

        ' Runs only when List_Completo is set. It reads header rows for codCliente with the date
        ' range used twice, and adds the tiendaSel filter only when migracion is also true. The
        ' lines of each header are then read with a query keyed on the header's id column.
        If List_Completo Then
            mensaje = StringTable.DecodeString(169302) & codCliente & StringTable.DecodeString(170348) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(14625) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(14746)
            If migracion And tiendaSel <> "" Then mensaje += StringTable.DecodeString(14844) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
            mensaje += StringTable.DecodeString(15000)
            rs = MainDatabase.ConsultaBD(mensaje)
            While rs.Read
                numTickets += 1
                ' The lines query is rebuilt for every header, so the tipoventa condition is
                ' appended again each time. rsTablas is the inner reader, and rs keeps the current
                ' header.
                mensaje = StringTable.DecodeString(15033) & rs(StringTable.DecodeString(7899))
                If tipoventa = StringTable.DecodeString(15268) Then
                    mensaje += StringTable.DecodeString(170465)
                ElseIf tipoventa = StringTable.DecodeString(15279) Then
                    mensaje += StringTable.DecodeString(170508)
                End If

                rsTablas = MainDatabase.ConsultaBD(mensaje)
                While rsTablas.Read
                    Dim Row As DataRow = dt.NewRow()
                    ' When the header's column from DecodeString(7878) is DBNull, the first target
                    ' column takes the column from DecodeString(1726) instead.
                    If IsDBNull(rs(StringTable.DecodeString(7878))) Then
                        Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(1726))
                    Else
                        Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
                    End If
                    Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(8320))
                    Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(8320))
                    ' A value that is blank after Trim is replaced by a decoded default.
                    ' DBNull.ToString gives an empty string, so DBNull also takes the default.
                    Row.Item(StringTable.DecodeString(5802)) = IIf(rs(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), rs(StringTable.DecodeString(1767)))
                    ' The description joins a line value, a separator and the line text, with no
                    ' label rewrite afterwards.
                    Row.Item(StringTable.DecodeString(5830)) = rsTablas(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & rsTablas(StringTable.DecodeString(11984))
                    Row.Item(StringTable.DecodeString(5868)) = rsTablas(StringTable.DecodeString(15182))
                    ' When the line's column from DecodeString(15211) equals -1, the code column
                    ' is replaced by ConcatenateCodes. It is called with the header key, the
                    ' line's id column and the line's type converted to String.
                    If rsTablas(StringTable.DecodeString(15211)) = -1 Then Row.Item(StringTable.DecodeString(5868)) = DbLookups.ConcatenateCodes(MainDatabase, CLng(rs(StringTable.DecodeString(8320))), CLng(rsTablas(StringTable.DecodeString(15234))), CStr(rsTablas(StringTable.DecodeString(15247))), False)
                    Row.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
                    Row.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(8083))
                    ' Unlike the earlier passes, this split ignores impuestoincluido and always
                    ' treats the line amount as tax-inclusive. Example: amount 121 with taxes 21
                    ' gives base 100, tax 21, total 121.
                    Row.Item(StringTable.DecodeString(4404)) = rsTablas(StringTable.DecodeString(8138)) - (rsTablas(StringTable.DecodeString(8151)) + rsTablas(StringTable.DecodeString(8168)))
                    Row.Item(StringTable.DecodeString(5894)) = rsTablas(StringTable.DecodeString(8151)) + rsTablas(StringTable.DecodeString(8168))
                    Row.Item(StringTable.DecodeString(5913)) = rsTablas(StringTable.DecodeString(8138))
                    ' Totals use the line's type, amount and value, but the header's column for
                    ' the check against 4. The check against 2 reads the line's column.
                    Select Case rsTablas(StringTable.DecodeString(15247))
                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            If rsTablas(StringTable.DecodeString(15234)) <> 2 Then
                                If rs(StringTable.DecodeString(8083)) <> 4 Then ventasCredito += rsTablas(StringTable.DecodeString(8138))
                                ventasAplazado += (1 * rsTablas(StringTable.DecodeString(15158)))
                            End If
                        Case StringTable.DecodeString(15279)
                            If rs(StringTable.DecodeString(8083)) <> 4 Then ventasContado += rsTablas(StringTable.DecodeString(8138))
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                ventasTrans += (DbLookups.GetAmountByFilter(MainDatabase, CLng(rsTablas(StringTable.DecodeString(15234))), IIf(IsDBNull(rsTablas(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rsTablas(StringTable.DecodeString(15282)))) * rsTablas(StringTable.DecodeString(15158)))
                            Else
                                ventasTrans += (DbLookups.GetAmountById(MainDatabase, CLng(rsTablas(StringTable.DecodeString(15234)))) * rsTablas(StringTable.DecodeString(15158)))
                            End If
                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            If rs(StringTable.DecodeString(8083)) <> 4 Then ventasOp += rsTablas(StringTable.DecodeString(8138))
                        Case StringTable.DecodeString(15337)
                            If rs(StringTable.DecodeString(8083)) <> 4 Then ventasDev += rsTablas(StringTable.DecodeString(8138))
                    End Select
                    ' Every line of this pass gets the same pair of grouping values, whatever its
                    ' type.
                    Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                    Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                    dt.Rows.Add(Row)
                End While

                ' After a header's lines, the same TryGetAmount check may add one -coef row for
                ' that header. Its code column comes from DecodeString(15390) rather than
                ' DecodeString(7950).
                Dim coef As Double = 0
                If DbLookups.TryGetAmount(MainDatabase, CLng(rs(StringTable.DecodeString(8320))), coef, False) Then
                    Dim RowFP As DataRow = dt.NewRow()
                    RowFP.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
                    RowFP.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(8320))
                    RowFP.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(8320))
                    RowFP.Item(StringTable.DecodeString(5802)) = IIf(rs(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), rs(StringTable.DecodeString(1767)))
                    RowFP.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                    RowFP.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(15390))
                    RowFP.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
                    RowFP.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(8083))
                    RowFP.Item(StringTable.DecodeString(4404)) = 0
                    RowFP.Item(StringTable.DecodeString(5894)) = 0
                    RowFP.Item(StringTable.DecodeString(5913)) = -coef
                    RowFP.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                    RowFP.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                    dt.Rows.Add(RowFP)
                End If
            End While
        End If

        ' Rows from this query are entered as negatives: base and total are the negated value of
        ' the column from DecodeString(20724) and tax is 0, so 50 becomes -50 in both. The
        ' tiendaSel condition is added only with migracion.
        mensaje = StringTable.DecodeString(20034) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(170549) & codCliente
        If migracion And tiendaSel <> "" Then mensaje += StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
        mensaje += StringTable.DecodeString(15000)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            Dim Row As DataRow = dt.NewRow()
            Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
            Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(7899))
            Row.Item(StringTable.DecodeString(5802)) = IIf(rs(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), rs(StringTable.DecodeString(1767)))
            ' If the string form has length 0 (DBNull included), an empty string is stored;
            ' otherwise the raw value is kept.
            Row.Item(StringTable.DecodeString(5815)) = IIf(rs(StringTable.DecodeString(7929)).ToString.Length = 0, "", rs(StringTable.DecodeString(7929)))
            Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(20644)
            Row.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(7950))
            Row.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(20695)
            ' The column from DecodeString(4456) is fixed at -1 here, whereas the other passes
            ' copy it from the source row.
            Row.Item(StringTable.DecodeString(4456)) = -1
            Row.Item(StringTable.DecodeString(4404)) = -rs(StringTable.DecodeString(20724))
            Row.Item(StringTable.DecodeString(5894)) = 0
            Row.Item(StringTable.DecodeString(5913)) = -rs(StringTable.DecodeString(20724))
            Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(20759)
            Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(20764)
            dt.Rows.Add(Row)
        End While

        ' One row per result, with base and total equal to the column from DecodeString(5958) and
        ' tax 0; that same value is added to nclientes. The tiendaSel condition uses five
        ' placements and is applied only with migracion. No sale total changes in this pass.
        mensaje = StringTable.DecodeString(170672) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(171972) & codCliente
        If migracion And tiendaSel <> "" Then mensaje += StringTable.DecodeString(16855) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(16999) & tiendaSel & StringTable.DecodeString(17066) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel & StringTable.DecodeString(1098)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            Dim Row As DataRow = dt.NewRow()
            Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(1726))
            Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(17198))
            Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(17198))
            Row.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(17215))
            Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(17236) & rs(StringTable.DecodeString(17291))
            Row.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(17314))
            Row.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(17331))
            Row.Item(StringTable.DecodeString(4404)) = rs(StringTable.DecodeString(5958))
            Row.Item(StringTable.DecodeString(5894)) = 0
            Row.Item(StringTable.DecodeString(5913)) = rs(StringTable.DecodeString(5958))
            Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(17352)
            Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(17355)
            Row.Item(StringTable.DecodeString(5868)) = rs(StringTable.DecodeString(5935))
            nclientes += rs(StringTable.DecodeString(5958))
            dt.Rows.Add(Row)
        End While

        ' The last pass reads headers from one more query and writes each header's lines as
        ' negative rows, lowering the matching totals.
        mensaje = StringTable.DecodeString(172037) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(172685) & codCliente
        If migracion And tiendaSel <> "" Then mensaje += StringTable.DecodeString(18254) & tiendaSel & StringTable.DecodeString(18327) & tiendaSel & StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(1098)
        mensaje += StringTable.DecodeString(172754)
        mensaje += StringTable.DecodeString(15000)
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            ' The lines query repeats both the migracion and tiendaSel condition and the tipoventa
            ' condition for every header.
            mensaje = StringTable.DecodeString(18455) & rs(StringTable.DecodeString(7899))
            If migracion And tiendaSel <> "" Then mensaje += StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
            If tipoventa = StringTable.DecodeString(15268) Then
                mensaje += StringTable.DecodeString(170465)
            ElseIf tipoventa = StringTable.DecodeString(15279) Then
                mensaje += StringTable.DecodeString(170508)
            End If
            rsTablas = MainDatabase.ConsultaBD(mensaje)
            While rsTablas.Read
                Dim Row As DataRow = dt.NewRow()
                Row.Item(StringTable.DecodeString(5774)) = rs(StringTable.DecodeString(7878))
                Row.Item(StringTable.DecodeString(4360)) = rs(StringTable.DecodeString(8320))
                ' The second target column joins the header key, a separator and the column from
                ' DecodeString(18604).
                Row.Item(StringTable.DecodeString(5787)) = rs(StringTable.DecodeString(8320)) & StringTable.DecodeString(18597) & rs(StringTable.DecodeString(18604))
                Row.Item(StringTable.DecodeString(5802)) = IIf(rs(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), rs(StringTable.DecodeString(1767)))
                Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & rsTablas(StringTable.DecodeString(11984))
                Row.Item(StringTable.DecodeString(5868)) = rsTablas(StringTable.DecodeString(15182))
                Row.Item(StringTable.DecodeString(5881)) = rs(StringTable.DecodeString(7967))
                Row.Item(StringTable.DecodeString(4456)) = rs(StringTable.DecodeString(8083))
                ' Signs in this pass: base is -(amount + taxes), tax is -taxes and total is
                ' -amount. Example: amount 121 and taxes 21 give base -142, tax -21, total -121.
                Row.Item(StringTable.DecodeString(4404)) = -(rsTablas(StringTable.DecodeString(8138)) + (rsTablas(StringTable.DecodeString(8151)) + rsTablas(StringTable.DecodeString(8168))))
                Row.Item(StringTable.DecodeString(5894)) = -(rsTablas(StringTable.DecodeString(8151)) + rsTablas(StringTable.DecodeString(8168)))
                Row.Item(StringTable.DecodeString(5913)) = -rsTablas(StringTable.DecodeString(8138))
                ' The subtractions mirror the additions of the detail passes but test neither the
                ' column compared with 2 nor the one compared with 4. Every line therefore leaves
                ' its totals; for example, a credit-code line of 30 lowers ventasCredito by 30.
                Select Case rsTablas(StringTable.DecodeString(15247))
                    Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                        ventasCredito -= rsTablas(StringTable.DecodeString(8138))
                        ventasAplazado -= (1 * rsTablas(StringTable.DecodeString(15158)))
                    Case StringTable.DecodeString(15279)
                        ventasContado -= rsTablas(StringTable.DecodeString(8138))
                        If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                            ventasTrans -= (DbLookups.GetAmountByFilter(MainDatabase, CLng(rsTablas(StringTable.DecodeString(15234))), IIf(IsDBNull(rsTablas(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rsTablas(StringTable.DecodeString(15282)))) * rsTablas(StringTable.DecodeString(15158)))
                        Else
                            ventasTrans -= (DbLookups.GetAmountById(MainDatabase, CLng(rsTablas(StringTable.DecodeString(15234)))) * rsTablas(StringTable.DecodeString(15158)))
                        End If
                    Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                        ventasOp -= rsTablas(StringTable.DecodeString(8138))
                    Case StringTable.DecodeString(15337)
                        ventasDev -= rsTablas(StringTable.DecodeString(8138))
                End Select
                ' Because this runs after the Select, a line of this one type ends with a
                ' different description prefix, while the other types keep the prefix set above.
                If rsTablas(StringTable.DecodeString(15247)) = StringTable.DecodeString(18693) Then Row.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18698) & rsTablas(StringTable.DecodeString(11984))
                Row.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                Row.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)
                dt.Rows.Add(Row)
            End While
        End While

        ' This single write covers every pass: the builder's INSERT runs for each Added row in dt.
        ' An exception here propagates, and none of the summary statements below run.
        da.Update(dt)

        ' ventasOp and ventasDev are folded into the credit figure; for example 100 + 30 + 20 is
        ' written as 150.
        ventasCredito = ventasCredito + ventasOp + ventasDev
        ' Each total is converted with CStr, which follows the current culture. One decoded
        ' substring is then swapped for another before the text is concatenated into the
        ' statement.
        bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(CStr(ventasCredito), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(21795) & Replace(CStr(ventasContado), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(21862) & Replace(CStr(ventasTrans), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(CStr(ventasAplazado), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' numTickets and nclientes go through the same substitution even though numTickets is a
        ' Long.
        bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(CStr(numTickets), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(CStr(nclientes), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' The header statement carries the company name, espacio and both dates in
        ' ToShortDateString form. That form follows the current culture, unlike the DateFormat
        ' used in the queries.
        bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Emp_Nombre & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & Desde.ToShortDateString & StringTable.DecodeString(22313) & Hasta.ToShortDateString & StringTable.DecodeString(7637))

        ' The shop line is written only with migracion, although the first four passes filter by
        ' tiendaSel whenever it is non-empty.
        If migracion Then
            bdInformes.GrabacionBD(StringTable.DecodeString(2282) & tiendaSel & StringTable.DecodeString(1098))
        End If
        bdInformes.GrabacionBD(StringTable.DecodeString(22378))

        ' Reset clears dt's rows and schema, so Fill on the new adapter loads only the second
        ' table's columns.
        dt.Reset()
        da = New OleDb.OleDbDataAdapter(StringTable.DecodeString(22429), conexionInformes)
        cb = New OleDb.OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        Dim rowCount = da.Fill(dt)
        ' This query is limited by the date range, and by tiendaSel whenever it is non-empty; it
        ' has no codCliente condition.
        mensaje = StringTable.DecodeString(172817) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)

        If tiendaSel <> "" Then
            mensaje += StringTable.DecodeString(22991) & tiendaSel & StringTable.DecodeString(1098)
        End If
        rs = MainDatabase.ConsultaBD(mensaje)
        While rs.Read
            Dim Row As DataRow = dt.NewRow
            Row.Item(StringTable.DecodeString(1944)) = rs(StringTable.DecodeString(1726))
            Row.Item(StringTable.DecodeString(1754)) = rs(StringTable.DecodeString(23039))
            ' One decoded substring in this column's text is replaced by another before the value
            ' is stored.
            Row.Item(StringTable.DecodeString(5802)) = rs(StringTable.DecodeString(23052)).ToString.Replace(StringTable.DecodeString(173253), StringTable.DecodeString(173256))
            dt.Rows.Add(Row)
        End While
        ' The second Update inserts these rows through the new adapter's generated command.
        da.Update(dt)

        ' Unless idiomaTrad equals a decoded value, 25 statements write captions. Each caption
        ' value comes from DbLookups.GetOrCreateValue against MainDatabase for a decoded key, and
        ' some keys are used twice.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            bdInformes.GrabacionBD(StringTable.DecodeString(31808) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(173259) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(173324) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32579)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32673)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32761)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32871)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32975)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33020) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33077)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33134) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33191)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33242) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33299)) & StringTable.DecodeString(1098))
            ' These two captions also carry Desde and Hasta in ToShortDateString form after a
            ' separator fragment.
            bdInformes.GrabacionBD(StringTable.DecodeString(33340) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173389)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(173448) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(70338)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126634) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82141)) & StringTable.DecodeString(1098))
        End If

    End Sub

End Class
