Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Builds one sales report in the report database in a fixed order. It first records one
    ''' statement through bdInformes.GrabacionBD. It then copies rows from MainDatabase into
    ''' datosAux, which is bound to an adapter on conexionInformes, while keeping running totals in
    ''' locals. Those rows are inserted with one Update call, and the totals follow as separate
    ''' GrabacionBD statements. A second table is then filled and updated. When idiomaTrad differs
    ''' from DecodeString(31787), a block of lookup-based statements follows. There is no Try block,
    ''' so any failing query or Update ends the method, and every write after that point is skipped.
    ''' </summary>
    Public Sub CrearListadoVentasxServicios()
        Dim sql As String = "" 'sentencia SQL
        Dim resultado As OleDb.OleDbDataReader
        ' TotalTickets, like DevServiciosUnidades below, is only read from the database when Desde
        ' equals Hasta, so for a date range it keeps its starting value of 0.
        Dim TotalTickets As Double = 0
        ' ProductosVendidos is a Long, so each count added to it is narrowed to a whole number. It
        ' collects up to three separate counts, and the third is added only when List_Completo is
        ' True.
        Dim ProductosVendidos As Long = 0
        Dim TotalVentas As Double = 0
        ' VentasServiciosUnidades and TotalVentas are raised by the two sale loops, by the
        ' List_Completo loop when it runs, and lowered by the returns loop. Their final values are
        ' net figures across all of those sources.
        Dim VentasServiciosUnidades As Double = 0
        Dim TotalprodVentas As Double = 0
        Dim TotalprodDevoluciones As Double = 0
        Dim DevServiciosUnidades As Double = 0
        Dim IdTarea As Integer
        ' This statement is sent to the report database before any source query runs, so it is
        ' written even if a later step throws.
        IdTarea = bdInformes.GrabacionBD(StringTable.DecodeString(121))
        Dim datosAux As New DataTable
        ' The adapter's select text defines the target table's columns. The command builder
        ' derives an INSERT from that select. Passing True to GetInsertCommand makes the parameter
        ' names follow the column names where possible.
        Dim adaptadorAux As New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim ComInserAux As New OleDb.OleDbCommandBuilder(adaptadorAux)
        adaptadorAux.InsertCommand = ComInserAux.GetInsertCommand(True)

        ' Fill gives datosAux its schema, which every NewRow below depends on. Any rows it loads
        ' are marked unchanged, so the later Update sends only the rows added by the loops.
        adaptadorAux.Fill(datosAux)

        ' The ticket count is taken only for a single-day report. A date range skips this query
        ' and reports 0 tickets.
        If Desde = Hasta Then
            sql = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSel & StringTable.DecodeString(1098)
            resultado = MainDatabase.ConsultaBD(sql)
            If resultado.Read Then
                TotalTickets = resultado(StringTable.DecodeString(5958))
            End If
        End If


        ' Each source query splices Desde and Hasta, formatted with DateFormat, between fixed
        ' fragments. The store filter is added only when tiendaSel is not empty, so an empty
        ' tiendaSel covers every store. A DBNull count is replaced by 0 before it is added. For
        ' example, counts of 10, DBNull and 4 give ProductosVendidos = 14.
        sql = StringTable.DecodeString(119194) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(40483)

        End If
        resultado = MainDatabase.ConsultaBD(sql)
        If resultado.Read Then
            ProductosVendidos += IIf(IsDBNull(resultado(StringTable.DecodeString(8320))), 0, resultado(StringTable.DecodeString(8320)))
        End If
        resultado.Close()

        ' This second count query uses a different filter fragment (11626) than the first. Its
        ' result is added to the same ProductosVendidos total.
        sql = StringTable.DecodeString(119380) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(11626) & tiendaSel & StringTable.DecodeString(40483)
        End If
        resultado = MainDatabase.ConsultaBD(sql)
        If resultado.Read Then
            ProductosVendidos += IIf(IsDBNull(resultado(StringTable.DecodeString(8320))), 0, resultado(StringTable.DecodeString(8320)))
        End If
        resultado.Close()

        ' The third count source is included only in List_Completo mode. Without it,
        ' ProductosVendidos sums just the two queries above.
        If List_Completo = True Then
            sql = StringTable.DecodeString(119574) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                sql &= StringTable.DecodeString(14844) & tiendaSel & StringTable.DecodeString(40483)
            End If

            resultado = MainDatabase.ConsultaBD(sql)
            If resultado.Read Then
                ProductosVendidos += IIf(IsDBNull(resultado(StringTable.DecodeString(8320))), 0, resultado(StringTable.DecodeString(8320)))
            End If
            resultado.Close()
        End If

        ' When a store is selected, tiendaSel is spliced into this query three times. The two
        ' fixed fragments are always appended after the optional filter, so the filter has to stay
        ' in front of them.
        sql = StringTable.DecodeString(119808) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(40483)
        End If
        sql &= StringTable.DecodeString(121108)
        sql &= StringTable.DecodeString(7778)
        resultado = MainDatabase.ConsultaBD(sql)
        Dim filaAux As DataRow
        ' Each reader row becomes one new row in datosAux. Field DecodeString(7899) is copied into
        ' two target columns (4360 and 5787). The other fields are copied one-to-one before the
        ' tax and label rules below change some of them.
        While resultado.Read
            filaAux = datosAux.NewRow
            filaAux(StringTable.DecodeString(5774)) = resultado(StringTable.DecodeString(7878))
            filaAux(StringTable.DecodeString(4360)) = resultado(StringTable.DecodeString(7899))
            filaAux(StringTable.DecodeString(5787)) = resultado(StringTable.DecodeString(7899))
            filaAux(StringTable.DecodeString(5802)) = resultado(StringTable.DecodeString(1767))
            filaAux(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(85374))
            filaAux(StringTable.DecodeString(1835)) = resultado(StringTable.DecodeString(15234))
            filaAux(StringTable.DecodeString(84199)) = resultado(StringTable.DecodeString(15158))
            filaAux(StringTable.DecodeString(5830)) = resultado(StringTable.DecodeString(11984))
            filaAux(StringTable.DecodeString(5868)) = resultado(StringTable.DecodeString(15182))
            filaAux(StringTable.DecodeString(5881)) = resultado(StringTable.DecodeString(7967))
            filaAux(StringTable.DecodeString(4456)) = resultado(StringTable.DecodeString(8083))

            ' With impuestoincluido set, column 4404 gets field 8138 minus the two tax fields
            ' (8151 + 8168), and column 5894 gets their sum. For example, 121 with tax parts 21
            ' and 0 gives 4404 = 100 and 5894 = 21. Column 37425 keeps the value copied from
            ' 85374.
            If impuestoincluido Then
                filaAux(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138)) - (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))
                filaAux(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
            Else
                filaAux(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138))
                filaAux(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
                filaAux(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(8138)) + (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))

            End If

            ' Only rows whose type field (15247) matches one of three codes count toward the
            ' totals. Rows with type 15268 and field 15234 equal to 2 are left out by the empty
            ' Then branch. TotalVentas always adds the raw field 8138, whatever impuestoincluido
            ' says.
            If (resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or _
          resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274)) Then

                If (resultado(StringTable.DecodeString(15234)) = 2 And resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268)) Then
                Else


                    TotalVentas += resultado(StringTable.DecodeString(8138))
                    ' Type 15271 adds one unit per row, whatever the quantity. The other counted
                    ' types add their quantity field 15158. For example, two rows of quantity 3
                    ' give +1 for type 15271 and +3 for type 15274.
                    If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                        VentasServiciosUnidades += 1
                    Else
                        VentasServiciosUnidades += (1 * resultado(StringTable.DecodeString(15158)))
                    End If
                End If
            End If
            ' Types 15268 and 15274 get fixed values in columns 1884 and 1912. The inner test then
            ' puts a fixed prefix in front of the description copied from field 11984.
            If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                filaAux(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                filaAux(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                    filaAux(StringTable.DecodeString(5830)) = StringTable.DecodeString(29038) & resultado(StringTable.DecodeString(11984))
                End If
            ElseIf resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                filaAux(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                filaAux(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                filaAux(StringTable.DecodeString(5830)) = CStr(DbLookups.GetCountById(MainDatabase, CLng(resultado(StringTable.DecodeString(7899))))) & StringTable.DecodeString(29192) & resultado(StringTable.DecodeString(11984))
            End If
            ' This check runs after the type branches. When field 8083 equals 4, it overwrites any
            ' description set by them, so the last assignment decides the text.
            If resultado(StringTable.DecodeString(8083)) = 4 Then
                filaAux(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & resultado(StringTable.DecodeString(11984))
            End If
            ' The row is only staged in datosAux here. Nothing reaches the report database until
            ' adaptadorAux.Update runs after all the loops.
            datosAux.Rows.Add(filaAux)
        End While

        resultado.Close()


        ' The second sale source fills rows with the same mapping, tax rules, totals and labels as
        ' the loop above. It differs only in its query text: the filter fragment (11626) and the
        ' two trailing fragments.
        sql = StringTable.DecodeString(121398) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(11626) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(40483)
        End If
        sql &= StringTable.DecodeString(122626)
        sql &= StringTable.DecodeString(11772)
        resultado = MainDatabase.ConsultaBD(sql)
        While resultado.Read
            filaAux = datosAux.NewRow
            filaAux(StringTable.DecodeString(5774)) = resultado(StringTable.DecodeString(7878))
            filaAux(StringTable.DecodeString(4360)) = resultado(StringTable.DecodeString(7899))
            filaAux(StringTable.DecodeString(5787)) = resultado(StringTable.DecodeString(7899))
            filaAux(StringTable.DecodeString(5802)) = resultado(StringTable.DecodeString(1767))
            filaAux(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(85374))
            filaAux(StringTable.DecodeString(1835)) = resultado(StringTable.DecodeString(15234))
            filaAux(StringTable.DecodeString(84199)) = resultado(StringTable.DecodeString(15158))
            filaAux(StringTable.DecodeString(5830)) = resultado(StringTable.DecodeString(11984))
            filaAux(StringTable.DecodeString(5868)) = resultado(StringTable.DecodeString(15182))
            filaAux(StringTable.DecodeString(5881)) = resultado(StringTable.DecodeString(7967))
            filaAux(StringTable.DecodeString(4456)) = resultado(StringTable.DecodeString(8083))

            If impuestoincluido Then
                filaAux(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138)) - (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))
                filaAux(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
            Else
                filaAux(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138))
                filaAux(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
                filaAux(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(8138)) + (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))

            End If

            If (resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or _
          resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274)) Then

                If (resultado(StringTable.DecodeString(15234)) = 2 And resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268)) Then
                Else

                    TotalVentas += resultado(StringTable.DecodeString(8138))
                    If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                        VentasServiciosUnidades += 1
                    Else
                        VentasServiciosUnidades += (1 * resultado(StringTable.DecodeString(15158)))
                    End If
                End If
            End If
            If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                filaAux(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                filaAux(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                    filaAux(StringTable.DecodeString(5830)) = StringTable.DecodeString(29038) & resultado(StringTable.DecodeString(11984))
                End If
            ElseIf resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                filaAux(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                filaAux(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                filaAux(StringTable.DecodeString(5830)) = CStr(DbLookups.GetCountById(MainDatabase, CLng(resultado(StringTable.DecodeString(7899))))) & StringTable.DecodeString(29192) & resultado(StringTable.DecodeString(11984))
            End If
            If resultado(StringTable.DecodeString(8083)) = 4 Then
                filaAux(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & resultado(StringTable.DecodeString(11984))
            End If
            datosAux.Rows.Add(filaAux)
        End While
        resultado.Close()

        ' The third sale source is read only in List_Completo mode. Its query uses fragment 1036
        ' after the date range, and a different three-part store filter.
        If List_Completo = True Then
            sql = StringTable.DecodeString(122932) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
            If tiendaSel <> "" Then
                sql &= StringTable.DecodeString(14844) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
            End If
            sql &= StringTable.DecodeString(124496)
            sql &= StringTable.DecodeString(15000)
            resultado = MainDatabase.ConsultaBD(sql)
            Dim filaAux2 As DataRow
            While resultado.Read
                filaAux2 = datosAux.NewRow
                filaAux2(StringTable.DecodeString(5774)) = resultado(StringTable.DecodeString(7878))
                filaAux2(StringTable.DecodeString(4360)) = resultado(StringTable.DecodeString(7899))
                filaAux2(StringTable.DecodeString(5787)) = resultado(StringTable.DecodeString(7899))
                filaAux2(StringTable.DecodeString(5802)) = resultado(StringTable.DecodeString(1767))
                filaAux2(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(85374))
                filaAux2(StringTable.DecodeString(1835)) = resultado(StringTable.DecodeString(15234))
                filaAux2(StringTable.DecodeString(84199)) = resultado(StringTable.DecodeString(15158))
                filaAux2(StringTable.DecodeString(5830)) = resultado(StringTable.DecodeString(11984))
                filaAux2(StringTable.DecodeString(5868)) = resultado(StringTable.DecodeString(15182))
                filaAux2(StringTable.DecodeString(5881)) = resultado(StringTable.DecodeString(7967))
                filaAux2(StringTable.DecodeString(4456)) = resultado(StringTable.DecodeString(8083))

                If impuestoincluido Then
                    filaAux2(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138)) - (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))
                    filaAux2(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
                Else
                    filaAux2(StringTable.DecodeString(4404)) = resultado(StringTable.DecodeString(8138))
                    filaAux2(StringTable.DecodeString(5894)) = resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))
                    filaAux2(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(8138)) + (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))

                End If

                If (resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or _
                    resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274)) Then

                    If (resultado(StringTable.DecodeString(15234)) = 2 And resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268)) Then
                    Else

                        TotalVentas += resultado(StringTable.DecodeString(8138))
                        If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                            VentasServiciosUnidades += 1
                        Else
                            VentasServiciosUnidades += (1 * resultado(StringTable.DecodeString(15158)))
                        End If
                    End If

                End If
                If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                    filaAux2(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                    filaAux2(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                    If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                        filaAux2(StringTable.DecodeString(5830)) = StringTable.DecodeString(29038) & resultado(StringTable.DecodeString(11984))
                    End If
                ElseIf resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                    filaAux2(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                    filaAux2(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                    filaAux2(StringTable.DecodeString(5830)) = CStr(DbLookups.GetCountById(MainDatabase, CLng(resultado(StringTable.DecodeString(7899))))) & StringTable.DecodeString(29192) & resultado(StringTable.DecodeString(11984))
                End If
                If resultado(StringTable.DecodeString(8083)) = 4 Then
                    filaAux2(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & resultado(StringTable.DecodeString(11984))
                End If
                ' These two assignments run after the type-based labels, so every row from this
                ' source ends up with the fixed values 15346 and 15349 in columns 1884 and 1912.
                ' The description changes made above are kept.
                filaAux2(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                filaAux2(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)

                datosAux.Rows.Add(filaAux2)
            End While
            resultado.Close()
        End If

        ' TotalprodVentas comes from a single row of this query, with DBNull replaced by 0. It is
        ' stored as read and is not changed by the returns loop.
        sql = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        End If

        resultado = MainDatabase.ConsultaBD(sql)

        If resultado.Read Then
            TotalprodVentas = IIf(IsDBNull(resultado(StringTable.DecodeString(62499))), 0, resultado(StringTable.DecodeString(62499)))
        End If

        ' This loop reads returns into the same datosAux. Quantity, 4404, 5894 and (without
        ' impuestoincluido) 37425 are stored with their sign flipped. For example, a return of 50
        ' with quantity 2 is stored as −50 and −2.
        sql = StringTable.DecodeString(124882) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
        End If

        sql &= StringTable.DecodeString(125988)
        sql &= StringTable.DecodeString(15000)
        resultado = MainDatabase.ConsultaBD(sql)
        Dim filaAux3 As DataRow
        While resultado.Read
            filaAux3 = datosAux.NewRow
            filaAux3(StringTable.DecodeString(5774)) = resultado(StringTable.DecodeString(7878))
            filaAux3(StringTable.DecodeString(4360)) = resultado(StringTable.DecodeString(7899))
            ' Column 5787 joins the id field 7899, a fixed separator and field 18604. The
            ' description gets the fixed prefix 18627, which keeps return rows apart from sale
            ' rows that share the same id.
            filaAux3(StringTable.DecodeString(5787)) = resultado(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & resultado(StringTable.DecodeString(18604))
            filaAux3(StringTable.DecodeString(5802)) = resultado(StringTable.DecodeString(1767))
            filaAux3(StringTable.DecodeString(37425)) = resultado(StringTable.DecodeString(85374))
            filaAux3(StringTable.DecodeString(1835)) = resultado(StringTable.DecodeString(15234))
            filaAux3(StringTable.DecodeString(84199)) = -resultado(StringTable.DecodeString(15158))
            filaAux3(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & resultado(StringTable.DecodeString(11984))
            filaAux3(StringTable.DecodeString(5868)) = resultado(StringTable.DecodeString(15182))
            filaAux3(StringTable.DecodeString(5881)) = resultado(StringTable.DecodeString(7967))
            filaAux3(StringTable.DecodeString(4456)) = resultado(StringTable.DecodeString(8083))

            If impuestoincluido Then
                filaAux3(StringTable.DecodeString(4404)) = -(resultado(StringTable.DecodeString(8138)) - (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))))
                filaAux3(StringTable.DecodeString(5894)) = -(resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))
            Else
                filaAux3(StringTable.DecodeString(4404)) = -resultado(StringTable.DecodeString(8138))
                filaAux3(StringTable.DecodeString(5894)) = -(resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168)))
                filaAux3(StringTable.DecodeString(37425)) = -(resultado(StringTable.DecodeString(8138)) + (resultado(StringTable.DecodeString(8151)) + resultado(StringTable.DecodeString(8168))))
            End If


            ' Returns undo sales under the same rules used for sales: the same type codes and the
            ' same exclusion of type 15268 with 15234 = 2. For example, a returned type 15274 row
            ' of 50 with quantity 2 lowers TotalVentas by 50 and VentasServiciosUnidades by 2. A
            ' type 15271 row lowers the units by 1.
            If (resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or _
            resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274)) Then

                If (resultado(StringTable.DecodeString(15234)) = 2 And resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268)) Then
                Else

                    TotalVentas -= resultado(StringTable.DecodeString(8138))
                    If resultado(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                        VentasServiciosUnidades -= 1
                    Else
                        VentasServiciosUnidades -= (1 * resultado(StringTable.DecodeString(15158)))
                    End If
                End If
            End If
            ' Every return row gets the fixed labels 18735 and 95987, whatever its type.
            filaAux3(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
            filaAux3(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)

            datosAux.Rows.Add(filaAux3)
        End While
        resultado.Close()

        ' TotalprodDevoluciones comes from one aggregate row, with DBNull replaced by 0. Its
        ' filter fragment (72229) is separate from the one used by the returns loop.
        sql = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            sql &= StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        End If
        resultado = MainDatabase.ConsultaBD(sql)


        If resultado.Read Then
            TotalprodDevoluciones = IIf(IsDBNull(resultado(StringTable.DecodeString(62499))), 0, resultado(StringTable.DecodeString(62499)))
        End If
        resultado.Close()

        ' The query for DevServiciosUnidades takes only Desde. That is why it runs only when the
        ' report covers a single day.
        If Desde = Hasta Then
            sql = StringTable.DecodeString(71985) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                sql &= StringTable.DecodeString(69762) & tiendaSel & StringTable.DecodeString(1098)
            End If
            resultado = MainDatabase.ConsultaBD(sql)
            If resultado.Read Then
                DevServiciosUnidades = IIf(IsDBNull(resultado(StringTable.DecodeString(62499))), 0, resultado(StringTable.DecodeString(62499)))
            End If

        End If

        ' One Update call inserts every row staged by all the loops, using the INSERT built from
        ' the first select. It has to run before datosAux.Reset below, which would throw those
        ' rows away.
        adaptadorAux.Update(datosAux)

        Dim insertado As Integer
        ' CStr formats each total with the current culture. Replace then swaps fragment 21792 for
        ' 4528 in that text before it is added to the statement, so every total goes through the
        ' same text step. Each statement is sent separately, and insertado only ever holds the
        ' most recent return value.
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(CStr(TotalVentas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(CStr(VentasServiciosUnidades), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(CStr(TotalTickets), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(CStr(ProductosVendidos), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(CStr(TotalprodDevoluciones), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(CStr(TotalprodVentas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' The header statement combines Emp_Nombre, espacio and both dates. ToShortDateString uses
        ' the current culture, unlike the DateFormat used in the source queries. The store
        ' statement is added only when migracion is True.
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Emp_Nombre & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & Desde.ToShortDateString & StringTable.DecodeString(22313) & Hasta.ToShortDateString & StringTable.DecodeString(7637))
        If migracion = True Then
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(2282) & tiendaSel & StringTable.DecodeString(1098))
        End If
        insertado = bdInformes.GrabacionBD(StringTable.DecodeString(22378))

        ' Reset removes the rows and also the columns, so the next Fill builds a fresh schema from
        ' a different select. Without it, the old columns would stay merged with the new ones. A
        ' new adapter and command builder are created so that the INSERT matches the new table.
        datosAux.Reset()
        adaptadorAux = New OleDb.OleDbDataAdapter(StringTable.DecodeString(22429), conexionInformes)
        ComInserAux = New OleDb.OleDbCommandBuilder(adaptadorAux)
        adaptadorAux.InsertCommand = ComInserAux.GetInsertCommand(True)
        adaptadorAux.Fill(datosAux)

        ' The same rule as above applies here: an empty tiendaSel leaves out the store filter.
        ' Each reader row maps four source fields into a new row of the second table.
        sql = StringTable.DecodeString(22480) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            'se debe tener en cuenta la tienda seleccionada
            sql &= StringTable.DecodeString(22991) & tiendaSel & StringTable.DecodeString(1098)
        End If
        resultado = MainDatabase.ConsultaBD(sql)
        While resultado.Read
            filaAux = datosAux.NewRow
            filaAux(StringTable.DecodeString(1944)) = resultado(StringTable.DecodeString(1726))
            filaAux(StringTable.DecodeString(1957)) = resultado(StringTable.DecodeString(23030))
            filaAux(StringTable.DecodeString(1754)) = resultado(StringTable.DecodeString(23039))
            filaAux(StringTable.DecodeString(5802)) = resultado(StringTable.DecodeString(23052))
            datosAux.Rows.Add(filaAux)
        End While
        resultado.Close()
        ' This second Update inserts only the rows added after the Fill. Its return value, the
        ' number of rows changed, is stored in insertado.
        insertado = adaptadorAux.Update(datosAux)

        ' The statements below run only when idiomaTrad differs from DecodeString(31787). Each one
        ' puts the value DbLookups.GetOrCreateValue returns for a fixed key between two fixed
        ' fragments, so each statement makes one MainDatabase call. Two of them also add Desde or
        ' Hasta in short-date form.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32579)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32673)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32761)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32871)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33077)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33299)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33397)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82141)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(82168) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126498)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(33541) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126525)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126634) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(119085)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126693) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126752)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126799) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126858)) & StringTable.DecodeString(1098))
            insertado = bdInformes.GrabacionBD(StringTable.DecodeString(126875) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126934)) & StringTable.DecodeString(1098))
        End If

    End Sub


End Class
