Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Builds the sales-by-rate listing in two stages. First it stages one row per sale line into a
    ''' reports table and pushes them with a single adapter Update. Then it reads cash, card,
    ''' expense, income and voucher totals and writes them as summary lines of InformeVentasTotal.
    ''' Desde, Hasta, tiendaSel, migracion, impuestoincluido and List_Completo come from the class
    ''' and decide which queries run and how amounts are split.
    ''' </summary>
    Sub CrearListadoVentasXImpuestos()
        Dim sql As String = ""

        ' Empties the staging table first so rows from a previous run are not inserted again
        ' alongside this run's rows.
        Dim id_informe As Integer = bdInformes.GrabacionBD("Delete from pruebaxxx")
        Dim reader As OleDb.OleDbDataReader
        Dim dtOrigen As New DataTable
        ' The adapter's Fill gives dtOrigen the staging table's schema, so the NewRow calls below
        ' get matching columns.
        Dim ParamAdapta = New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim AdaptaBdInfIns As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ParamAdapta)
        ' The command builder makes the INSERT the later Update uses; passing True names the
        ' parameters after the columns.
        ParamAdapta.InsertCommand = AdaptaBdInfIns.GetInsertCommand(True)
        Dim numReg As Integer = ParamAdapta.Fill(dtOrigen)
        Dim dr As DataRow

        ' The date range is formatted with DateFormat and embedded in the query text, so Desde and
        ' Hasta must format to what the database expects.
        sql = StringTable.DecodeString(160207) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(160909)
        ' A store filter is appended only when tiendaSel is not empty; an empty tiendaSel lists
        ' every store.
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(40404) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        While reader.Read
            ' Lines with Devuelto = "N" and Reparado = 2 are skipped. VB's And evaluates both
            ' items, so both columns must exist in every query's result.
            If reader.Item("Devuelto") = "N" And reader.Item("Reparado") = 2 Then
            Else
                dr = dtOrigen.NewRow
                ' Tienda_Codigo is filled only when migracion is set, with "VE " before tiendaSel;
                ' otherwise the column keeps its default.
                If migracion Then
                    dr("Tienda_Codigo") = "VE " & tiendaSel

                End If
                dr("NomEmpresa") = Emp_Nombre
                dr("ciudad") = espacio
                dr("FechaDesde") = Desde
                dr("FechaHasta") = Hasta
                dr("Empresa") = reader.Item("Emp_Codigo")
                ' The text column holds the line's percentage rate between two fixed text
                ' fragments, so lines sharing a rate carry the same value.
                dr("Talla_Color") = StringTable.DecodeString(161123) & reader.Item(StringTable.DecodeString(75189)) & StringTable.DecodeString(161172)
                Dim preciocondto As Double = reader.Item("Pvp")

                ' With the rate inside the price, the price is split backwards. Example: Pvp 121
                ' at rate 21 gives Beneficio 121 / 1.21 = 100, Iva 121 - 100 = 21 and
                ' Base_Imponible 121.
                If impuestoincluido = True Then
                    dr("Base_Imponible") = preciocondto
                    dr("Beneficio") = (preciocondto / (1 + (reader.Item(StringTable.DecodeString(75189)) / 100)))
                    dr("Iva") = dr("Base_Imponible") - dr("Beneficio")
                Else
                    dr("Beneficio") = preciocondto
                    dr("Iva") = reader.Item(StringTable.DecodeString(8151))
                    dr("Base_Imponible") = dr("Beneficio") + dr("Iva")
                End If
                ' Added rows stay in the Added state until the Update call, which is what turns
                ' them into INSERTs.
                dtOrigen.Rows.Add(dr)
            End If
        End While

        ' The second query repeats the first block's row building and rate split unchanged, only
        ' with its own query text and store filter.
        sql = StringTable.DecodeString(161175) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(161917)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(162143) & tiendaSel & StringTable.DecodeString(162224) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        While reader.Read
            If reader.Item("Devuelto") = "N" And reader.Item("Reparado") = 2 Then
            Else
                dr = dtOrigen.NewRow
                If migracion Then
                    dr("Tienda_Codigo") = "VE " & tiendaSel
                End If
                dr("NomEmpresa") = Emp_Nombre
                dr("ciudad") = espacio
                dr("FechaDesde") = Desde
                dr("FechaHasta") = Hasta
                dr("Empresa") = reader.Item("Emp_Codigo")
                dr("Talla_Color") = StringTable.DecodeString(161123) & reader.Item(StringTable.DecodeString(75189)) & StringTable.DecodeString(161172)
                Dim preciocondto As Double = reader.Item("Pvp")

                If impuestoincluido = True Then
                    dr("Base_Imponible") = preciocondto
                    dr("Beneficio") = (preciocondto / (1 + (reader.Item(StringTable.DecodeString(75189)) / 100)))
                    dr("Iva") = dr("Base_Imponible") - dr("Beneficio")
                Else
                    dr("Beneficio") = preciocondto
                    dr("Iva") = reader.Item(StringTable.DecodeString(8151))
                    dr("Base_Imponible") = dr("Beneficio") + dr("Iva")
                End If
                dtOrigen.Rows.Add(dr)
            End If
        End While

        ' In the third query both the price and the amount column are negated, so these lines
        ' reduce the listing's sums. Example: Pvp 50 is staged as -50 and at rate 21 splits into
        ' about -41.32 and -8.68.
        sql = StringTable.DecodeString(162307) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(162961)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(18254) & tiendaSel & StringTable.DecodeString(43867) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        While reader.Read
            If reader.Item("Devuelto") = "N" And reader.Item("Reparado") = 2 Then
            Else
                dr = dtOrigen.NewRow
                If migracion Then
                    dr("Tienda_Codigo") = "VE " & tiendaSel
                End If
                dr("NomEmpresa") = Emp_Nombre
                dr("ciudad") = espacio
                dr("FechaDesde") = Desde
                dr("FechaHasta") = Hasta
                dr("Empresa") = reader.Item("Emp_Codigo")
                dr("Talla_Color") = StringTable.DecodeString(161123) & reader.Item(StringTable.DecodeString(75189)) & StringTable.DecodeString(161172)
                Dim preciocondto As Double = -reader.Item("Pvp")

                If impuestoincluido = True Then
                    dr("Base_Imponible") = preciocondto
                    dr("Beneficio") = (preciocondto / (1 + (reader.Item(StringTable.DecodeString(75189)) / 100)))
                    dr("Iva") = dr("Base_Imponible") - dr("Beneficio")
                Else
                    dr("Beneficio") = preciocondto
                    dr("Iva") = -reader.Item(StringTable.DecodeString(8151))
                    dr("Base_Imponible") = dr("Beneficio") + dr("Iva")
                End If
                dtOrigen.Rows.Add(dr)
            End If
        End While

        Dim devoluciontotal As Double = 0
        ' The sum for the same range and store is kept aside and subtracted in the summary total
        ' below.
        devoluciontotal = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, -1, tiendaSel)


        ' With List_Completo a fourth set of lines is added. It always uses the price-included
        ' split, whatever impuestoincluido says.
        If List_Completo = True Then
            sql = StringTable.DecodeString(163161) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(164193)
            If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(14844) & tiendaSel & StringTable.DecodeString(85178) & tiendaSel & StringTable.DecodeString(1098)
            reader = MainDatabase.ConsultaBD(sql)
            While reader.Read
                If reader.Item("Devuelto") = "N" And reader.Item("Reparado") = 2 Then
                Else
                    dr = dtOrigen.NewRow
                    If migracion Then
                        dr("Tienda_Codigo") = "VE " & tiendaSel
                    End If
                    dr("NomEmpresa") = Emp_Nombre
                    dr("ciudad") = espacio
                    dr("FechaDesde") = Desde
                    dr("FechaHasta") = Hasta
                    dr("Empresa") = reader.Item("Emp_Codigo")
                    dr("Talla_Color") = StringTable.DecodeString(161123) & reader.Item(StringTable.DecodeString(75189)) & StringTable.DecodeString(161172)
                    Dim preciocondto As Double = reader.Item("Pvp")

                    dr("Base_Imponible") = preciocondto
                    dr("Beneficio") = (preciocondto / (1 + (reader.Item(StringTable.DecodeString(75189)) / 100)))
                    dr("Iva") = dr("Base_Imponible") - dr("Beneficio")
                    dtOrigen.Rows.Add(dr)
                End If
            End While
        End If


        ' One Update sends every staged row to the reports database. Rows are only in memory until
        ' this point, so an error earlier in the method inserts nothing.
        Dim actualiza As Integer = ParamAdapta.Update(dtOrigen)
        Dim totalEfectivo As Double = 0
        Dim totalDatafono As Double = 0
        Dim gastos As Double = 0
        Dim ingresos As Double = 0
        Dim abonos As Double = 0
        Dim cargos As Double = 0

        ' Cargos are read only for a single-day report. Unlike the other queries, tiendaSel goes
        ' into this query even when it is empty.
        If Desde = Hasta Then
            sql = "Select * from total_efectivo_dia where fechahorageneracion=CDATE('" & Format(Desde, DateFormat) & "') and tienda_codigo='" & tiendaSel & StringTable.DecodeString(1098)
            reader = MainDatabase.ConsultaBD(sql)
            If reader.Read Then
                cargos = reader.Item("total_cargos_u_Otros")
            End If
        End If

        sql = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(61709)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        ' Only the first row of each aggregate query is read. A missing row leaves the variable at
        ' 0, and a DBNull value is turned into 0 by the IIf.
        If reader.Read Then
            totalEfectivo = IIf(IsDBNull(reader.Item(StringTable.DecodeString(61776))), 0, reader.Item(StringTable.DecodeString(61776)))
        End If

        sql = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        If reader.Read Then
            totalDatafono = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
        End If

        sql = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        If reader.Read Then
            gastos = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
        End If

        ' Ingresos are also read only when Desde equals Hasta, and that query uses just Desde, so
        ' multi-day reports keep ingresos at 0.
        If Desde = Hasta Then
            sql = StringTable.DecodeString(71985) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(69762) & tiendaSel & StringTable.DecodeString(1098)
            reader = MainDatabase.ConsultaBD(sql)
            If reader.Read Then
                ingresos = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
            End If
        End If

        Dim totalotros As Double = 0
        sql = StringTable.DecodeString(164479) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sql = sql + StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sql)
        If reader.Read Then
            totalotros = IIf(IsDBNull(reader.Item(StringTable.DecodeString(164689))), 0, reader.Item(StringTable.DecodeString(164689)))
        End If

        ' The summary table is cleared so only this run's lines appear in it.
        Dim id_informe2 As Integer = bdInformes.GrabacionBD("Delete from InformeVentasTotal")
        ' Signs decide how each amount counts in the final line. Example: efectivo 300, gastos 20,
        ' cargos 10, abonos 0, ingresos 0, devoluciones 15 and otros 5 give -300 - 20 + 10 + 0 - 0
        ' - 15 + 5 = -320.
        Dim totales = -totalEfectivo - gastos + cargos + abonos - ingresos - devoluciontotal + totalotros
        ' Each amount gets its own summary line only when it is above zero, so zero or negative
        ' amounts add no line. Converting the Double to text follows the current culture, and the
        ' Replace turns a comma decimal separator into a dot for the SQL text, for example 12,5
        ' becomes 12.5.
        If totalotros > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(totalotros, ",", ".") & " (Vales Canjeados)')")
        End If
        If devoluciontotal > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(devoluciontotal, ",", ".") & " (DEVOLUCIONES DIA)')")
        End If
        If abonos > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(abonos, ",", ".") & " (ABONOS)')")
        End If
        If totalEfectivo > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(totalEfectivo, ",", ".") & " (Efectivo)')")
        End If
        If gastos > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(gastos, ",", ".") & StringTable.DecodeString(63419))
        End If
        If totalDatafono > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(totalDatafono, ",", ".") & " (Datafono)')")
        End If
        If cargos > 0 Then
            Dim id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(cargos, ",", ".") & " (CARGOS)')")
        End If
        If ingresos > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(ingresos, ",", ".") & StringTable.DecodeString(63710))
        End If
        ' The total line is always written, even when it is zero or negative.
        bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(totales, ",", "."))
        ' Outside the "España" setting, the label columns of the summary table are overwritten
        ' with values that GetOrCreateValue returns for each key from the main database.
        If idiomaTrad <> "España" Then
            Dim id As Integer = bdInformes.GrabacionBD("Update InformeVentasTotal set Devoluciones=" + DbLookups.GetOrCreateValue(MainDatabase, "Devoluciones") + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD("Update InformeVentasTotal set Efectivo=" + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(164775)) + StringTable.DecodeString(1098))
            Dim id_datafono As Integer = bdInformes.GrabacionBD("Update InformeVentasTotal set Datafono=" + DbLookups.GetOrCreateValue(MainDatabase, "Datafono") + StringTable.DecodeString(1098))
            Dim id_cajon As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32294) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) + StringTable.DecodeString(1098))
            Dim id_dev As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32370) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) + StringTable.DecodeString(1098))
            Dim id_abo As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32702) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(164790)) + StringTable.DecodeString(1098))
            ' The date-range labels add Desde and Hasta as short dates in the current culture's
            ' format after the looked-up text.
            bdInformes.GrabacionBD(StringTable.DecodeString(32812) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) + StringTable.DecodeString(4295) + Desde.ToShortDateString() + StringTable.DecodeString(1098))
            Dim id_hasta As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32916) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) + StringTable.DecodeString(4295) + Hasta.ToShortDateString() + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32440) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(164857)) + StringTable.DecodeString(1098))
        End If
        '---------FIN RESUMEN
    End Sub


End Class
