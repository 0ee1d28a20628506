Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas


    ''' <summary>
    ''' Builds the per-publisher sales listing in the report database. It loads the target table
    ''' through an adapter, then adds one DataRow per detail line from two grouped passes, from a
    ''' third grouped pass when List_Completo is set, and from a stock-exit pass. It inserts those
    ''' rows with a single adp.Update and then writes the totals and label commands through
    ''' bdInformes.GrabacionBD. All passes share the local accumulators, and every total is written
    ''' only after the loops finish. The method reads the shared fields Desde, Hasta, tiendaSel,
    ''' migracion, tipo_Programa, FacturasPeruChile, Doblenumeracion, List_Completo and idiomaTrad.
    ''' </summary>
    Sub CrearListadoVentasXEditoriales()
        Dim consulta As String = ""
        Dim rs, rs2 As OleDbDataReader
        ' The grouped and stock-exit passes adjust the quantity totals (cant_tr, cant_tnr,
        ' dev_cant_tr, dev_cant_tnr) and the amount totals (imp_tr, imp_tnr) line by line. imp_apt
        ' sums the quantity field of the detail lines that are diverted out of the listing.
        ' no_Ticket_no, dev_imp_tr, imp_pnv, dev_imp_tnr and imp_dia are each read from a single
        ' query row. They are Double so that the late-bound reader values can be added to them
        ' directly.
        Dim no_Ticket_no, dev_imp_tr, imp_pnv, dev_imp_tnr, imp_dia, imp_apt,
         cant_tr, imp_tr, cant_tnr, imp_tnr, dev_cant_tr, dev_cant_tnr As Double
        ' Incremented once per outer group row in the grouped passes and not in the stock-exit
        ' pass. A group therefore counts even when its inner query returns no rows or all of its
        ' rows are diverted into imp_apt.
        Dim numEditoriales As Long = 0

        ' Double locals already start at 0 in VB, so these lines only make the starting state
        ' explicit. Any total still at 0 at the end is skipped by the "> 0" detail writes.
        no_Ticket_no = 0
        dev_imp_tr = 0
        imp_pnv = 0
        dev_imp_tnr = 0
        imp_dia = 0
        imp_apt = 0
        cant_tr = 0
        imp_tr = 0
        cant_tnr = 0
        imp_tnr = 0
        dev_cant_tr = 0
        dev_cant_tnr = 0


        ' Issued before the adapter fills filasT, so its effect on the report database is already
        ' in place when the table is loaded.
        bdInformes.GrabacionBD(StringTable.DecodeString(121))

        Dim filasT As New DataTable
        ' The adapter's select text defines filasT's schema. The command builder derives the
        ' INSERT that adp.Update uses from that select.
        Dim adp As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim MyCB As OleDbCommandBuilder = New OleDbCommandBuilder(adp)
        ' Passing True makes the generated INSERT name its parameters after the source columns
        ' rather than positional placeholders.
        adp.InsertCommand = MyCB.GetInsertCommand(True)

        ' Fill gives filasT its columns so that NewRow has the right shape. Loaded rows are
        ' Unchanged, so Update does not insert them again; only rows added below are sent.
        adp.Fill(filasT)

        ' no_Ticket_no is read only when the range is a single day. For longer ranges it stays 0,
        ' so the write at 435 is skipped and it adds nothing to totalSalidas_re.
        If Desde = Hasta Then
            consulta = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSel & StringTable.DecodeString(1098)
            rs = MainDatabase.ConsultaBD(consulta)
            ' Only the first returned row is read. An empty result leaves the value at 0.
            If rs.Read Then no_Ticket_no = rs.Item(StringTable.DecodeString(5958))
        End If
        ' Both range bounds are formatted with DateFormat so the text matches what the query
        ' expects.
        consulta = StringTable.DecodeString(149985) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        ' The store filter is appended only when a store is selected, and it embeds tiendaSel
        ' three times. It must come before the closing clause added on the next line.
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
        consulta = consulta & StringTable.DecodeString(7778)
        rs = MainDatabase.ConsultaBD(consulta)

        Dim entradas_no_generan_beneficio, totalSalidas_re As Double

        ' agrupaciones por editorial
        While rs.Read
            numEditoriales = numEditoriales + 1

            ' The inner query is keyed by the 8320 field of the current outer row, so each group's
            ' detail lines are read while the outer reader stays positioned on that group.
            consulta = StringTable.DecodeString(158254) & rs.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(158524)
            If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(83957) & tiendaSel & StringTable.DecodeString(1098)
            rs2 = MainDatabase.ConsultaBD(consulta)

            ' agrupaciones por libro en la tienda
            While rs2.Read

                ' Detail lines with type 2 and kind 15268 produce no report row. Only their 8138
                ' quantity is added to imp_apt, which later adds into totalSalidas_re. Because And
                ' evaluates both sides, both fields are read for every line.
                If rs2.Item(StringTable.DecodeString(15234)) = 2 And rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                    imp_apt = imp_apt + rs2.Item(StringTable.DecodeString(8138))
                Else

                    ' Each remaining detail line becomes one report row. Header-level columns come
                    ' from the outer reader rs and line-level columns from rs2.
                    Dim newRow9 As DataRow = filasT.NewRow
                    newRow9.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                    newRow9.Item(StringTable.DecodeString(40655)) = espacio
                    ' Column 92887 is filled only in migration mode; otherwise it keeps its
                    ' default value.
                    If migracion Then newRow9.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                    newRow9.Item(StringTable.DecodeString(1944)) = Desde
                    newRow9.Item(StringTable.DecodeString(1957)) = Hasta
                    newRow9.Item(StringTable.DecodeString(5774)) = rs.Item(StringTable.DecodeString(7878))
                    newRow9.Item(StringTable.DecodeString(4360)) = rs.Item(StringTable.DecodeString(7899))
                    newRow9.Item(StringTable.DecodeString(5787)) = rs.Item(StringTable.DecodeString(7899))
                    ' In this pass the document-number column gets a suffix when either flag is
                    ' set. The second pass always appends one of two other suffixes chosen by
                    ' FacturasPeruChile, and the third pass appends none.
                    If FacturasPeruChile Or Doblenumeracion Then newRow9.Item(StringTable.DecodeString(5787)) = newRow9.Item(StringTable.DecodeString(5787)) & StringTable.DecodeString(129113)
                    newRow9.Item(StringTable.DecodeString(5802)) = rs.Item(StringTable.DecodeString(1767))
                    newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(11984))
                    newRow9.Item(StringTable.DecodeString(5868)) = rs2.Item(StringTable.DecodeString(15182))
                    newRow9.Item(StringTable.DecodeString(5881)) = rs.Item(StringTable.DecodeString(7967))

                    ' This is an initial value from a lookup on the line's type and kind. The
                    ' tipo_Programa check in the first Select can overwrite it for kinds
                    ' 15268/15271/15274.
                    newRow9.Item(StringTable.DecodeString(4456)) = DbLookups.FindPrefixedValue(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), rs2.Item(StringTable.DecodeString(15247)))

                    ' Column 4404 is the 8138 quantity minus the sum of fields 8151 and 8168,
                    ' column 5894 is that sum, and column 5913 is the raw 8138 value. Example:
                    ' 8138=10, 8151=3, 8168=2 gives 4404=5, 5894=5 and 5913=10.
                    newRow9.Item(StringTable.DecodeString(4404)) = rs2.Item(StringTable.DecodeString(8138)) - (rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168)))
                    newRow9.Item(StringTable.DecodeString(5894)) = rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168))
                    newRow9.Item(StringTable.DecodeString(5913)) = rs2.Item(StringTable.DecodeString(8138))

                    ' This Select keeps the running totals and does not touch the row. Kinds
                    ' outside its four cases change no total but still produce a row.
                    Select Case rs2.Item(StringTable.DecodeString(15247))

                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            ' Only lines whose type is not 2 feed cant_tr and imp_tr. Type 2 with
                            ' kind 15268 never reaches here because of the diversion above, and
                            ' type 2 with kind 15271 or 15274 adds nothing. Quantity is skipped
                            ' when the outer 8083 field is 4, but the 15158 amount is still added.
                            If rs2.Item(StringTable.DecodeString(15234)) <> 2 Then
                                If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tr = cant_tr + rs2.Item(StringTable.DecodeString(8138))
                                imp_tr = imp_tr + 1 * rs2.Item(StringTable.DecodeString(15158))
                            End If
                            ' When tipo_Programa contains any of the three markers, a fixed value
                            ' replaces the lookup result from 80 for these kinds. The third pass
                            ' checks a fourth marker as well.
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Then newRow9.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)

                        Case StringTable.DecodeString(15279)
                            ' Kind 15279 adds its quantity to cant_tnr unless the outer 8083 field
                            ' is 4. The amount added below is not subject to that check.
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tnr = cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                            ' The unit amount comes from one of two lookups chosen by
                            ' tipo_Programa and is multiplied by the line's 15158 value. Example:
                            ' a lookup result of 12.5 with 15158=3 raises imp_tnr by 37.5.
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                ' When field 15282 is DBNull, a fixed string is passed to the
                                ' filter lookup in its place, so the lookup never receives DBNull.
                                imp_tnr = imp_tnr + DbLookups.GetAmountByFilter(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(rs2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs2.Item(StringTable.DecodeString(15282)))) * rs2.Item(StringTable.DecodeString(15158))
                            Else
                                imp_tnr = imp_tnr + DbLookups.GetAmountById(MainDatabase, rs2.Item(StringTable.DecodeString(15234))) * rs2.Item(StringTable.DecodeString(15158))
                            End If

                        ' Kinds 15322/15325/15330 and kind 15337 only move quantities, into
                        ' dev_cant_tr and dev_cant_tnr. No amount is accumulated for them here.
                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tr = dev_cant_tr + rs2.Item(StringTable.DecodeString(8138))

                        Case StringTable.DecodeString(15337)
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tnr = dev_cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                    End Select

                    ' This second Select sets the two label columns 1884/1912 and may rewrite the
                    ' description column 5830. Kinds in neither case keep the description from 76
                    ' and leave both labels unset.
                    Select Case rs2.Item(StringTable.DecodeString(15247))

                        Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                            newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                            newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                            ' For kinds 15274 and 15330, the description becomes the line's 15158
                            ' value, a separator, a fixed text and the original description.
                            ' Example: 15158=3 puts "3" at the front of the text.
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & rs2.Item(StringTable.DecodeString(11984))

                        ' Kinds 15271 and 15325 get the other label pair. Their description is
                        ' prefixed with the count returned for the outer 7899 value.
                        Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                            newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                            newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                            newRow9.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, rs.Item(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & rs2.Item(StringTable.DecodeString(11984))
                    End Select

                    ' This check comes after both Selects, so for outer rows whose 8083 field is 4
                    ' it wins over any description set there. It also zeroes the three numeric
                    ' columns, matching the quantities that were already left out of the totals.
                    If rs.Item(StringTable.DecodeString(8083)) = 4 Then
                        newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & rs2.Item(StringTable.DecodeString(11984))
                        newRow9.Item(StringTable.DecodeString(4404)) = 0
                        newRow9.Item(StringTable.DecodeString(5894)) = 0
                        newRow9.Item(StringTable.DecodeString(5913)) = 0
                    End If

                    ' The row is added in the Added state and is inserted only when adp.Update
                    ' runs after every pass.
                    filasT.Rows.Add(newRow9)
                End If
            End While
        End While

        ' The second grouped pass repeats the first with different queries and feeds the same
        ' accumulators and numEditoriales. It differs only in how the document-number suffix is
        ' chosen.
        consulta = StringTable.DecodeString(158579) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(11626) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
        consulta = consulta & StringTable.DecodeString(11772)
        rs = MainDatabase.ConsultaBD(consulta)

        ' agrupaciones por editorial
        While rs.Read
            numEditoriales = numEditoriales + 1

            ' The inner query text differs from the first pass, but the closing string 158524 and
            ' the optional store clause follow the same pattern.
            consulta = StringTable.DecodeString(159487) & rs.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(158524)
            If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(151784) & tiendaSel & StringTable.DecodeString(1098)
            rs2 = MainDatabase.ConsultaBD(consulta)

            ' agrupaciones por libro en la tienda
            While rs2.Read

                ' The same diversion into imp_apt as in the first pass.
                If rs2.Item(StringTable.DecodeString(15234)) = 2 And rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                    imp_apt = imp_apt + rs2.Item(StringTable.DecodeString(8138))
                Else

                    Dim newRow9 As DataRow = filasT.NewRow
                    newRow9.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                    newRow9.Item(StringTable.DecodeString(40655)) = espacio
                    If migracion Then newRow9.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                    newRow9.Item(StringTable.DecodeString(1944)) = Desde
                    newRow9.Item(StringTable.DecodeString(1957)) = Hasta
                    newRow9.Item(StringTable.DecodeString(5774)) = rs.Item(StringTable.DecodeString(7878))
                    newRow9.Item(StringTable.DecodeString(4360)) = rs.Item(StringTable.DecodeString(7899))
                    newRow9.Item(StringTable.DecodeString(5787)) = rs.Item(StringTable.DecodeString(7899))
                    ' Unlike the first pass, a suffix is appended to every row here, one of two
                    ' depending on FacturasPeruChile. Doblenumeracion is not consulted.
                    If FacturasPeruChile Then
                        newRow9.Item(StringTable.DecodeString(5787)) = newRow9.Item(StringTable.DecodeString(5787)) & StringTable.DecodeString(131514)
                    Else
                        newRow9.Item(StringTable.DecodeString(5787)) = newRow9.Item(StringTable.DecodeString(5787)) & StringTable.DecodeString(131519)
                    End If

                    newRow9.Item(StringTable.DecodeString(5802)) = rs.Item(StringTable.DecodeString(1767))
                    newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(11984))
                    newRow9.Item(StringTable.DecodeString(5868)) = rs2.Item(StringTable.DecodeString(15182))
                    newRow9.Item(StringTable.DecodeString(5881)) = rs.Item(StringTable.DecodeString(7967))

                    newRow9.Item(StringTable.DecodeString(4456)) = DbLookups.FindPrefixedValue(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), rs2.Item(StringTable.DecodeString(15247)))

                    newRow9.Item(StringTable.DecodeString(4404)) = rs2.Item(StringTable.DecodeString(8138)) - (rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168)))
                    newRow9.Item(StringTable.DecodeString(5894)) = rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168))
                    newRow9.Item(StringTable.DecodeString(5913)) = rs2.Item(StringTable.DecodeString(8138))

                    Select Case rs2.Item(StringTable.DecodeString(15247))

                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            ' The same type-2 and outer-4 rules as the first pass, with the same
                            ' three markers at the next line.
                            If rs2.Item(StringTable.DecodeString(15234)) <> 2 Then
                                If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tr = cant_tr + rs2.Item(StringTable.DecodeString(8138))
                                imp_tr = imp_tr + 1 * rs2.Item(StringTable.DecodeString(15158))
                            End If
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Then newRow9.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)

                        Case StringTable.DecodeString(15279)
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tnr = cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                imp_tnr = imp_tnr + DbLookups.GetAmountByFilter(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(rs2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs2.Item(StringTable.DecodeString(15282)))) * rs2.Item(StringTable.DecodeString(15158))
                            Else
                                ' Each matching line adds the lookup result times 15158 to
                                ' imp_tnr, so several lines for one item add up separately.
                                imp_tnr = imp_tnr + DbLookups.GetAmountById(MainDatabase, rs2.Item(StringTable.DecodeString(15234))) * rs2.Item(StringTable.DecodeString(15158))
                            End If

                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tr = dev_cant_tr + rs2.Item(StringTable.DecodeString(8138))

                        Case StringTable.DecodeString(15337)
                            If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tnr = dev_cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                    End Select

                    Select Case rs2.Item(StringTable.DecodeString(15247))

                        Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                            newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                            newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & rs2.Item(StringTable.DecodeString(11984))
                            If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & rs2.Item(StringTable.DecodeString(11984))

                        Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                            newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                            newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                            newRow9.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, rs.Item(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & rs2.Item(StringTable.DecodeString(11984))
                    End Select

                    ' The outer-4 override again runs last, so it decides the final description
                    ' and zeroed columns for those groups.
                    If rs.Item(StringTable.DecodeString(8083)) = 4 Then
                        newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & rs2.Item(StringTable.DecodeString(11984))
                        newRow9.Item(StringTable.DecodeString(4404)) = 0
                        newRow9.Item(StringTable.DecodeString(5894)) = 0
                        newRow9.Item(StringTable.DecodeString(5913)) = 0
                    End If

                    filasT.Rows.Add(newRow9)
                End If
            End While
        End While

        ' The third grouped pass runs only when List_Completo is set; otherwise its rows, counts
        ' and totals are absent from the listing. It feeds the same accumulators as the other
        ' passes.
        If List_Completo Then
            consulta = StringTable.DecodeString(151859) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(94206) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
            consulta = consulta & StringTable.DecodeString(94303)
            rs = MainDatabase.ConsultaBD(consulta)

            ' agrupaciones por editorial
            While rs.Read
                numEditoriales = numEditoriales + 1

                consulta = StringTable.DecodeString(159769) & rs.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(158524)
                If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(94580) & tiendaSel & StringTable.DecodeString(1098)
                rs2 = MainDatabase.ConsultaBD(consulta)

                ' agrupaciones por libro en la tienda
                While rs2.Read

                    If rs2.Item(StringTable.DecodeString(15234)) = 2 And rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                        imp_apt = imp_apt + rs2.Item(StringTable.DecodeString(8138))
                    Else

                        Dim newRow9 As DataRow = filasT.NewRow
                        newRow9.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                        newRow9.Item(StringTable.DecodeString(40655)) = espacio
                        If migracion Then newRow9.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                        newRow9.Item(StringTable.DecodeString(1944)) = Desde
                        newRow9.Item(StringTable.DecodeString(1957)) = Hasta
                        newRow9.Item(StringTable.DecodeString(5774)) = rs.Item(StringTable.DecodeString(7878))
                        newRow9.Item(StringTable.DecodeString(4360)) = rs.Item(StringTable.DecodeString(7899))
                        ' In this pass the document-number column gets no suffix.
                        newRow9.Item(StringTable.DecodeString(5787)) = rs.Item(StringTable.DecodeString(7899))
                        newRow9.Item(StringTable.DecodeString(5802)) = rs.Item(StringTable.DecodeString(1767))
                        newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(11984))
                        newRow9.Item(StringTable.DecodeString(5868)) = rs2.Item(StringTable.DecodeString(15182))
                        newRow9.Item(StringTable.DecodeString(5881)) = rs.Item(StringTable.DecodeString(7967))

                        newRow9.Item(StringTable.DecodeString(4456)) = DbLookups.FindPrefixedValue(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), rs2.Item(StringTable.DecodeString(15247)))

                        newRow9.Item(StringTable.DecodeString(4404)) = rs2.Item(StringTable.DecodeString(8138)) - (rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168)))
                        newRow9.Item(StringTable.DecodeString(5894)) = rs2.Item(StringTable.DecodeString(8151)) + rs2.Item(StringTable.DecodeString(8168))
                        newRow9.Item(StringTable.DecodeString(5913)) = rs2.Item(StringTable.DecodeString(8138))

                        Select Case rs2.Item(StringTable.DecodeString(15247))

                            Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                                If rs2.Item(StringTable.DecodeString(15234)) <> 2 Then
                                    If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tr = cant_tr + rs2.Item(StringTable.DecodeString(8138))
                                    imp_tr = imp_tr + 1 * rs2.Item(StringTable.DecodeString(15158))
                                End If
                                ' This check includes the fourth marker 128541, which the first
                                ' two passes do not test for these kinds.
                                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then newRow9.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)

                            Case StringTable.DecodeString(15279)
                                If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tnr = cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                    imp_tnr = imp_tnr + DbLookups.GetAmountByFilter(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(rs2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs2.Item(StringTable.DecodeString(15282)))) * rs2.Item(StringTable.DecodeString(15158))
                                Else
                                    imp_tnr = imp_tnr + DbLookups.GetAmountById(MainDatabase, rs2.Item(StringTable.DecodeString(15234))) * rs2.Item(StringTable.DecodeString(15158))
                                End If

                            Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                                If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tr = dev_cant_tr + rs2.Item(StringTable.DecodeString(8138))

                            Case StringTable.DecodeString(15337)
                                If rs.Item(StringTable.DecodeString(8083)) <> 4 Then dev_cant_tnr = dev_cant_tnr + rs2.Item(StringTable.DecodeString(8138))
                        End Select

                        Select Case rs2.Item(StringTable.DecodeString(15247))

                            ' In this pass the second Select only rewrites descriptions. The
                            ' labels are set unconditionally after the outer-4 override, so every
                            ' row here gets the pair 15346/15349 whatever its kind.
                            Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)
                                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & rs2.Item(StringTable.DecodeString(11984))
                                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then newRow9.Item(StringTable.DecodeString(5830)) = rs2.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & rs2.Item(StringTable.DecodeString(11984))
                                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & rs2.Item(StringTable.DecodeString(11984))
                                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & rs2.Item(StringTable.DecodeString(11984))

                            Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                                ' The count prefix is still applied to kinds 15271/15325 here,
                                ' even though their labels come from the common assignment below.
                                newRow9.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, rs.Item(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & rs2.Item(StringTable.DecodeString(11984))
                        End Select

                        If rs.Item(StringTable.DecodeString(8083)) = 4 Then
                            newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & rs2.Item(StringTable.DecodeString(11984))
                            newRow9.Item(StringTable.DecodeString(4404)) = 0
                            newRow9.Item(StringTable.DecodeString(5894)) = 0
                            newRow9.Item(StringTable.DecodeString(5913)) = 0
                        End If
                        ' This runs after every other assignment to the row, so nothing in this
                        ' pass can change these two labels.
                        newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                        newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                        filasT.Rows.Add(newRow9)
                    End If
                End While
            End While

        End If

        'PROCEDIMIENTO PARA PASAR LAS CANTIDADES Y LOS IMPORTES DE LAS SALIDAS DE ALMACEN AL LISTADO

        consulta = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(61709)
        ' The store filter for this query embeds tiendaSel twice and has no closing clause after
        ' it.
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        rs = MainDatabase.ConsultaBD(consulta)
        ' A DBNull aggregate becomes 0, so an empty period still yields a number that the "> 0"
        ' checks can skip.
        If rs.Read Then dev_imp_tr = IIf(IsDBNull(rs.Item(StringTable.DecodeString(61776))), 0, rs.Item(StringTable.DecodeString(61776)))

        consulta = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        rs = MainDatabase.ConsultaBD(consulta)
        ' imp_pnv is read the same way. Only the first row is used, and DBNull is treated as 0.
        If rs.Read Then imp_pnv = IIf(IsDBNull(rs.Item(StringTable.DecodeString(62499))), 0, rs.Item(StringTable.DecodeString(62499)))

        consulta = StringTable.DecodeString(94878) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
        ' Two fixed clauses are appended after the optional store filter. Their order after the
        ' filter matters to the resulting query text.
        consulta = consulta & StringTable.DecodeString(153115)
        consulta = consulta & StringTable.DecodeString(15000)
        rs = MainDatabase.ConsultaBD(consulta)

        While rs.Read
            ' The stock-exit inner query is keyed by the outer 8320 field like the grouped passes,
            ' but it has no closing string 158524.
            consulta = StringTable.DecodeString(95792) & rs.Item(StringTable.DecodeString(8320))
            If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(95917) & tiendaSel & StringTable.DecodeString(1098)
            rs2 = MainDatabase.ConsultaBD(consulta)

            While rs2.Read
                ' The stock-exit pass adds one row per exit line. The document-number column
                ' combines 7899, a separator and 18604, column 5802 comes from 17215 instead of
                ' 1767, and the description gets a fixed prefix.
                Dim newRow9 As DataRow = filasT.NewRow
                newRow9.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                newRow9.Item(StringTable.DecodeString(40655)) = espacio
                If migracion Then newRow9.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                newRow9.Item(StringTable.DecodeString(1944)) = Desde
                newRow9.Item(StringTable.DecodeString(1957)) = Hasta
                newRow9.Item(StringTable.DecodeString(5774)) = rs.Item(StringTable.DecodeString(7878))
                newRow9.Item(StringTable.DecodeString(4360)) = rs.Item(StringTable.DecodeString(7899))
                newRow9.Item(StringTable.DecodeString(5787)) = rs.Item(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & rs.Item(StringTable.DecodeString(18604))
                newRow9.Item(StringTable.DecodeString(5802)) = rs.Item(StringTable.DecodeString(17215))
                newRow9.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & rs2.Item(StringTable.DecodeString(11984))
                newRow9.Item(StringTable.DecodeString(5868)) = rs2.Item(StringTable.DecodeString(15182))
                newRow9.Item(StringTable.DecodeString(5881)) = rs.Item(StringTable.DecodeString(7967))
                newRow9.Item(StringTable.DecodeString(4456)) = DbLookups.FindPrefixedValue(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), rs2.Item(StringTable.DecodeString(15247)))
                ' Signs differ from the grouped passes. 5913 is the negated quantity, 5894 is the
                ' positive sum 8151 + 8168 with a DBNull 8168 taken as 0, and 4404 is the negated
                ' total. Example: 8138=4, 8151=1, 8168 null gives 4404=-5, 5894=1 and 5913=-4.
                newRow9.Item(StringTable.DecodeString(4404)) = -(rs2.Item(StringTable.DecodeString(8138)) + (rs2.Item(StringTable.DecodeString(8151)) + IIf(IsDBNull(rs2.Item(StringTable.DecodeString(8168))), 0, rs2.Item(StringTable.DecodeString(8168)))))
                newRow9.Item(StringTable.DecodeString(5894)) = rs2.Item(StringTable.DecodeString(8151)) + IIf(IsDBNull(rs2.Item(StringTable.DecodeString(8168))), 0, rs2.Item(StringTable.DecodeString(8168)))
                newRow9.Item(StringTable.DecodeString(5913)) = -rs2.Item(StringTable.DecodeString(8138))

                ' Group 15268/15271/15274 lines subtract their quantity and amount from cant_tr
                ' and imp_tr. There is no type-2 or outer-4 check here.
                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                    cant_tr = cant_tr - rs2.Item(StringTable.DecodeString(8138))
                    imp_tr = imp_tr - 1 * rs2.Item(StringTable.DecodeString(15158))
                End If
                ' Kind 15279 lines subtract their quantity unless the outer 8083 field is 4. They
                ' subtract their amount through the same lookup choice used when it was added.
                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15279) Then
                    If rs.Item(StringTable.DecodeString(8083)) <> 4 Then cant_tnr = cant_tnr - rs2.Item(StringTable.DecodeString(8138))
                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                        imp_tnr = imp_tnr - DbLookups.GetAmountByFilter(MainDatabase, rs2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(rs2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), rs2.Item(StringTable.DecodeString(15282)))) * rs2.Item(StringTable.DecodeString(15158))
                    Else
                        imp_tnr = imp_tnr - DbLookups.GetAmountById(MainDatabase, rs2.Item(StringTable.DecodeString(15234))) * rs2.Item(StringTable.DecodeString(15158))
                    End If
                End If
                ' Kinds 15322/15325/15330 subtract from dev_cant_tr. The next line subtracts from
                ' dev_cant_tnr when the kind equals 95982.
                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15322) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15325) Or rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then dev_cant_tr = dev_cant_tr - rs2.Item(StringTable.DecodeString(8138))
                If rs2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(95982) Then dev_cant_tnr = dev_cant_tnr - rs2.Item(StringTable.DecodeString(8138))
                ' All stock-exit rows share one fixed label pair.
                newRow9.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                newRow9.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)
                filasT.Rows.Add(newRow9)
            End While
        End While

        consulta = StringTable.DecodeString(62510) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(62642) & tiendaSel & StringTable.DecodeString(1098)
        rs = MainDatabase.ConsultaBD(consulta)
        ' dev_imp_tnr is read the same way as the other single-value totals, with DBNull treated
        ' as 0.
        If rs.Read Then dev_imp_tnr = IIf(IsDBNull(rs.Item(StringTable.DecodeString(62499))), 0, rs.Item(StringTable.DecodeString(62499)))

        ' imp_dia is read only for single-day ranges. Otherwise it stays 0 and contributes nothing
        ' to totalSalidas_re.
        If Desde = Hasta Then
            consulta = StringTable.DecodeString(62699) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then consulta = consulta & StringTable.DecodeString(62826) & tiendaSel & StringTable.DecodeString(1098)
            rs = MainDatabase.ConsultaBD(consulta)
            If rs.Read Then imp_dia = IIf(IsDBNull(rs.Item(StringTable.DecodeString(62499))), 0, rs.Item(StringTable.DecodeString(62499)))
        End If

        ' One Update call inserts every row added by all passes through the generated INSERT. If
        ' it throws, none of the totals below are written.
        adp.Update(filasT)

        ' Both return-quantity totals are folded into cant_tr before it is written, and
        ' dev_cant_tnr is not written on its own. Example: 50 + 2 + 1 gives 53.
        cant_tr = cant_tr + dev_cant_tr + dev_cant_tnr

        ' Replace turns the Double into text with VB's culture-dependent conversion and swaps one
        ' fixed string for another in that text before it is concatenated into the command.
        bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(cant_tr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(21795) & Replace(cant_tnr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(21862) & Replace(imp_tnr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(imp_tr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(no_Ticket_no, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' numEditoriales is a Long and goes through the same text replacement as the Double
        ' totals.
        bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(numEditoriales, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(dev_imp_tnr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(dev_imp_tr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        entradas_no_generan_beneficio = 0
        ' The extra sum is taken over the same range and store selection, with -1 as a fixed
        ' argument. It is subtracted from the total and shown on its own line at 430.
        entradas_no_generan_beneficio = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, -1, tiendaSel)
        ' This command is written unconditionally before the total is computed.
        bdInformes.GrabacionBD(StringTable.DecodeString(96030))

        ' The total combines the single-value reads and imp_apt but not the per-line accumulators.
        ' Example: dev_imp_tr=10, dev_imp_tnr=5, no_Ticket_no=20, imp_apt=3, imp_dia=7, imp_pnv=4
        ' and an extra sum of 2 gives -10-5+20+3-7+4-2 = 3.
        totalSalidas_re = -dev_imp_tr - dev_imp_tnr + no_Ticket_no + imp_apt - imp_dia + imp_pnv
        totalSalidas_re = totalSalidas_re - entradas_no_generan_beneficio


        ' Each detail line is written only when its value is positive. A zero or negative value is
        ' left off the listing but still counts in the total written at 437.
        If entradas_no_generan_beneficio > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(entradas_no_generan_beneficio, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        If imp_apt > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(imp_apt, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        If dev_imp_tr > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(dev_imp_tr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        If dev_imp_tnr > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(dev_imp_tnr, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        If imp_pnv > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(imp_pnv, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        If no_Ticket_no > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(no_Ticket_no, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        If imp_dia > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(imp_dia, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))
        ' The total is written whatever its sign, including 0.
        bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(totalSalidas_re, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' The label commands are written only when idiomaTrad differs from the fixed value. Each
        ' label text is fetched from GetOrCreateValue by key, and each command is closed with the
        ' same trailing string.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82095)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(160111)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(160164)) & StringTable.DecodeString(1098))
            ' The date labels use ToShortDateString, which follows the current culture, whereas
            ' the queries above use Format with DateFormat.
            bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
        End If

    End Sub


End Class
