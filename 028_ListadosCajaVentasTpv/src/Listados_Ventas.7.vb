Imports CajaData
Imports CajaData.StringTable
Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Builds the sales-by-section report. It loads the report table's schema, then adds one row
    ''' per document from three queries (the third only when List_Completo) plus one negative row
    ''' per pending payment. It keeps running totals for each document type as it goes and fills the
    ''' payment-method amounts from single-row queries. It inserts every new row with one Update
    ''' call, then writes the totals and the optional translated labels through
    ''' bdInformes.GrabacionBD. The totals are only correct if this order holds.
    ''' </summary>
    Sub CrearListadoVentasXSecciones()
        Dim sqlstring As String = ""
        Dim reader As OleDb.OleDbDataReader
        ' Contado is set only by the single-day query below, so for a date range it stays 0 in
        ' every later formula that uses it.
        Dim Contado As Double = 0
        ' Contador adds up the count column from two queries, or three when List_Completo is set.
        ' It is declared Long, so fractional values in that column would be converted as they are
        ' added.
        Dim Contador As Long = 0
        Dim T_Devoluciones As Double = 0
        Dim T_DevolucionesSC As Double = 0
        ' These Double accumulators start at 0. The row loops raise them, and the pending-payment
        ' loop lowers some of them.
        Dim T_TEntrega_Contado As Double = 0
        ' T_TEntrega_Credito only collects rows whose column 15234 equals 2 and whose column 15247
        ' equals DecodeString(15268). Those rows are summed here and never become report rows.
        Dim T_TEntrega_Credito As Double = 0
        Dim T_Fac_Contado As Double = 0
        Dim T_Fac_Contado_SC As Double = 0
        Dim T_Fac_Credito As Double = 0
        ' Despite their names, the flag_ variables hold amounts, not booleans. Each one is read
        ' from the first row of its own query, with DBNull mapped to 0.
        Dim flag_Tarjeta As Double = 0
        Dim flag_Cheque As Double = 0
        Dim flag_Transferencia As Double = 0
        Dim flag_Pendiente As Double = 0

        ' This statement runs on the report database before the table is loaded. Its integer
        ' result is kept in identificadorCreado.
        Dim identificadorCreado As Integer = bdInformes.GrabacionBD(DecodeString(121))

        Dim Tabla_Informes As New DataTable
        ' The adapter's SELECT both defines the columns that NewRow will offer and is the source
        ' from which the command builder derives the INSERT statement.
        Dim Adap_Tabla_Informes As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(DecodeString(166), conexionInformes)
        Dim Comando_Tabla_Informes As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(Adap_Tabla_Informes)
        ' GetInsertCommand(True) names the generated parameters after the source columns. Update
        ' later runs this command for every row in the Added state.
        Adap_Tabla_Informes.InsertCommand = Comando_Tabla_Informes.GetInsertCommand(True)
        ' Fill loads the existing rows, which gives the table its schema. Because Fill marks
        ' loaded rows as Unchanged by default, only the rows this method adds are sent by Update.
        Adap_Tabla_Informes.Fill(Tabla_Informes)

        ' Contado comes only from a single-day query. When Desde differs from Hasta, this block is
        ' skipped and Contado stays 0.
        If Desde = Hasta Then
            sqlstring = DecodeString(5224) & Format(Desde, DateFormat) & DecodeString(80365) & tiendaSel & DecodeString(1098)
            reader = MainDatabase.ConsultaBD(sqlstring)
            If reader.Read Then
                Contado = reader.Item(DecodeString(5958))
            End If
        End If

        ''Traer total contador
        sqlstring = DecodeString(119194) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(7640) & tiendaSel & DecodeString(40483)
        reader = MainDatabase.ConsultaBD(sqlstring)
        If reader.Read Then
            ' IIf evaluates both of its branches, so the column is read twice. A DBNull count adds
            ' 0 instead of failing the addition.
            Contador = Contador + IIf(IsDBNull(reader.Item(DecodeString(8320))), 0, reader.Item(DecodeString(8320)))
        End If
        reader.Close()

        ''Traer total facturas
        sqlstring = DecodeString(119380) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
        ' This uses a different store-filter fragment than the first count query, while the date
        ' window and the count column are the same.
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(11626) & tiendaSel & DecodeString(40483)
        reader = MainDatabase.ConsultaBD(sqlstring)
        If reader.Read Then
            Contador = Contador + IIf(IsDBNull(reader.Item(DecodeString(8320))), 0, reader.Item(DecodeString(8320)))
        End If
        reader.Close()
        ''Contador
        If List_Completo Then
            ''Traer total camareros  
            sqlstring = DecodeString(119574) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
            If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(14844) & tiendaSel & DecodeString(40483)
            reader = MainDatabase.ConsultaBD(sqlstring)
            If reader.Read Then
                Contador = Contador + IIf(IsDBNull(reader.Item(DecodeString(8320))), 0, reader.Item(DecodeString(8320)))
            End If
            reader.Close()
        End If
        ' This is the main document query. With a store selected, tiendaSel is inserted three
        ' times between the fixed fragments. The suffix added after that is appended whether or
        ' not a store is selected.
        sqlstring = DecodeString(153268) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(7640) & tiendaSel & DecodeString(92826) & tiendaSel & DecodeString(14941) & tiendaSel & DecodeString(1098)
        sqlstring = sqlstring & DecodeString(7778)
        reader = MainDatabase.ConsultaBD(sqlstring)
        While reader.Read
            ' VB's And does not short-circuit, so both columns are read on every row. Only the
            ' exact pair (2, DecodeString(15268)) is diverted into T_TEntrega_Credito. All other
            ' rows get a report row.
            If reader.Item(DecodeString(15234)) = 2 And reader.Item(DecodeString(15247)) = DecodeString(15268) Then
                T_TEntrega_Credito = T_TEntrega_Credito + reader.Item(DecodeString(8138))
            Else
                ' Every report row starts with the company name, the spacing value, and the
                ' Desde/Hasta bounds. When migracion is set, it also gets a fixed prefix joined
                ' with tiendaSel.
                Dim rowInforme As DataRow = Tabla_Informes.NewRow()
                rowInforme.Item(DecodeString(40640)) = Emp_Nombre
                rowInforme.Item(DecodeString(40655)) = espacio
                If migracion Then rowInforme.Item(DecodeString(92887)) = DecodeString(92902) & tiendaSel
                'Rellenar Informe
                rowInforme.Item(DecodeString(1944)) = Desde
                rowInforme.Item(DecodeString(1957)) = Hasta
                rowInforme.Item(DecodeString(5774)) = reader.Item(DecodeString(7878))
                rowInforme.Item(DecodeString(4360)) = reader.Item(DecodeString(7899))
                rowInforme.Item(DecodeString(5787)) = reader.Item(DecodeString(7899))
                ' When either FacturasPeruChile or Doblenumeracion is set, a fixed suffix is
                ' appended to the copy of column 7899 in field 5787. Field 4360 keeps the plain
                ' value.
                If FacturasPeruChile Or Doblenumeracion Then rowInforme.Item(DecodeString(5787)) = rowInforme.Item(DecodeString(5787)) & DecodeString(129113)
                rowInforme.Item(DecodeString(5802)) = reader.Item(DecodeString(1767))
                rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(11984))
                rowInforme.Item(DecodeString(5868)) = reader.Item(DecodeString(15182))
                rowInforme.Item(DecodeString(5881)) = reader.Item(DecodeString(7967))

                ' The description field is looked up from the pair of columns 15234 and 15247.
                ' Later branches may overwrite it.
                rowInforme.Item(DecodeString(4456)) = DbLookups.FindValueByCode(MainDatabase, reader.Item(DecodeString(15234)), reader.Item(DecodeString(15247)))

                ' Columns 8151 and 8168 are the two parts added as tax. With tax included, for
                ' example 8138=121, 8151=21 and 8168=0 give base 100, tax 21 and total 121.
                ' Without it, 8138=100 gives base 100, tax 21 and total 121.
                If impuestoincluido = True Then
                    rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138)) - (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                    rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                    rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138))
                Else
                    rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138))
                    rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                    rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138)) + (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                End If

                ' This block adds the row to the running totals of its document type. Rows whose
                ' column 8083 equals 4 never add money to these totals. When tax is not included,
                ' only 8151 is added to 8138; 8168 is left out.
                Select Case reader.Item(DecodeString(15247))
                    Case DecodeString(15268), DecodeString(15271), DecodeString(15274)
                        ' Rows of this group with column 15234 equal to 2 reach this point only
                        ' for types 15271 and 15274, since the 15268 pair was diverted above. They
                        ' are left out of both totals.
                        If reader.Item(DecodeString(15234)) <> 2 Then
                            If reader.Item(DecodeString(8083)) <> 4 Then
                                If impuestoincluido = True Then
                                    T_Fac_Contado_SC = T_Fac_Contado_SC + reader.Item(DecodeString(8138))
                                Else
                                    T_Fac_Contado_SC = T_Fac_Contado_SC + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                                End If
                            End If
                            ' T_Devoluciones adds column 15158 even when column 8083 equals 4. It
                            ' therefore counts rows that contribute nothing to T_Fac_Contado_SC.
                            T_Devoluciones = T_Devoluciones + (1 * reader.Item(DecodeString(15158)))
                        End If
                        ' When tipo_Programa contains any of the four markers, the description
                        ' that was looked up is replaced by one fixed string for this group of
                        ' types.
                        If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or
                        tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                            rowInforme.Item(DecodeString(4456)) = DecodeString(150861)
                        End If
                    Case DecodeString(15279)
                        If reader.Item(DecodeString(8083)) <> 4 Then
                            If impuestoincluido = True Then
                                T_TEntrega_Contado = T_TEntrega_Contado + reader.Item(DecodeString(8138))
                            Else
                                T_TEntrega_Contado = T_TEntrega_Contado + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                            End If
                        End If
                        If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or
                        tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                            ' The per-unit amount comes from GetAmountByFilter, keyed by column
                            ' 15234 and by column 15282, with DecodeString(15317) used when 15282
                            ' is DBNull. It is then multiplied by column 15158. Without those
                            ' markers, the lookup uses only column 15234.
                            T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountByFilter(MainDatabase, reader.Item(DecodeString(15234)), IIf(IsDBNull(reader.Item(DecodeString(15282))), DecodeString(15317), reader.Item(DecodeString(15282)))) * reader.Item(DecodeString(15158)))
                        Else
                            T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountById(MainDatabase, reader.Item(DecodeString(15234))) * reader.Item(DecodeString(15158)))
                        End If
                    Case DecodeString(15322), DecodeString(15325), DecodeString(15330)
                        If reader.Item(DecodeString(8083)) <> 4 Then
                            If impuestoincluido = True Then
                                T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138))
                            Else
                                T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                            End If
                        End If
                    Case DecodeString(15337)
                        If reader.Item(DecodeString(8083)) <> 4 Then
                            If impuestoincluido = True Then
                                T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138))
                            Else
                                T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                            End If
                        End If
                End Select

                ' The second Select sets the two grouping fields 1884 and 1912 and, for some
                ' types, rebuilds the text in field 5830. Types not listed keep the values already
                ' assigned.
                Select Case reader.Item(DecodeString(15247))
                    Case DecodeString(15279), DecodeString(15322), DecodeString(15268), DecodeString(15274), DecodeString(15330), DecodeString(29012), DecodeString(15337), DecodeString(29023)
                        rowInforme.Item(DecodeString(1884)) = DecodeString(29035)
                        rowInforme.Item(DecodeString(1912)) = DecodeString(7845)
                        ' For types 15274 and 15330, the text becomes column 15158, a fixed
                        ' separator, a fixed label and the original 11984 text. For example, 3 and
                        ' "X" give "3" + separator + label + "X".
                        If reader.Item(DecodeString(15247)) = DecodeString(15274) Or reader.Item(DecodeString(15247)) = DecodeString(15330) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29038) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(29012) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29061) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(15337) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29092) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(29023) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29115) & reader.Item(DecodeString(11984))
                    Case DecodeString(15271), DecodeString(15325)
                        rowInforme.Item(DecodeString(1884)) = DecodeString(29158)
                        rowInforme.Item(DecodeString(1912)) = DecodeString(29161)
                        ' For types 15271 and 15325, the text starts with the count that
                        ' GetCountById returns for column 7899, converted to String, followed by a
                        ' fixed joiner and column 11984.
                        rowInforme.Item(DecodeString(5830)) = CType(DbLookups.GetCountById(MainDatabase, reader.Item(DecodeString(7899))), String) & DecodeString(29192) & reader.Item(DecodeString(11984))
                End Select

                ' A row whose column 8083 equals 4 is kept in the report, but with a fixed prefix
                ' on its text and base, tax and total forced to 0. This check runs last, so it
                ' overrides any text set above.
                If reader.Item(DecodeString(8083)) = 4 Then
                    rowInforme.Item(DecodeString(5830)) = DecodeString(11953) & reader.Item(DecodeString(11984))
                    rowInforme.Item(DecodeString(4404)) = 0
                    rowInforme.Item(DecodeString(5894)) = 0
                    rowInforme.Item(DecodeString(5913)) = 0
                End If

                ' The row only joins the in-memory table here. Nothing reaches the database until
                ' the Update call after all passes.
                Tabla_Informes.Rows.Add(rowInforme)
            End If
        End While
        reader.Close()

        'Ventas Con Cambio de sentido. Fuera del reader
        sqlstring = DecodeString(154356) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
        ' The store condition uses the same three-tiendaSel pattern as the main query, but it
        ' starts with a different leading fragment.
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(11626) & tiendaSel & DecodeString(92826) & tiendaSel & DecodeString(14941) & tiendaSel & DecodeString(1098)
        sqlstring = sqlstring & DecodeString(11772)
        reader = MainDatabase.ConsultaBD(sqlstring)
        While reader.Read
            If reader.Item(DecodeString(15234)) = 2 And reader.Item(DecodeString(15247)) = DecodeString(15268) Then
                T_TEntrega_Credito = T_TEntrega_Credito + reader.Item(DecodeString(8138))
            Else
                Dim rowInforme As DataRow = Tabla_Informes.NewRow()
                rowInforme.Item(DecodeString(40640)) = Emp_Nombre
                rowInforme.Item(DecodeString(40655)) = espacio
                If migracion Then rowInforme.Item(DecodeString(92887)) = DecodeString(92902) & tiendaSel
                'Rellenar Informe
                rowInforme.Item(DecodeString(1944)) = Desde
                rowInforme.Item(DecodeString(1957)) = Hasta
                rowInforme.Item(DecodeString(5774)) = reader.Item(DecodeString(7878))
                rowInforme.Item(DecodeString(4360)) = reader.Item(DecodeString(7899))
                rowInforme.Item(DecodeString(5787)) = reader.Item(DecodeString(7899))
                ' Unlike the first pass, field 5787 always gets a suffix here. It takes one fixed
                ' suffix when FacturasPeruChile is set and a different one otherwise.
                ' Doblenumeracion is not checked.
                If FacturasPeruChile Then rowInforme.Item(DecodeString(5787)) = rowInforme.Item(DecodeString(5787)) & DecodeString(131514) Else rowInforme.Item(DecodeString(5787)) = rowInforme.Item(DecodeString(5787)) & DecodeString(131519)
                rowInforme.Item(DecodeString(5802)) = reader.Item(DecodeString(1767))
                rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(11984))
                rowInforme.Item(DecodeString(5868)) = reader.Item(DecodeString(15182))
                rowInforme.Item(DecodeString(5881)) = reader.Item(DecodeString(7967))

                rowInforme.Item(DecodeString(4456)) = DbLookups.FindValueByCode(MainDatabase, reader.Item(DecodeString(15234)), reader.Item(DecodeString(15247)))

                If impuestoincluido = True Then
                    rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138)) - (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                    rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                    rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138))
                Else
                    rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138))
                    rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                    rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138)) + (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                End If

                Select Case reader.Item(DecodeString(15247))
                    Case DecodeString(15268), DecodeString(15271), DecodeString(15274)
                        If reader.Item(DecodeString(15234)) <> 2 Then
                            ' In this pass T_Fac_Contado_SC and T_TEntrega_Contado add column 8138
                            ' alone, whatever impuestoincluido is. The first pass added 8151 when
                            ' tax is not included.
                            If reader.Item(DecodeString(8083)) <> 4 Then T_Fac_Contado_SC = T_Fac_Contado_SC + reader.Item(DecodeString(8138))
                            T_Devoluciones = T_Devoluciones + (1 * reader.Item(DecodeString(15158)))
                        End If
                        ' This marker check tests three markers. The corresponding check in the
                        ' first and third passes also tests DecodeString(128541).
                        If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or tipo_Programa.Contains(DecodeString(8301)) Then rowInforme.Item(DecodeString(4456)) = DecodeString(150861)
                    Case DecodeString(15279)
                        If reader.Item(DecodeString(8083)) <> 4 Then T_TEntrega_Contado = T_TEntrega_Contado + reader.Item(DecodeString(8138))
                        If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                            T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountByFilter(MainDatabase, reader.Item(DecodeString(15234)), IIf(IsDBNull(reader.Item(DecodeString(15282))), DecodeString(15317), reader.Item(DecodeString(15282)))) * reader.Item(DecodeString(15158)))
                        Else
                            T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountById(MainDatabase, reader.Item(DecodeString(15234))) * reader.Item(DecodeString(15158)))
                        End If
                    Case DecodeString(15322), DecodeString(15325), DecodeString(15330)
                        If reader.Item(DecodeString(8083)) <> 4 Then
                            If impuestoincluido = True Then
                                T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138))
                            Else
                                T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                            End If
                        End If
                    Case DecodeString(15337)
                        If reader.Item(DecodeString(8083)) <> 4 Then
                            If impuestoincluido = True Then
                                T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138))
                            Else
                                T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                            End If
                        End If
                End Select

                Select Case reader.Item(DecodeString(15247))
                    Case DecodeString(15279), DecodeString(15322), DecodeString(15268), DecodeString(15274), DecodeString(15330), DecodeString(29012), DecodeString(15337), DecodeString(29023)
                        rowInforme.Item(DecodeString(1884)) = DecodeString(29035)
                        rowInforme.Item(DecodeString(1912)) = DecodeString(7845)
                        If reader.Item(DecodeString(15247)) = DecodeString(15274) Or reader.Item(DecodeString(15247)) = DecodeString(15330) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29038) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(29012) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29061) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(15337) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29092) & reader.Item(DecodeString(11984))
                        If reader.Item(DecodeString(15247)) = DecodeString(29023) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29115) & reader.Item(DecodeString(11984))
                    Case DecodeString(15271), DecodeString(15325)
                        rowInforme.Item(DecodeString(1884)) = DecodeString(29158)
                        rowInforme.Item(DecodeString(1912)) = DecodeString(29161)
                        rowInforme.Item(DecodeString(5830)) = CType(DbLookups.GetCountById(MainDatabase, reader.Item(DecodeString(7899))), String) & DecodeString(29192) & reader.Item(DecodeString(11984))
                End Select

                ' As in the first pass, rows whose column 8083 equals 4 stay listed with zero
                ' amounts and the fixed text prefix.
                If reader.Item(DecodeString(8083)) = 4 Then
                    rowInforme.Item(DecodeString(5830)) = DecodeString(11953) & reader.Item(DecodeString(11984))
                    rowInforme.Item(DecodeString(4404)) = 0
                    rowInforme.Item(DecodeString(5894)) = 0
                    rowInforme.Item(DecodeString(5913)) = 0
                End If
                Tabla_Informes.Rows.Add(rowInforme)
            End If
        End While
        reader.Close()

        ' The third row pass runs only when List_Completo is set. The count from its own source
        ' was added to Contador under the same condition above.
        If List_Completo Then
            sqlstring = DecodeString(155492) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
            ' The store condition here starts with its own leading fragment and ends with its own
            ' trailing suffix. The tiendaSel insertion pattern is the same as in the other passes.
            If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(94206) & tiendaSel & DecodeString(92826) & tiendaSel & DecodeString(14941) & tiendaSel & DecodeString(1098)
            sqlstring = sqlstring & DecodeString(94303)
            reader = MainDatabase.ConsultaBD(sqlstring)
            While reader.Read
                If reader.Item(DecodeString(15234)) = 2 And reader.Item(DecodeString(15247)) = DecodeString(15268) Then
                    T_TEntrega_Credito = T_TEntrega_Credito + reader.Item(DecodeString(8138))
                Else
                    Dim rowInforme As DataRow = Tabla_Informes.NewRow()
                    rowInforme.Item(DecodeString(40640)) = Emp_Nombre
                    rowInforme.Item(DecodeString(40655)) = espacio
                    If migracion Then rowInforme.Item(DecodeString(92887)) = DecodeString(92902) & tiendaSel
                    'Rellenar Informe
                    rowInforme.Item(DecodeString(1944)) = Desde
                    rowInforme.Item(DecodeString(1957)) = Hasta
                    rowInforme.Item(DecodeString(5774)) = reader.Item(DecodeString(7878))
                    rowInforme.Item(DecodeString(4360)) = reader.Item(DecodeString(7899))
                    ' This pass copies column 7899 into field 5787 with no suffix, whatever
                    ' FacturasPeruChile or Doblenumeracion say.
                    rowInforme.Item(DecodeString(5787)) = reader.Item(DecodeString(7899))
                    rowInforme.Item(DecodeString(5802)) = reader.Item(DecodeString(1767))
                    rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(11984))
                    rowInforme.Item(DecodeString(5868)) = reader.Item(DecodeString(15182))
                    rowInforme.Item(DecodeString(5881)) = reader.Item(DecodeString(7967))

                    rowInforme.Item(DecodeString(4456)) = DbLookups.FindValueByCode(MainDatabase, reader.Item(DecodeString(15234)), reader.Item(DecodeString(15247)))

                    If impuestoincluido = True Then
                        rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138)) - (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                        rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                        rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138))
                    Else
                        rowInforme.Item(DecodeString(4404)) = reader.Item(DecodeString(8138))
                        rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168))
                        rowInforme.Item(DecodeString(5913)) = reader.Item(DecodeString(8138)) + (reader.Item(DecodeString(8151)) + reader.Item(DecodeString(8168)))
                    End If

                    Select Case reader.Item(DecodeString(15247))
                        Case DecodeString(15268), DecodeString(15271), DecodeString(15274)
                            If reader.Item(DecodeString(15234)) <> 2 Then
                                If reader.Item(DecodeString(8083)) <> 4 Then T_Fac_Contado_SC = T_Fac_Contado_SC + reader.Item(DecodeString(8138))
                                T_Devoluciones = T_Devoluciones + (1 * reader.Item(DecodeString(15158)))
                            End If
                            If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or
                            tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                                rowInforme.Item(DecodeString(4456)) = DecodeString(150861)
                            End If
                        Case DecodeString(15279)
                            If reader.Item(DecodeString(8083)) <> 4 Then
                                If impuestoincluido = True Then
                                    T_TEntrega_Contado = T_TEntrega_Contado + reader.Item(DecodeString(8138))
                                Else
                                    T_TEntrega_Contado = T_TEntrega_Contado + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                                End If
                            End If
                            If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or
                            tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                                T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountByFilter(MainDatabase, reader.Item(DecodeString(15234)), IIf(IsDBNull(reader.Item(DecodeString(15282))), DecodeString(15317), reader.Item(DecodeString(15282)))) * reader.Item(DecodeString(15158)))
                            Else
                                T_DevolucionesSC = T_DevolucionesSC + (DbLookups.GetAmountById(MainDatabase, reader.Item(DecodeString(15234))) * reader.Item(DecodeString(15158)))
                            End If
                        Case DecodeString(15322), DecodeString(15325), DecodeString(15330)
                            If reader.Item(DecodeString(8083)) <> 4 Then
                                If impuestoincluido = True Then
                                    T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138))
                                Else
                                    T_Fac_Credito = T_Fac_Credito + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                                End If
                            End If
                        Case DecodeString(15337)
                            If reader.Item(DecodeString(8083)) <> 4 Then
                                If impuestoincluido = True Then
                                    T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138))
                                Else
                                    T_Fac_Contado = T_Fac_Contado + reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                                End If
                            End If
                    End Select

                    ' This text-building Select only rewrites field 5830. The grouping fields are
                    ' assigned afterwards to fixed values for every row of this pass.
                    Select Case reader.Item(DecodeString(15247))
                        Case DecodeString(15279), DecodeString(15322), DecodeString(15268), DecodeString(15274), DecodeString(15330), DecodeString(29012), DecodeString(15337), DecodeString(29023)
                            If reader.Item(DecodeString(15247)) = DecodeString(15274) Or reader.Item(DecodeString(15247)) = DecodeString(15330) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29038) & reader.Item(DecodeString(11984))
                            If reader.Item(DecodeString(15247)) = DecodeString(29012) Then rowInforme.Item(DecodeString(5830)) = reader.Item(DecodeString(15158)) & DecodeString(15175) & DecodeString(29061) & reader.Item(DecodeString(11984))
                            If reader.Item(DecodeString(15247)) = DecodeString(15337) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29092) & reader.Item(DecodeString(11984))
                            If reader.Item(DecodeString(15247)) = DecodeString(29023) Then rowInforme.Item(DecodeString(5830)) = DecodeString(29115) & reader.Item(DecodeString(11984))
                        Case DecodeString(15271), DecodeString(15325)
                            rowInforme.Item(DecodeString(5830)) = CType(DbLookups.GetCountById(MainDatabase, reader.Item(DecodeString(7899))), String) & DecodeString(29192) & reader.Item(DecodeString(11984))
                    End Select

                    If reader.Item(DecodeString(8083)) = 4 Then
                        rowInforme.Item(DecodeString(5830)) = DecodeString(11953) & reader.Item(DecodeString(11984))
                        rowInforme.Item(DecodeString(4404)) = 0
                        rowInforme.Item(DecodeString(5894)) = 0
                        rowInforme.Item(DecodeString(5913)) = 0
                    End If
                    ' Every row from this source gets the same two grouping values, whatever its
                    ' type. The other passes choose these values by type.
                    rowInforme.Item(DecodeString(1884)) = DecodeString(15346)
                    rowInforme.Item(DecodeString(1912)) = DecodeString(15349)
                    Tabla_Informes.Rows.Add(rowInforme)
                End If
            End While
        End If

        'Totales Devoluciones
        sqlstring = DecodeString(61315) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(61709)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(40327) & tiendaSel & DecodeString(16924) & tiendaSel & DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sqlstring)
        If reader.Read Then
            flag_Tarjeta = IIf(IsDBNull(reader.Item(DecodeString(61776))), 0, reader.Item(DecodeString(61776)))
        End If

        'Total de Transferencia
        sqlstring = DecodeString(94675) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(1036)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(94815) & tiendaSel & DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sqlstring)
        If reader.Read Then
            flag_Transferencia = IIf(IsDBNull(reader.Item(DecodeString(62499))), 0, reader.Item(DecodeString(62499)))
        End If

        ''Pendientes de pago
        sqlstring = DecodeString(157056) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(1036)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(67732) & tiendaSel & DecodeString(14941) & tiendaSel & DecodeString(92826) & tiendaSel & DecodeString(1098)
        sqlstring = sqlstring & DecodeString(153115)
        sqlstring = sqlstring & DecodeString(15000)
        reader = MainDatabase.ConsultaBD(sqlstring)
        While reader.Read
            Dim rowInforme As DataRow = Tabla_Informes.NewRow()
            rowInforme.Item(DecodeString(40640)) = Emp_Nombre
            rowInforme.Item(DecodeString(40655)) = espacio
            If migracion Then rowInforme.Item(DecodeString(92887)) = DecodeString(92902) & tiendaSel
            'Rellenar Informe
            rowInforme.Item(DecodeString(1944)) = Desde
            rowInforme.Item(DecodeString(1957)) = Hasta
            rowInforme.Item(DecodeString(5774)) = reader.Item(DecodeString(7878))
            rowInforme.Item(DecodeString(4360)) = reader.Item(DecodeString(7899))
            ' The document field joins column 7899, a fixed separator and column 18604. Field 5802
            ' takes column 17215 instead of 1767.
            rowInforme.Item(DecodeString(5787)) = reader.Item(DecodeString(7899)) & DecodeString(18597) & reader.Item(DecodeString(18604))
            rowInforme.Item(DecodeString(5802)) = reader.Item(DecodeString(17215))
            rowInforme.Item(DecodeString(5830)) = DecodeString(18627) & reader.Item(DecodeString(11984))
            rowInforme.Item(DecodeString(5868)) = reader.Item(DecodeString(15182))
            rowInforme.Item(DecodeString(5881)) = reader.Item(DecodeString(7967))

            rowInforme.Item(DecodeString(4456)) = DbLookups.FindValueByCode(MainDatabase, reader.Item(DecodeString(15234)), reader.Item(DecodeString(15247)))

            ' Column 8168 may be DBNull here, so it is treated as 0. For example, 8138=50,
            ' 8151=10.5 and 8168 DBNull give base -60.5, tax 10.5 and total -50.
            rowInforme.Item(DecodeString(4404)) = -(reader.Item(DecodeString(8138)) + (reader.Item(DecodeString(8151)) + IIf(IsDBNull(reader.Item(DecodeString(8168))), 0, reader.Item(DecodeString(8168)))))
            rowInforme.Item(DecodeString(5894)) = reader.Item(DecodeString(8151)) + IIf(IsDBNull(reader.Item(DecodeString(8168))), 0, reader.Item(DecodeString(8168)))
            rowInforme.Item(DecodeString(5913)) = -reader.Item(DecodeString(8138))

            ' For the three cash-type codes, the row subtracts column 8138 and one unit of column
            ' 15158. Column 8083 is not checked, which mirrors the additions made in the row
            ' passes.
            If reader.Item(DecodeString(15247)) = DecodeString(15268) Or reader.Item(DecodeString(15247)) = DecodeString(15271) Or reader.Item(DecodeString(15247)) = DecodeString(15274) Then
                T_Fac_Contado_SC = T_Fac_Contado_SC - (reader.Item(DecodeString(8138)))
                T_Devoluciones = T_Devoluciones - (1 * reader.Item(DecodeString(15158)))
            End If

            ' For type 15279, T_TEntrega_Contado is lowered only when column 8083 is not 4.
            ' T_DevolucionesSC is lowered by the same looked-up amount times column 15158 that the
            ' passes added.
            If reader.Item(DecodeString(15247)) = DecodeString(15279) Then
                If reader.Item(DecodeString(8083)) <> 4 Then
                    If impuestoincluido = True Then
                        T_TEntrega_Contado = T_TEntrega_Contado - reader.Item(DecodeString(8138))
                    Else
                        T_TEntrega_Contado = T_TEntrega_Contado - reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                    End If
                End If
                If tipo_Programa.Contains(DecodeString(8261)) Or tipo_Programa.Contains(DecodeString(8282)) Or tipo_Programa.Contains(DecodeString(8301)) Or tipo_Programa.Contains(DecodeString(128541)) Then
                    T_DevolucionesSC = T_DevolucionesSC - (DbLookups.GetAmountByFilter(MainDatabase, reader.Item(DecodeString(15234)), IIf(IsDBNull(reader.Item(DecodeString(15282))), DecodeString(15317), reader.Item(DecodeString(15282)))) * reader.Item(DecodeString(15158)))
                Else
                    T_DevolucionesSC = T_DevolucionesSC - (DbLookups.GetAmountById(MainDatabase, reader.Item(DecodeString(15234))) * reader.Item(DecodeString(15158)))
                End If
            End If

            ' Credit-type documents lower T_Fac_Credito here without the column 8083 check used
            ' when they were added.
            If reader.Item(DecodeString(15247)) = DecodeString(15322) Or reader.Item(DecodeString(15247)) = DecodeString(15325) Or reader.Item(DecodeString(15247)) = DecodeString(15330) Then
                If impuestoincluido = True Then
                    T_Fac_Credito = T_Fac_Credito - reader.Item(DecodeString(8138))
                Else
                    T_Fac_Credito = T_Fac_Credito - reader.Item(DecodeString(8138)) + reader.Item(DecodeString(8151))
                End If
            End If

            ' This compares against the code DecodeString(95982), which is not the one used for
            ' T_Fac_Contado in the row passes, so only rows with that code lower T_Fac_Contado.
            If reader.Item(DecodeString(15247)) = DecodeString(95982) Then
                T_Fac_Contado = T_Fac_Contado - reader.Item(DecodeString(8138))
            End If

            ' All pending-payment rows share one fixed pair of grouping values, so the report
            ' places them together.
            rowInforme.Item(DecodeString(1884)) = DecodeString(18735)
            rowInforme.Item(DecodeString(1912)) = DecodeString(95987)
            Tabla_Informes.Rows.Add(rowInforme)
        End While

        ''Totales Transferencia
        sqlstring = DecodeString(62510) & Format(Desde, DateFormat) & DecodeString(1021) & Format(Hasta, DateFormat) & DecodeString(7637)
        If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(62642) & tiendaSel & DecodeString(1098)
        reader = MainDatabase.ConsultaBD(sqlstring)
        If reader.Read Then
            flag_Pendiente = IIf(IsDBNull(reader.Item(DecodeString(62499))), 0, reader.Item(DecodeString(62499)))
        End If

        ''Totales Cheque
        If Desde = Hasta Then
            sqlstring = DecodeString(62699) & Format(Desde, DateFormat) & DecodeString(7637)
            If tiendaSel <> "" Then sqlstring = sqlstring & DecodeString(62826) & tiendaSel & DecodeString(1098)
            reader = MainDatabase.ConsultaBD(sqlstring)
            If reader.Read Then
                flag_Cheque = IIf(IsDBNull(reader.Item(DecodeString(62499))), 0, reader.Item(DecodeString(62499)))
            End If
        End If

        'Insertar Fila con tipos de Pago
        Adap_Tabla_Informes.Update(Tabla_Informes)

        'Sumarlos a los totales 
        T_Fac_Contado_SC = T_Fac_Contado_SC + T_Fac_Credito + T_Fac_Contado

        'Asocianlos a la cabeceras    
        Dim bsc As Integer = bdInformes.GrabacionBD(DecodeString(21725) & Replace(T_Fac_Contado_SC, DecodeString(21792), DecodeString(4528)))
        Dim bsj As Integer = bdInformes.GrabacionBD(DecodeString(21795) & Replace(T_TEntrega_Contado, DecodeString(21792), DecodeString(4528)))
        Dim bso As Integer = bdInformes.GrabacionBD(DecodeString(21862) & Replace(T_DevolucionesSC, DecodeString(21792), DecodeString(4528)))
        bdInformes.GrabacionBD(DecodeString(21925) & Replace(T_Devoluciones, DecodeString(21792), DecodeString(4528)))

        'Devoluciones
        bdInformes.GrabacionBD(DecodeString(21988) & Replace(Contado, DecodeString(21792), DecodeString(4528)))
        ' Contador goes through the same Replace text conversion as the Double amounts.
        Dim btg As Integer = bdInformes.GrabacionBD(DecodeString(22053) & Replace(Contador, DecodeString(21792), DecodeString(4528)))
        Dim btl As Integer = bdInformes.GrabacionBD(DecodeString(22118) & Replace(flag_Pendiente, DecodeString(21792), DecodeString(4528)))
        Dim btt As Integer = bdInformes.GrabacionBD(DecodeString(22183) & Replace(flag_Tarjeta, DecodeString(21792), DecodeString(4528)))

        Dim Otros_Importes As Double = 0
        ' Otros_Importes is the sum that GetSumBetweenDates returns for the same window and store,
        ' with -1 as its third argument. It is subtracted from rta and listed only when positive.
        Otros_Importes = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, -1, tiendaSel)
        bdInformes.GrabacionBD(DecodeString(96030))
        'Pendientes
        Dim rta As Double = -flag_Tarjeta - flag_Pendiente + Contado + T_TEntrega_Credito - flag_Cheque + flag_Transferencia
        rta = rta - Otros_Importes
        ' Each breakdown line below is written only when its amount is above 0. Zero or negative
        ' amounts produce no line, while the rta line is always written.
        If Otros_Importes > 0 Then
            Dim btd As Integer = bdInformes.GrabacionBD(DecodeString(63149) & Replace(Otros_Importes, DecodeString(21792), DecodeString(4528)) & DecodeString(63254))
        End If
        If T_TEntrega_Credito > 0 Then
            Dim ble As Integer = bdInformes.GrabacionBD(DecodeString(63458) & Replace(T_TEntrega_Credito, DecodeString(21792), DecodeString(4528)) & DecodeString(63661))

        End If
        ' Card, pending, other and cheque lines share one leading fragment, while credit, transfer
        ' and Contado lines use another. Each line then ends with its own fixed suffix.
        If flag_Tarjeta > 0 Then bdInformes.GrabacionBD(DecodeString(63149) & Replace(flag_Tarjeta, DecodeString(21792), DecodeString(4528)) & DecodeString(63372))
        If flag_Pendiente > 0 Then
            Dim bpg = bdInformes.GrabacionBD(DecodeString(63149) & Replace(flag_Pendiente, DecodeString(21792), DecodeString(4528)) & DecodeString(63419))

        End If
        'Transferencia
        If flag_Transferencia > 0 Then
            Dim btp = bdInformes.GrabacionBD(DecodeString(63458) & Replace(flag_Transferencia, DecodeString(21792), DecodeString(4528)) & DecodeString(63561))
        End If
        If Contado > 0 Then
            Dim bfs = bdInformes.GrabacionBD(DecodeString(63458) & Replace(Contado, DecodeString(21792), DecodeString(4528)) & DecodeString(63626))
        End If
        If flag_Cheque > 0 Then
            Dim bch = bdInformes.GrabacionBD(DecodeString(63149) & Replace(flag_Cheque, DecodeString(21792), DecodeString(4528)) & DecodeString(63710))
        End If
        ' rta is written even when it is zero or negative, so the report always has this final
        ' figure.
        bdInformes.GrabacionBD(DecodeString(63755) & Replace(rta, DecodeString(21792), DecodeString(4528)))

        ' The translated labels are written only when idiomaTrad differs from that one value. Each
        ' label text comes from GetOrCreateValue for a fixed key and is wrapped between a fixed
        ' statement prefix and a closing fragment.
        If idiomaTrad <> DecodeString(31787) Then
            bdInformes.GrabacionBD(DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(31867)) & DecodeString(1098))
            bdInformes.GrabacionBD(DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(7899)) & DecodeString(1098))
            bdInformes.GrabacionBD(DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(31996)) & DecodeString(1098))
            Dim bfv = bdInformes.GrabacionBD(DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32070)) & DecodeString(1098))
            Dim bfe = bdInformes.GrabacionBD(DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(7950)) & DecodeString(1098))
            bdInformes.GrabacionBD(DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32205)) & DecodeString(1098))

            Dim bdt = bdInformes.GrabacionBD(DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32279)) & DecodeString(1098))
            Dim bvn = bdInformes.GrabacionBD(DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32353)) & DecodeString(1098))
            Dim bcd = bdInformes.GrabacionBD(DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32429)) & DecodeString(1098))
            Dim cbo = bdInformes.GrabacionBD(DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(82095)) & DecodeString(1098))


            bdInformes.GrabacionBD(DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(158166)) & DecodeString(1098))


            Dim bne = bdInformes.GrabacionBD(DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(32499)) & DecodeString(1098))
            Dim bnt = bdInformes.GrabacionBD(DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(158215)) & DecodeString(1098))
            ' The two date labels append Desde and Hasta in the current culture's short-date
            ' format. This differs from the DateFormat used in the queries, so the displayed dates
            ' follow the machine's regional settings.
            Dim bfc = bdInformes.GrabacionBD(DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(24761)) & DecodeString(4295) & Desde.ToShortDateString & DecodeString(1098))
            Dim bfo = bdInformes.GrabacionBD(DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, DecodeString(33530)) & DecodeString(4295) & Hasta.ToShortDateString & DecodeString(1098))

        End If

    End Sub
End Class
