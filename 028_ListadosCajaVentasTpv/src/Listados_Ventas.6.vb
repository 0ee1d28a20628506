Imports System.Data.OleDb
Imports Utilidades.Funciones
Imports CajaData

Partial Public Class Listados_Ventas

    ''' <summary>
    ''' Builds one sales listing into the report database in three phases. First it loads the report
    ''' table through an OleDb adapter. Then it walks several header/detail query passes over
    ''' MainDatabase, adding one table row per detail line and accumulating running totals. Finally
    ''' it inserts the new rows with Adaptador.Update and writes each total through its own
    ''' bdInformes.GrabacionBD statement. Every input is a class member (Desde, Hasta, tiendaSel,
    ''' List_Completo, migracion, tipo_Programa, idiomaTrad and others), so those must be set before
    ''' the call.
    ''' </summary>
    Public Sub CrearListadoVentasXTemporadas()
        Dim SQL As String = ""
        ' Each pass reassigns both readers. ventas_reader holds the current header record while
        ' ventas_detalle_reader walks that header's detail lines, so header fields are read from
        ' the outer reader inside the inner loop.
        Dim ventas_reader, ventas_detalle_reader As OleDbDataReader
        'Totales de ventas
        Dim TotalNeto As Double = 0
        ' TotalClientes is a Long that grows by one per header record read in the first three
        ' passes, not per detail line. A header returned by two passes is counted twice.
        Dim TotalClientes As Long = 0
        ' TotalTy, TotalRe, TotalRt and TotalRps come from single-row sum queries near the end,
        ' while TotalRappel collects the detail amounts that get no table row. All five, with
        ' TotalNeto, feed the TotalRp formula.
        Dim TotalTy As Double = 0
        Dim TotalRe As Double = 0
        Dim TotalRt As Double = 0
        Dim TotalRps As Double = 0
        Dim TotalRappel As Double = 0
        'Totales de ventas por artículo
        Dim Devuelto As Double = 0
        ' TotalArticulos sums only the quantities of lines in the devoluciones/anulaciones/cambios
        ' code group. It rises in the first three passes and falls in the TKRE pass.
        Dim TotalArticulos As Double = 0
        Dim TotalVales As Double = 0
        Dim TotalTicket As Double = 0
        Dim TotalEfectivo As Double = 0
        Dim TotalTarjeta As Double = 0
        ' Runs a decoded statement against the report database before the adapter loads anything,
        ' so its effect on the report store comes before both the Fill and the later inserts. The
        ' returned integer is kept in num_id.
        Dim num_id As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(121))

        Dim TablaVentasPer As New DataTable()
        ' The adapter's decoded select runs on conexionInformes, the report connection, whereas
        ' all source data below is read from MainDatabase.
        Dim Adaptador As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim CB As New OleDbCommandBuilder(Adaptador)
        ' GetInsertCommand(True) builds the INSERT with parameters named after the table's
        ' columns. The rows this method adds are exactly what Update sends through it at the end.
        Adaptador.InsertCommand = CB.GetInsertCommand(True)
        ' Fill gives the DataTable its columns and loads any existing rows as Unchanged. Only rows
        ' added later are in the Added state and become inserts, so the loaded rows are not
        ' written again.
        Adaptador.Fill(TablaVentasPer)


        ' The net total is read only when the range is a single day. Otherwise, or when the query
        ' returns no row, TotalNeto stays 0, which removes it from TotalRp and skips its breakdown
        ' line. Here tiendaSel is appended even when empty, unlike the later queries.
        If Desde = Hasta Then
            SQL = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSel & StringTable.DecodeString(1098)
            ventas_reader = MainDatabase.ConsultaBD(SQL)
            If ventas_reader.Read Then
                TotalNeto = ventas_reader(StringTable.DecodeString(5958))
            End If
        End If

        'RECORREMOS CAMBIOS
        SQL = StringTable.DecodeString(149985) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        ' The store filter is added only for a non-empty tiendaSel and repeats it three times in
        ' the text. With an empty tiendaSel, records of every store are read.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
        SQL += StringTable.DecodeString(7778)
        ventas_reader = MainDatabase.ConsultaBD(SQL)
        ' First pass. Each header row increments TotalClientes before its details are read, so a
        ' header with no detail lines still counts.
        While ventas_reader.Read
            TotalClientes += 1
            ' The detail query is keyed by the header's value concatenated into the text. The
            ' store condition is appended only when a store is selected.
            SQL = StringTable.DecodeString(135520) & ventas_reader(StringTable.DecodeString(8320))
            If tiendaSel <> "" Then SQL += StringTable.DecodeString(83957) & tiendaSel & StringTable.DecodeString(1098)
            ventas_detalle_reader = MainDatabase.ConsultaBD(SQL)

            While ventas_detalle_reader.Read

                ' A detail line whose key field is 2 and whose line code matches the first return
                ' code only adds its amount to TotalRappel. It gets no table row and touches no
                ' other total. VB's And evaluates both comparisons, so both columns are read
                ' either way.
                If ventas_detalle_reader(StringTable.DecodeString(15234)) = 2 And ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                    TotalRappel += ventas_detalle_reader(StringTable.DecodeString(8138))
                Else

                    ' Every other detail line becomes exactly one new row. Columns not assigned
                    ' below keep the table's default values.
                    Dim fila As DataRow = TablaVentasPer.NewRow()
                    fila.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                    fila.Item(StringTable.DecodeString(40655)) = espacio
                    ' The migration column is filled only when migracion is True, with a decoded
                    ' prefix followed by tiendaSel.
                    If migracion = True Then fila.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                    fila.Item(StringTable.DecodeString(1944)) = Desde
                    fila.Item(StringTable.DecodeString(1957)) = Hasta
                    ' Header values fill the identifying columns. The same header field is written
                    ' to two different columns.
                    fila.Item(StringTable.DecodeString(5774)) = ventas_reader(StringTable.DecodeString(7878))
                    fila.Item(StringTable.DecodeString(4360)) = ventas_reader(StringTable.DecodeString(7899))
                    fila.Item(StringTable.DecodeString(5787)) = ventas_reader(StringTable.DecodeString(7899))
                    fila.Item(StringTable.DecodeString(5802)) = ventas_reader(StringTable.DecodeString(1767))
                    fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(11984))
                    fila.Item(StringTable.DecodeString(5868)) = ventas_detalle_reader(StringTable.DecodeString(15182))
                    fila.Item(StringTable.DecodeString(5881)) = ventas_reader(StringTable.DecodeString(7967))
                    ' Column 4456 starts as a FindNamedValue lookup keyed by the detail's key
                    ' field and line code. The first Select below may overwrite it for some
                    ' program types.
                    fila.Item(StringTable.DecodeString(4456)) = DbLookups.FindNamedValue(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), ventas_detalle_reader(StringTable.DecodeString(15247)))
                    ' Columns 4404, 5894 and 5913 derive from three detail amounts: the remainder
                    ' after the two parts, the sum of the two parts, and the whole amount.
                    ' Example: an amount of 50 with parts 30 and 15 gives 5, 45 and 50. The code-4
                    ' branch further down later zeroes all three.
                    fila.Item(StringTable.DecodeString(4404)) = ventas_detalle_reader(StringTable.DecodeString(8138)) - (ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168)))
                    'TOTAL VENTAS DE ARTICULOS
                    fila.Item(StringTable.DecodeString(5894)) = ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168))
                    fila.Item(StringTable.DecodeString(5913)) = ventas_detalle_reader(StringTable.DecodeString(8138))

                    ' The first Select classifies each line by its code to update the running
                    ' totals. Money amounts are skipped when the header code is 4, but quantities
                    ' and ticket values are not. Codes matching no Case change no total.
                    Select Case ventas_detalle_reader(StringTable.DecodeString(15247))

                        'Devoluciones, anulaciones y cambios
                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            'Dado que los cambios tienen importes en negativo
                            If ventas_detalle_reader(StringTable.DecodeString(15234)) <> 2 Then
                                ' Inside the key-not-2 guard, the amount is added to Devuelto only
                                ' for headers whose code is not 4, while the quantity is added for
                                ' every such header. As the existing comment says, these lines
                                ' carry negative values.
                                If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                    Devuelto += ventas_detalle_reader(StringTable.DecodeString(8138))
                                End If
                                'Se van restando 1 unidad por cada artículo
                                'como las devoluciones son en negativo se pone el signo positivo
                                TotalArticulos += 1 * ventas_detalle_reader(StringTable.DecodeString(15158))

                                'Ventas que son tickets de regalo
                            End If
                            ' When tipo_Programa contains any of four decoded substrings, column
                            ' 4456 is replaced by a fixed decoded text, overriding the earlier
                            ' lookup. This happens even for lines whose key field is 2. Or
                            ' evaluates all four Contains calls, so tipo_Programa must not be
                            ' Nothing.
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                fila.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)
                            End If

                        ' For the vale code, TotalVales takes the line amount unless the header
                        ' code is 4. TotalTicket takes a looked-up unit value times the quantity
                        ' regardless of the header code. Example: a looked-up value of 10 and a
                        ' quantity of 3 add 30.
                        Case StringTable.DecodeString(15279)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalVales += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                ' For the four program types, the lookup uses GetAmountByFilter
                                ' with the detail's filter column, or a decoded fallback when that
                                ' column is DBNull. IIf evaluates both branches before choosing.
                                TotalTicket += DbLookups.GetAmountByFilter(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), ventas_detalle_reader(StringTable.DecodeString(15282)))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                            Else
                                ' Other program types look the unit value up by the key field
                                ' alone through GetAmountById.
                                TotalTicket += DbLookups.GetAmountById(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                            End If

                        ' Three cash codes feed TotalEfectivo and the card code below feeds
                        ' TotalTarjeta, both skipped for code-4 headers. These two totals are
                        ' later folded into Devuelto before it is written.
                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalEfectivo += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If

                        Case StringTable.DecodeString(15337)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalTarjeta += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If

                    End Select

                    ' The second Select sets the two category columns and may rewrite the
                    ' description according to the line code. Codes in neither Case leave the
                    ' category columns unset and the original description in place.
                    Select Case ventas_detalle_reader(StringTable.DecodeString(15247))

                        ' Eight codes share one category pair. Of these, only the codes tested
                        ' below change the description; the rest keep it as read from the detail.
                        Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)

                            fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                            fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                            ' Two codes get the quantity, a decoded separator, a decoded label and
                            ' the original description joined together. The next check builds the
                            ' same shape with a different label for another code.
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                                fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                                fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            ' The card code and the last code of the group only gain a decoded
                            ' prefix before the description.
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                                fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then
                                fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If


                        ' Two further codes get a different category pair. Their description
                        ' starts with a count from GetCountById keyed by a header field, followed
                        ' by a decoded separator and the original description.
                        Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                            fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                            fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                            fila.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, ventas_reader(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & ventas_detalle_reader(StringTable.DecodeString(11984))

                    End Select
                    ' This check runs after both Selects, so it wins. Rows of code-4 headers get a
                    ' prefixed description and have all three derived amount columns set to 0, yet
                    ' they are still added to the table.
                    If ventas_reader(StringTable.DecodeString(8083)) = 4 Then
                        fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & ventas_detalle_reader(StringTable.DecodeString(11984))
                        fila.Item(StringTable.DecodeString(4404)) = 0
                        fila.Item(StringTable.DecodeString(5894)) = 0
                        fila.Item(StringTable.DecodeString(5913)) = 0

                    End If

                    ' The row is only held in memory in the Added state; nothing reaches the
                    ' report database until Update runs after all passes.
                    TablaVentasPer.Rows.Add(fila)
                End If
            End While

        End While

        'recorremos ventas
        SQL = StringTable.DecodeString(150876) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        ' The second pass repeats the first pass's row and total logic over a different decoded
        ' header query, filter clause and detail query. The same three-fold tiendaSel filter
        ' applies.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(11626) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
        SQL += StringTable.DecodeString(11772)
        ventas_reader = MainDatabase.ConsultaBD(SQL)
        ' TotalClientes keeps counting on from the first pass rather than restarting.
        While ventas_reader.Read
            TotalClientes += 1
            SQL = StringTable.DecodeString(136708) & ventas_reader(StringTable.DecodeString(8320))
            If tiendaSel <> "" Then SQL += StringTable.DecodeString(151784) & tiendaSel & StringTable.DecodeString(1098)
            ventas_detalle_reader = MainDatabase.ConsultaBD(SQL)

            While ventas_detalle_reader.Read

                ' The same rappel exclusion as in the first pass applies: these amounts reach
                ' TotalRappel and no row is created.
                If ventas_detalle_reader(StringTable.DecodeString(15234)) = 2 And ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                    TotalRappel += ventas_detalle_reader(StringTable.DecodeString(8138))
                Else

                    Dim fila As DataRow = TablaVentasPer.NewRow()
                    fila.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                    fila.Item(StringTable.DecodeString(40655)) = espacio
                    If migracion = True Then fila.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                    fila.Item(StringTable.DecodeString(1944)) = Desde
                    fila.Item(StringTable.DecodeString(1957)) = Hasta
                    fila.Item(StringTable.DecodeString(5774)) = ventas_reader(StringTable.DecodeString(7878))
                    fila.Item(StringTable.DecodeString(4360)) = ventas_reader(StringTable.DecodeString(7899))
                    fila.Item(StringTable.DecodeString(5787)) = ventas_reader(StringTable.DecodeString(7899))
                    fila.Item(StringTable.DecodeString(5802)) = ventas_reader(StringTable.DecodeString(1767))
                    fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(11984))
                    fila.Item(StringTable.DecodeString(5868)) = ventas_detalle_reader(StringTable.DecodeString(15182))
                    fila.Item(StringTable.DecodeString(5881)) = ventas_reader(StringTable.DecodeString(7967))
                    fila.Item(StringTable.DecodeString(4456)) = DbLookups.FindNamedValue(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), ventas_detalle_reader(StringTable.DecodeString(15247)))
                    ' The three derived amounts are the same as in the first pass: remainder after
                    ' the two parts, sum of the parts, and the whole amount.
                    fila.Item(StringTable.DecodeString(4404)) = ventas_detalle_reader(StringTable.DecodeString(8138)) - (ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168)))
                    'TOTAL VENTAS DE ARTICULOS
                    fila.Item(StringTable.DecodeString(5894)) = ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168))
                    fila.Item(StringTable.DecodeString(5913)) = ventas_detalle_reader(StringTable.DecodeString(8138))

                    ' Totals are classified exactly as in the first pass, so the two passes count
                    ' each line code the same way only as long as their Case lists stay identical.
                    Select Case ventas_detalle_reader(StringTable.DecodeString(15247))

                        'Devoluciones, anulaciones y cambios
                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            'Dado que los cambios tienen importes en negativo
                            If ventas_detalle_reader(StringTable.DecodeString(15234)) <> 2 Then
                                If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                    Devuelto += ventas_detalle_reader(StringTable.DecodeString(8138))
                                End If
                                'Se van restando 1 unidad por cada artículo
                                'como las devoluciones son en negativo se pone el signo positivo
                                TotalArticulos += 1 * ventas_detalle_reader(StringTable.DecodeString(15158))

                                'Ventas que son tickets de regalo
                            End If
                            ' Same program-type override of column 4456 as in the first pass,
                            ' using the same four substrings.
                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                fila.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)
                            End If
                        Case StringTable.DecodeString(15279)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalVales += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If

                            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                TotalTicket += DbLookups.GetAmountByFilter(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), ventas_detalle_reader(StringTable.DecodeString(15282)))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                            Else
                                TotalTicket += DbLookups.GetAmountById(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                            End If

                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalEfectivo += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If

                        Case StringTable.DecodeString(15337)
                            If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                TotalTarjeta += ventas_detalle_reader(StringTable.DecodeString(8138))
                            End If

                    End Select

                    ' Category values and description formatting mirror the first pass code for
                    ' code.
                    Select Case ventas_detalle_reader(StringTable.DecodeString(15247))

                        Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)

                            fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                            fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                                fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                                fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                                fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If
                            If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then
                                fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            End If

                        Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                            fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                            fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                            fila.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, ventas_reader(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & ventas_detalle_reader(StringTable.DecodeString(11984))

                    End Select
                    ' The code-4 override again comes last, so it replaces whatever the Selects
                    ' wrote.
                    If ventas_reader(StringTable.DecodeString(8083)) = 4 Then
                        fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & ventas_detalle_reader(StringTable.DecodeString(11984))
                        fila.Item(StringTable.DecodeString(4404)) = 0
                        fila.Item(StringTable.DecodeString(5894)) = 0
                        fila.Item(StringTable.DecodeString(5913)) = 0
                    End If

                    ' Rows from this pass join the first pass's rows in the same table and are
                    ' inserted together by Update.
                    TablaVentasPer.Rows.Add(fila)
                End If
            End While
        End While


        ' The third pass runs only when List_Completo is True. Otherwise its headers add nothing
        ' to TotalClientes, to the totals or to the table.
        If List_Completo = True Then

            'recorremos ventas Eliminadas
            SQL = StringTable.DecodeString(151859) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
            ' The filter and closing clauses are this pass's own decoded texts, with tiendaSel
            ' repeated three times as before.
            If tiendaSel <> "" Then SQL += StringTable.DecodeString(94206) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(1098)
            SQL += StringTable.DecodeString(94303)
            ventas_reader = MainDatabase.ConsultaBD(SQL)
            While ventas_reader.Read
                ' Headers of this pass also count toward TotalClientes.
                TotalClientes += 1
                SQL = StringTable.DecodeString(94394) & ventas_reader(StringTable.DecodeString(8320))
                If tiendaSel <> "" Then
                    SQL += StringTable.DecodeString(94580) & tiendaSel & StringTable.DecodeString(1098)
                End If

                ventas_detalle_reader = MainDatabase.ConsultaBD(SQL)

                While ventas_detalle_reader.Read
                    ' The rappel exclusion is the same as in the other passes.
                    If ventas_detalle_reader(StringTable.DecodeString(15234)) = 2 And ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Then
                        TotalRappel += ventas_detalle_reader(StringTable.DecodeString(8138))
                    Else
                        Dim fila As DataRow = TablaVentasPer.NewRow()
                        fila.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                        fila.Item(StringTable.DecodeString(40655)) = espacio
                        If migracion = True Then fila.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                        fila.Item(StringTable.DecodeString(1944)) = Desde
                        fila.Item(StringTable.DecodeString(1957)) = Hasta
                        fila.Item(StringTable.DecodeString(5774)) = ventas_reader(StringTable.DecodeString(7878))
                        fila.Item(StringTable.DecodeString(4360)) = ventas_reader(StringTable.DecodeString(7899))
                        fila.Item(StringTable.DecodeString(5787)) = ventas_reader(StringTable.DecodeString(7899))
                        fila.Item(StringTable.DecodeString(5802)) = ventas_reader(StringTable.DecodeString(1767))
                        fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(11984))
                        fila.Item(StringTable.DecodeString(5868)) = ventas_detalle_reader(StringTable.DecodeString(15182))
                        fila.Item(StringTable.DecodeString(5881)) = ventas_reader(StringTable.DecodeString(7967))
                        fila.Item(StringTable.DecodeString(4456)) = DbLookups.FindNamedValue(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), ventas_detalle_reader(StringTable.DecodeString(15247)))
                        fila.Item(StringTable.DecodeString(4404)) = ventas_detalle_reader(StringTable.DecodeString(8138)) - (ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168)))
                        fila.Item(StringTable.DecodeString(5894)) = ventas_detalle_reader(StringTable.DecodeString(8151)) + ventas_detalle_reader(StringTable.DecodeString(8168))
                        fila.Item(StringTable.DecodeString(5913)) = ventas_detalle_reader(StringTable.DecodeString(8138))


                        ' Totals follow the same code groups and code-4 exclusions as in the first
                        ' two passes.
                        Select Case ventas_detalle_reader(StringTable.DecodeString(15247))
                            Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                                'Dado que los cambios tienen importes en negativo
                                If ventas_detalle_reader(StringTable.DecodeString(15234)) <> 2 Then
                                    If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                        Devuelto += ventas_detalle_reader(StringTable.DecodeString(8138))
                                    End If
                                    'Se van restando 1 unidad por cada artículo
                                    'como las devoluciones son en negativo se pone el signo positivo
                                    TotalArticulos += 1 * ventas_detalle_reader(StringTable.DecodeString(15158))

                                    'Ventas que son tickets de regalo
                                End If
                                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                    fila.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(150861)
                                End If
                            Case StringTable.DecodeString(15279)
                                If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                    TotalVales += ventas_detalle_reader(StringTable.DecodeString(8138))
                                End If
                                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                                    TotalTicket += DbLookups.GetAmountByFilter(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), ventas_detalle_reader(StringTable.DecodeString(15282)))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                                Else
                                    TotalTicket += DbLookups.GetAmountById(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                                End If

                            Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                                If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                    TotalEfectivo += ventas_detalle_reader(StringTable.DecodeString(8138))
                                End If

                            Case StringTable.DecodeString(15337)
                                If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                                    TotalTarjeta += ventas_detalle_reader(StringTable.DecodeString(8138))
                                End If

                        End Select

                        ' Unlike the other passes, this Select only rewrites the description. The
                        ' category columns are set once for every row after the code-4 check.
                        Select Case ventas_detalle_reader(StringTable.DecodeString(15247))
                            Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023)

                                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                                    fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & ventas_detalle_reader(StringTable.DecodeString(11984))
                                End If
                                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                                    fila.Item(StringTable.DecodeString(5830)) = ventas_detalle_reader(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & ventas_detalle_reader(StringTable.DecodeString(11984))
                                End If
                                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                                    fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & ventas_detalle_reader(StringTable.DecodeString(11984))
                                End If
                                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then
                                    fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & ventas_detalle_reader(StringTable.DecodeString(11984))
                                End If


                            Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                                ' For the two count-prefixed codes, the description again starts
                                ' with the GetCountById value keyed by the header field.
                                fila.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(MainDatabase, ventas_reader(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & ventas_detalle_reader(StringTable.DecodeString(11984))

                        End Select

                        ' Code-4 rows are prefixed and zeroed here too, before the fixed category
                        ' values are assigned.
                        If ventas_reader(StringTable.DecodeString(8083)) = 4 Then
                            fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & ventas_detalle_reader(StringTable.DecodeString(11984))
                            fila.Item(StringTable.DecodeString(4404)) = 0
                            fila.Item(StringTable.DecodeString(5894)) = 0
                            fila.Item(StringTable.DecodeString(5913)) = 0
                        End If
                        ' Every row of this pass gets the same pair of decoded category values,
                        ' whatever its line code.
                        fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                        fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                        TablaVentasPer.Rows.Add(fila)
                    End If
                End While

            End While
        End If

        'PROPINAS
        SQL = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(61709)
        ' Single-row sum query for the tips (propinas). When a store is selected, tiendaSel
        ' appears twice in the filter.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        ventas_reader = MainDatabase.ConsultaBD(SQL)
        ' Only the first row is read. A missing row leaves TotalTy at 0, and a DBNull sum becomes
        ' 0.
        If ventas_reader.Read Then TotalTy = IIf(IsDBNull(ventas_reader(StringTable.DecodeString(61776))), 0, ventas_reader(StringTable.DecodeString(61776)))

        'REEMBOLSO
        SQL = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        ' Same single-row pattern for TotalRe, with a one-value store filter.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        ventas_reader = MainDatabase.ConsultaBD(SQL)
        If ventas_reader.Read Then TotalRe = IIf(IsDBNull(ventas_reader(StringTable.DecodeString(62499))), 0, ventas_reader(StringTable.DecodeString(62499)))

        'TKRE
        SQL = StringTable.DecodeString(94878) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        ' The TKRE header query adds its store filter first, then two more decoded clauses in a
        ' fixed order.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
        SQL += StringTable.DecodeString(153115)
        SQL += StringTable.DecodeString(15000)

        ventas_reader = MainDatabase.ConsultaBD(SQL)
        ' TKRE headers do not increment TotalClientes, and every detail line becomes a row, with
        ' no rappel exclusion.
        While ventas_reader.Read
            SQL = StringTable.DecodeString(95792) & ventas_reader(StringTable.DecodeString(8320))
            If tiendaSel <> "" Then SQL &= StringTable.DecodeString(95917) & tiendaSel & StringTable.DecodeString(1098)
            ventas_detalle_reader = MainDatabase.ConsultaBD(SQL)
            While ventas_detalle_reader.Read
                Dim fila As DataRow = TablaVentasPer.NewRow()
                fila.Item(StringTable.DecodeString(40640)) = Emp_Nombre
                fila.Item(StringTable.DecodeString(40655)) = espacio
                If migracion = True Then fila.Item(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                fila.Item(StringTable.DecodeString(1944)) = Desde
                fila.Item(StringTable.DecodeString(1957)) = Hasta
                fila.Item(StringTable.DecodeString(5774)) = ventas_reader(StringTable.DecodeString(7878))
                fila.Item(StringTable.DecodeString(4360)) = ventas_reader(StringTable.DecodeString(7899))
                ' Here column 5787 joins two header fields with a decoded separator, and column
                ' 5802 comes from a different header field than in the other passes.
                fila.Item(StringTable.DecodeString(5787)) = ventas_reader(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & ventas_reader(StringTable.DecodeString(18604))
                fila.Item(StringTable.DecodeString(5802)) = ventas_reader(StringTable.DecodeString(17215))
                ' In this pass the description always gets a decoded prefix.
                fila.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & ventas_detalle_reader(StringTable.DecodeString(11984))
                fila.Item(StringTable.DecodeString(5868)) = ventas_detalle_reader(StringTable.DecodeString(15182))
                fila.Item(StringTable.DecodeString(5881)) = ventas_reader(StringTable.DecodeString(7967))
                fila.Item(StringTable.DecodeString(4456)) = DbLookups.FindNamedValue(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), ventas_detalle_reader(StringTable.DecodeString(15247)))
                ' Amounts are sign-inverted, and a DBNull second part counts as 0. Example: an
                ' amount of 50 with parts 30 and DBNull gives 4404 = -(50 + 30 + 0) = -80, 5894 =
                ' 30 and 5913 = -50.
                fila.Item(StringTable.DecodeString(4404)) = -(ventas_detalle_reader(StringTable.DecodeString(8138)) + (ventas_detalle_reader(StringTable.DecodeString(8151)) + IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(8168))), 0, ventas_detalle_reader(StringTable.DecodeString(8168)))))
                fila.Item(StringTable.DecodeString(5894)) = ventas_detalle_reader(StringTable.DecodeString(8151)) + IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(8168))), 0, ventas_detalle_reader(StringTable.DecodeString(8168)))
                fila.Item(StringTable.DecodeString(5913)) = -ventas_detalle_reader(StringTable.DecodeString(8138))
                ' The three return codes reduce Devuelto and TotalArticulos with no key-field or
                ' header-code check. This runs in the opposite direction to the earlier passes.
                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15268) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                    Devuelto -= ventas_detalle_reader(StringTable.DecodeString(8138))
                    TotalArticulos -= 1 * ventas_detalle_reader(StringTable.DecodeString(15158))
                End If
                ' The vale code subtracts from TotalVales only for headers whose code is not 4,
                ' but always subtracts the looked-up ticket value times the quantity.
                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15279) Then
                    If ventas_reader(StringTable.DecodeString(8083)) <> 4 Then
                        TotalVales -= ventas_detalle_reader(StringTable.DecodeString(8138))
                    End If
                    ' This program-type test checks three of the four substrings used in the
                    ' earlier passes, so the fourth type takes the GetAmountById branch here.
                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Then
                        TotalTicket -= DbLookups.GetAmountByFilter(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234)), IIf(IsDBNull(ventas_detalle_reader(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), ventas_detalle_reader(StringTable.DecodeString(15282)))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                    Else
                        TotalTicket -= DbLookups.GetAmountById(MainDatabase, ventas_detalle_reader(StringTable.DecodeString(15234))) * ventas_detalle_reader(StringTable.DecodeString(15158))
                    End If

                End If
                ' Cash codes subtract from TotalEfectivo without any header-code check.
                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15322) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15325) Or ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then
                    TotalEfectivo -= ventas_detalle_reader(StringTable.DecodeString(8138))
                End If
                ' The card test here compares against a different decoded entry than the card Case
                ' of the earlier passes.
                If ventas_detalle_reader(StringTable.DecodeString(15247)) = StringTable.DecodeString(95982) Then
                    TotalTarjeta -= ventas_detalle_reader(StringTable.DecodeString(8138))
                End If
                ' Every TKRE row gets the same decoded category pair.
                fila.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                fila.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)
                TablaVentasPer.Rows.Add(fila)
            End While
        End While

        'RT
        SQL = StringTable.DecodeString(62510) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        ' RT sum query with an optional one-value store filter.
        If tiendaSel <> "" Then SQL += StringTable.DecodeString(62642) & tiendaSel & StringTable.DecodeString(1098)
        ventas_reader = MainDatabase.ConsultaBD(SQL)
        ' TotalRt reads the same result column name as TotalRe. A missing row or a DBNull sum
        ' leaves it at 0.
        If ventas_reader.Read Then
            TotalRt = IIf(IsDBNull(ventas_reader(StringTable.DecodeString(62499))), 0, ventas_reader(StringTable.DecodeString(62499)))
        End If

        ' As with TotalNeto, TotalRps is read only for a single-day range and otherwise enters
        ' TotalRp as 0.
        If Desde = Hasta Then
            SQL = StringTable.DecodeString(62699) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then SQL += StringTable.DecodeString(62826) & tiendaSel & StringTable.DecodeString(1098)
            ventas_reader = MainDatabase.ConsultaBD(SQL)
            If ventas_reader.Read Then TotalRps = IIf(IsDBNull(ventas_reader(StringTable.DecodeString(62499))), 0, ventas_reader(StringTable.DecodeString(62499)))
        End If

        ' Update sends every Added row through the generated InsertCommand and returns the number
        ' of rows affected. If an insert fails it throws, and none of the total statements below
        ' are written.
        Dim recuento_load As Integer = Adaptador.Update(TablaVentasPer)

        ' Devuelto is combined with the cash and card totals before it is written. Example:
        ' Devuelto -20, TotalEfectivo 150 and TotalTarjeta 80 write 210.
        Devuelto = Devuelto + TotalEfectivo + TotalTarjeta

        ' Each GrabacionBD result below overwrites this variable, so only the last one remains.
        Dim resultado_fin_réPadida As Integer = 0

        ' Each total is written as its own statement: a decoded prefix followed by the number.
        ' Replace first turns the number into text using the current culture's formatting, then
        ' swaps every occurrence of one decoded substring for another before the text is appended.
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(Devuelto, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(21795) & Replace(TotalVales, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(21862) & Replace(TotalTicket, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(TotalArticulos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(TotalNeto, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' TotalClientes, a Long, goes through the same text conversion and substitution.
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(TotalClientes, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(TotalRt, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(TotalTy, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        Dim TotalRti As Double = 0
        Dim TotalRp As Double
        ' TotalRti comes from GetSumBetweenDates over the same range and store, with -1 passed as
        ' its third argument. The statement after it is written with no value appended.
        TotalRti = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, -1, tiendaSel)
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(96030))

        ' TotalRp combines every total read above. Example: TotalNeto 1000, TotalTy 50, TotalRt
        ' 30, TotalRappel 0, TotalRps 0 and TotalRe 20 give 940; subtracting a TotalRti of 100
        ' leaves 840.
        TotalRp = -TotalTy - TotalRt + TotalNeto + TotalRappel - TotalRps + TotalRe
        TotalRp -= TotalRti
        ' Each breakdown line is written only when its total is strictly positive. A zero or
        ' negative total writes nothing yet still counts in TotalRp. Two decoded prefixes
        ' alternate across these lines, each paired with its own suffix.
        If TotalRti > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(TotalRti, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        End If
        If TotalRappel > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(TotalRappel, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        End If
        If TotalTy > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(TotalTy, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If
        If TotalRt > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(TotalRt, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        End If

        If TotalRe > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(TotalRe, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        End If
        If TotalNeto > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(TotalNeto, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        End If
        If TotalRps > 0 Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(TotalRps, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))
        End If
        ' The TotalRp line is written in every case, even when the result is zero or negative.
        resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(TotalRp, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' Label statements are written only when idiomaTrad differs from a decoded value. Each
        ' wraps the value DbLookups.GetOrCreateValue returns for a decoded key between a decoded
        ' prefix and suffix.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82095)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(153176)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(153227)) & StringTable.DecodeString(1098))
            ' The last two statements also append Desde and Hasta as short dates, formatted by the
            ' current culture.
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            resultado_fin_réPadida = bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
        End If
    End Sub

End Class
