Imports Utilidades.Funciones
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Builds report rows in a DataTable from up to four reader passes over MainDatabase, inserts
    ''' them through an adapter on conexionInformes, and then issues a series of
    ''' bdInformes.GrabacionBD statements with totals and header text. The method takes no
    ''' arguments. It reads Desde, Hasta, tiendaSel, tipo_Programa, impuestoincluido and several
    ''' flags as shared state, so these must be set before it is called. Every query text is
    ''' assembled from StringTable.DecodeString fragments plus those values.
    ''' </summary>
    Public Sub CrearListadoVentasxProductos()
        'TABLA de PRODUCTOS
        Dim consulta As String = ""
        Dim Datos As OleDbDataReader
        Dim Datos2 As OleDbDataReader
        ' sumatotal is only read for a single-day range. totalFacturas counts outer rows of the
        ' first three passes. sumaTotalDescuento and sumaTotalEntregas grow per inner row, and the
        ' remaining sums come from single-value queries near the end.
        Dim sumatotal As Double = 0
        Dim totalFacturas As Long = 0
        Dim sumaTotalDescuento As Double = 0
        Dim sumaImpuestos As Double = 0
        Dim sumaTotalGastos As Double = 0
        Dim sumaTotalPropinas As Double = 0
        Dim sumaTotalEntregas As Double = 0
        Dim Cta_Cliente As Double = 0
        Dim sumaTotalPagosACuenta As Double = 0

        ' This statement runs before the adapter fills the table, and its return value is kept in
        ' F1.
        Dim F1 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(121))

        Dim data As New DataTable
        ' The adapter's select text decides which columns the DataTable gets, and every name Fila
        ' is indexed by later must exist among them.
        Dim olddadap As New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim objCommandBuilder As New OleDbCommandBuilder(olddadap)
        ' Passing True makes the generated insert parameters take their names from the columns.
        ' Only the InsertCommand is set, so Update at the end can only send rows whose state is
        ' Added.
        olddadap.InsertCommand = objCommandBuilder.GetInsertCommand(True)
        ' Fill gives the table its schema so NewRow returns rows with all the needed columns.
        ' Filled rows are left Unchanged, so Update does not send them again; numReg holds how
        ' many were loaded.
        Dim numReg = olddadap.Fill(data)
        Dim Fila As DataRow

        ' sumatotal is filled only when the range is a single day. For any longer range it stays
        ' 0, and the matching statement at the end is skipped by its greater-than-zero check.
        If Desde = Hasta Then
            consulta = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSel & StringTable.DecodeString(1098)
            Datos = MainDatabase.ConsultaBD(consulta)
            If Datos.Read Then
                sumatotal = Datos.Item(StringTable.DecodeString(5958))
            End If
        End If

        ' First pass. The outer query covers the range from Desde to Hasta, with both dates
        ' formatted through DateFormat and joined by fixed fragments.
        consulta = StringTable.DecodeString(126965) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        ' A non-empty tiendaSel is spliced into the text three times. An empty tiendaSel adds no
        ' filter at all.
        If tiendaSel <> "" Then consulta &= StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(40483)
        consulta &= StringTable.DecodeString(7778)
        Datos = MainDatabase.ConsultaBD(consulta)
        ' Each outer row adds one to totalFacturas, whether or not its inner query returns any
        ' rows.
        While Datos.Read
            totalFacturas += 1
            ' The inner query is rebuilt from scratch for every outer row, so no text from the
            ' previous row carries over.
            consulta = StringTable.DecodeString(127927)
            ' This four-way tipo_Programa test recurs throughout the method. Because it uses Or
            ' rather than OrElse, all four Contains calls always run. When any of them matches, an
            ' extra fragment is added here, and the same test later decides whether field 15282 is
            ' read.
            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                consulta &= StringTable.DecodeString(128556)
            End If

            ' The inner query is keyed on the outer row's field 8320, concatenated straight into
            ' the text.
            consulta = consulta & StringTable.DecodeString(128641) & Datos.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(128997)
            If tiendaSel <> "" Then consulta &= StringTable.DecodeString(129044) & tiendaSel & StringTable.DecodeString(1098)

            Datos2 = MainDatabase.ConsultaBD(consulta)
            While Datos2.Read
                ' Each inner row becomes one report row, and the outer row's values are copied
                ' into every one of them.
                Fila = data.NewRow

                Fila(StringTable.DecodeString(5774)) = Datos.Item(StringTable.DecodeString(7878))
                ' Columns 4360 and 5787 both start from the same outer field; only 5787 may be
                ' extended just below.
                Fila(StringTable.DecodeString(4360)) = Datos.Item(StringTable.DecodeString(7899))
                Fila(StringTable.DecodeString(5787)) = Datos.Item(StringTable.DecodeString(7899))
                ' In this pass, either flag appends the same fixed fragment. The second pass
                ' instead picks between two fragments depending on FacturasPeruChile.
                If FacturasPeruChile Or Doblenumeracion Then
                    Fila(StringTable.DecodeString(5787)) = Fila(StringTable.DecodeString(5787)) & StringTable.DecodeString(129113)
                End If
                ' Say field 98809 is empty or DBNull: GetCodeById on Database (not MainDatabase)
                ' is tried. If that returns a non-empty string, it goes to column 129118;
                ' otherwise field 98782, or "" when that is DBNull, goes there. If 98809 has text,
                ' column 5802 gets field 129131 instead and 129118 is left unset.
                Dim Codigos As String = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98809))), "", Datos2.Item(StringTable.DecodeString(98809)))
                If Codigos.Length = 0 Then
                    Codigos = DbLookups.GetCodeById(Database, Datos2.Item(StringTable.DecodeString(15234)))
                    If Codigos.Length > 0 Then
                        Fila(StringTable.DecodeString(129118)) = Codigos
                    Else
                        Codigos = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98782))), "", Datos2.Item(StringTable.DecodeString(98782)))
                        Fila(StringTable.DecodeString(129118)) = Codigos
                    End If
                Else
                    Fila(StringTable.DecodeString(5802)) = Datos2.Item(StringTable.DecodeString(129131))
                End If
                Fila(StringTable.DecodeString(37425)) = Datos2.Item(StringTable.DecodeString(85374))
                Fila(StringTable.DecodeString(1835)) = Datos2.Item(StringTable.DecodeString(15234))

                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                    ' This column is filled only under the tipo_Programa condition and stays empty
                    ' for other program types.
                    Fila(StringTable.DecodeString(129156)) = Datos2.Item(StringTable.DecodeString(15282))
                End If

                ' The inner field 15158 is written both here and to column 129171 further down,
                ' and it is also the multiplier in the sumaTotalEntregas sums.
                Fila(StringTable.DecodeString(84199)) = Datos2.Item(StringTable.DecodeString(15158))
                Fila(StringTable.DecodeString(5830)) = Datos2.Item(StringTable.DecodeString(11984))
                Fila(StringTable.DecodeString(5868)) = Datos2.Item(StringTable.DecodeString(15182))
                ' Column 5881 starts with the outer field 7967 and can be overridden two lines
                ' below.
                Fila(StringTable.DecodeString(5881)) = Datos.Item(StringTable.DecodeString(7967))
                Dim tdescuento As Double = 0

                ' A DBNull value leaves tdescuento at 0, which makes the override condition below
                ' false.
                If Not IsDBNull(Datos.Item(StringTable.DecodeString(66968))) Then tdescuento = Datos.Item(StringTable.DecodeString(66968))
                ' Both operands are evaluated because And is used. For example, tdescuento 5 with
                ' outer status 0 triggers the override, while tdescuento 5 with status -1 does
                ' not.
                If tdescuento > 0 And Datos.Item(StringTable.DecodeString(8083)) > -1 Then
                    Fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
                Fila(StringTable.DecodeString(4456)) = Datos.Item(StringTable.DecodeString(8083))
                Fila(StringTable.DecodeString(129171)) = Datos2.Item(StringTable.DecodeString(15158))
                Fila(StringTable.DecodeString(89357)) = Datos2.Item(StringTable.DecodeString(84218))

                ' Both branches keep column 4404 plus column 5894 equal to column 5913. With
                ' impuestoincluido, amount 121 and parts 15 and 6 give 100, 21 and 121. Without
                ' it, amount 100 with the same parts gives 100, 21 and 121.
                If impuestoincluido Then
                    Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138)) - (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                    Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                    Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138))
                Else
                    Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138))
                    Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                    Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138)) + (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                End If
                ' The raw field 8138 is added whichever branch ran above. Under impuestoincluido,
                ' the sum therefore includes the two added parts.
                sumaTotalDescuento = sumaTotalDescuento + Datos2.Item(StringTable.DecodeString(8138))

                ' Under the tipo_Programa condition, the unit amount comes from GetAmountByFilter
                ' for the row's id and field 15282. If that field is DBNull, a fixed decoded
                ' fragment is passed instead. Otherwise field 98899 is used. Either way the amount
                ' is multiplied by 15158; for example, 2.5 times 4 adds 10.
                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                    sumaTotalEntregas = sumaTotalEntregas + (DbLookups.GetAmountByFilter(MainDatabase, Datos2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Datos2.Item(StringTable.DecodeString(15282)))) * Datos2.Item(StringTable.DecodeString(15158)))
                Else
                    sumaTotalEntregas = sumaTotalEntregas + (Datos2.Item(StringTable.DecodeString(98899)) * Datos2.Item(StringTable.DecodeString(15158)))
                End If

                ' The first two passes write the same marker pair to columns 1884 and 1912. The
                ' third and fourth passes write different pairs, so rows can be traced back to the
                ' pass that produced them.
                Fila(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                Fila(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                If Datos.Item(StringTable.DecodeString(8083)) = 4 Then
                    Fila(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & Datos2.Item(StringTable.DecodeString(11984))
                End If

                ' Rows.Add marks the row as Added, which is what lets Update at the end insert it.
                data.Rows.Add(Fila)

            End While
            ' The inner reader is closed after every outer row, before the next inner query opens
            ' a new one.
            Datos2.Close()
        End While

        Datos.Close()

        ' Second pass. It uses its own query fragments but the same row-building rules as the
        ' first pass, and its rows also count toward totalFacturas.
        consulta = StringTable.DecodeString(129192) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then consulta &= StringTable.DecodeString(130190) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(40483)
        consulta &= StringTable.DecodeString(130267)
        Datos = MainDatabase.ConsultaBD(consulta)
        While Datos.Read
            totalFacturas += 1
            consulta = StringTable.DecodeString(130338)
            If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                consulta &= StringTable.DecodeString(130988)
            End If
            consulta = consulta & StringTable.DecodeString(131077) & Datos.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(128997)
            If tiendaSel <> "" Then consulta &= StringTable.DecodeString(131441) & tiendaSel & StringTable.DecodeString(1098)
            Datos2 = MainDatabase.ConsultaBD(consulta)
            While Datos2.Read
                Fila = data.NewRow

                Fila(StringTable.DecodeString(5774)) = Datos.Item(StringTable.DecodeString(7878))
                Fila(StringTable.DecodeString(4360)) = Datos.Item(StringTable.DecodeString(7899))
                Fila(StringTable.DecodeString(5787)) = Datos.Item(StringTable.DecodeString(7899))
                If FacturasPeruChile Or Doblenumeracion Then
                    ' IIf evaluates both fragments but keeps 131514 when FacturasPeruChile is set.
                    ' Otherwise it keeps 131519, which is reached only through Doblenumeracion.
                    Fila(StringTable.DecodeString(5787)) = Fila(StringTable.DecodeString(5787)) & IIf(FacturasPeruChile, StringTable.DecodeString(131514), StringTable.DecodeString(131519))
                End If

                Dim Codigos As String = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98809))), "", Datos2.Item(StringTable.DecodeString(98809)))
                If Codigos.Length = 0 Then
                    Codigos = DbLookups.GetCodeById(Database, Datos2.Item(StringTable.DecodeString(15234)))
                    If Codigos.Length > 0 Then
                        Fila(StringTable.DecodeString(129118)) = Codigos
                    Else
                        Codigos = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98782))), "", Datos2.Item(StringTable.DecodeString(98782)))
                        Fila(StringTable.DecodeString(129118)) = Codigos
                    End If
                Else
                    Fila(StringTable.DecodeString(5802)) = Datos2.Item(StringTable.DecodeString(129131))
                End If

                Fila(StringTable.DecodeString(37425)) = Datos2.Item(StringTable.DecodeString(85374))
                Fila(StringTable.DecodeString(1835)) = Datos2.Item(StringTable.DecodeString(15234))

                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                    Fila(StringTable.DecodeString(129156)) = Datos2.Item(StringTable.DecodeString(15282))
                End If

                Fila(StringTable.DecodeString(84199)) = Datos2.Item(StringTable.DecodeString(15158))
                Fila(StringTable.DecodeString(5830)) = Datos2.Item(StringTable.DecodeString(11984))
                Fila(StringTable.DecodeString(5868)) = Datos2.Item(StringTable.DecodeString(15182))
                Fila(StringTable.DecodeString(5881)) = Datos.Item(StringTable.DecodeString(7967))
                Dim tdescuento As Double = 0

                If Not IsDBNull(Datos.Item(StringTable.DecodeString(66968))) Then tdescuento = Datos.Item(StringTable.DecodeString(66968))
                ' The discount override follows the same rule as the first pass: both a positive
                ' tdescuento and a status above -1 are required.
                If tdescuento > 0 And Datos.Item(StringTable.DecodeString(8083)) > -1 Then
                    Fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
                Fila(StringTable.DecodeString(4456)) = Datos.Item(StringTable.DecodeString(8083))
                Fila(StringTable.DecodeString(129171)) = Datos2.Item(StringTable.DecodeString(15158))
                Fila(StringTable.DecodeString(89357)) = Datos2.Item(StringTable.DecodeString(84218))

                If impuestoincluido Then
                    Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138)) - (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                    Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                    Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138))
                Else
                    Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138))
                    Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                    Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138)) + (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                End If

                ' The second pass's rows feed the same two running sums as the first pass.
                sumaTotalDescuento = sumaTotalDescuento + Datos2.Item(StringTable.DecodeString(8138))

                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                    sumaTotalEntregas = sumaTotalEntregas + (DbLookups.GetAmountByFilter(MainDatabase, Datos2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Datos2.Item(StringTable.DecodeString(15282)))) * Datos2.Item(StringTable.DecodeString(15158)))
                Else
                    sumaTotalEntregas = sumaTotalEntregas + (Datos2.Item(StringTable.DecodeString(98899)) * Datos2.Item(StringTable.DecodeString(15158)))
                End If

                ' This is the same marker pair as the first pass, so rows from the two passes
                ' cannot be told apart by these columns.
                Fila(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                Fila(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)

                If Datos.Item(StringTable.DecodeString(8083)) = 4 Then
                    Fila(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & Datos2.Item(StringTable.DecodeString(11984))
                End If
                data.Rows.Add(Fila)

            End While
            Datos2.Close()
        End While
        Datos.Close()

        ' The third pass runs only when List_Completo is set, and its outer rows still increment
        ' totalFacturas.
        If List_Completo Then
            consulta = StringTable.DecodeString(131524) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
            ' Here the tiendaSel filter uses a different set of fragments, and the closing
            ' fragment 15000 is the same one used by the fourth pass.
            If tiendaSel <> "" Then consulta &= StringTable.DecodeString(14844) & tiendaSel & StringTable.DecodeString(14941) & tiendaSel & StringTable.DecodeString(92826) & tiendaSel & StringTable.DecodeString(1098)
            consulta &= StringTable.DecodeString(15000)
            Datos = MainDatabase.ConsultaBD(consulta)
            While Datos.Read
                totalFacturas += 1
                consulta = StringTable.DecodeString(132780)
                If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                    consulta &= StringTable.DecodeString(133610)
                End If
                consulta = consulta & StringTable.DecodeString(133719) & Datos.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(128997)
                If tiendaSel <> "" Then consulta &= StringTable.DecodeString(134123) & tiendaSel & StringTable.DecodeString(1098)
                Datos2 = MainDatabase.ConsultaBD(consulta)
                While Datos2.Read
                    Fila = data.NewRow

                    ' Compared with the first two passes, this pass never appends to 5787, never
                    ' fills column 129156, and never applies the discount override to 5881.
                    Fila(StringTable.DecodeString(5774)) = Datos.Item(StringTable.DecodeString(7878))
                    Fila(StringTable.DecodeString(4360)) = Datos.Item(StringTable.DecodeString(7899))
                    Fila(StringTable.DecodeString(5787)) = Datos.Item(StringTable.DecodeString(7899))
                    Fila(StringTable.DecodeString(37425)) = Datos2.Item(StringTable.DecodeString(85374))
                    Fila(StringTable.DecodeString(1835)) = Datos2.Item(StringTable.DecodeString(15234))
                    Fila(StringTable.DecodeString(84199)) = Datos2.Item(StringTable.DecodeString(15158))
                    Fila(StringTable.DecodeString(5830)) = Datos2.Item(StringTable.DecodeString(11984))
                    Fila(StringTable.DecodeString(5868)) = Datos2.Item(StringTable.DecodeString(15182))
                    Fila(StringTable.DecodeString(5881)) = Datos.Item(StringTable.DecodeString(7967))
                    Fila(StringTable.DecodeString(4456)) = Datos.Item(StringTable.DecodeString(8083))
                    Fila(StringTable.DecodeString(129171)) = Datos2.Item(StringTable.DecodeString(15158))
                    Fila(StringTable.DecodeString(89357)) = Datos2.Item(StringTable.DecodeString(84218))

                    ' The same column rule as before holds: 4404 plus 5894 equals 5913, in both
                    ' branches.
                    If impuestoincluido Then
                        Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138)) - (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                        Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                        Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138))
                    Else
                        Fila(StringTable.DecodeString(4404)) = Datos2.Item(StringTable.DecodeString(8138))
                        Fila(StringTable.DecodeString(5894)) = Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168))
                        Fila(StringTable.DecodeString(5913)) = Datos2.Item(StringTable.DecodeString(8138)) + (Datos2.Item(StringTable.DecodeString(8151)) + Datos2.Item(StringTable.DecodeString(8168)))
                    End If

                    ' The code fallback is identical to the earlier passes. It simply runs after
                    ' the amounts here, which does not change the result because none of these
                    ' columns overlap.
                    Dim Codigos As String = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98809))), "", Datos2.Item(StringTable.DecodeString(98809)))
                    If Codigos.Length = 0 Then
                        Codigos = DbLookups.GetCodeById(Database, Datos2.Item(StringTable.DecodeString(15234)))
                        If Codigos.Length > 0 Then
                            Fila(StringTable.DecodeString(129118)) = Codigos
                        Else
                            Codigos = IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(98782))), "", Datos2.Item(StringTable.DecodeString(98782)))
                            Fila(StringTable.DecodeString(129118)) = Codigos
                        End If
                    Else
                        Fila(StringTable.DecodeString(5802)) = Datos2.Item(StringTable.DecodeString(129131))
                    End If

                    sumaTotalDescuento = sumaTotalDescuento + Datos2.Item(StringTable.DecodeString(8138))

                    If tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301)) Or tipo_Programa.Contains(StringTable.DecodeString(128541)) Then
                        sumaTotalEntregas = sumaTotalEntregas + (DbLookups.GetAmountByFilter(MainDatabase, Datos2.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(Datos2.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), Datos2.Item(StringTable.DecodeString(15282)))) * Datos2.Item(StringTable.DecodeString(15158)))
                    Else
                        sumaTotalEntregas = sumaTotalEntregas + (Datos2.Item(StringTable.DecodeString(98899)) * Datos2.Item(StringTable.DecodeString(15158)))
                    End If

                    If Datos.Item(StringTable.DecodeString(8083)) = 4 Then
                        Fila(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & Datos2.Item(StringTable.DecodeString(11984))
                    End If

                    ' A third marker pair identifies rows from this pass.
                    Fila(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                    Fila(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                    data.Rows.Add(Fila)

                End While
                Datos2.Close()
            End While
            Datos.Close()
        End If

        ' Fourth pass. It writes one row per outer row and runs no inner query. It neither
        ' increments totalFacturas nor adds to the running sums. Its tiendaSel filter is applied
        ' only when migracion is also set.
        consulta = StringTable.DecodeString(134216) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(20520)
        If migracion And tiendaSel <> "" Then consulta &= StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
        consulta &= StringTable.DecodeString(15000)
        Datos = MainDatabase.ConsultaBD(consulta)
        While Datos.Read
            Fila = data.NewRow
            Fila(StringTable.DecodeString(5774)) = Datos.Item(StringTable.DecodeString(7878))
            Fila(StringTable.DecodeString(4360)) = Datos.Item(StringTable.DecodeString(7899))
            Fila(StringTable.DecodeString(5787)) = Datos.Item(StringTable.DecodeString(7899))
            ' Column 5802 is set to an empty string here instead of the code logic used in the
            ' other passes.
            Fila(StringTable.DecodeString(5802)) = ""
            Fila(StringTable.DecodeString(5830)) = StringTable.DecodeString(20644)
            Fila(StringTable.DecodeString(5868)) = Datos.Item(StringTable.DecodeString(7950))
            Fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(20695)
            ' A status of -1 lies outside the greater-than -1 test used for the discount override
            ' in the earlier passes.
            Fila(StringTable.DecodeString(4456)) = -1
            ' The amount is stored negated. For example, a field value of 25 gives -25 in both
            ' 4404 and 5913, and with 5894 set to 0 the sum rule still holds: -25 plus 0 equals
            ' -25.
            Fila(StringTable.DecodeString(4404)) = -Datos.Item(StringTable.DecodeString(20724))
            Fila(StringTable.DecodeString(5894)) = 0
            Fila(StringTable.DecodeString(5913)) = -Datos.Item(StringTable.DecodeString(20724))
            Fila(StringTable.DecodeString(1884)) = StringTable.DecodeString(20759)
            Fila(StringTable.DecodeString(1912)) = StringTable.DecodeString(20764)
            data.Rows.Add(Fila)
        End While

        ' Single-value query. Cta_Cliente stays 0 when no row comes back or the field is DBNull.
        consulta = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then consulta &= StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        Datos = MainDatabase.ConsultaBD(consulta)
        If Datos.Read Then
            Cta_Cliente = IIf(IsDBNull(Datos.Item(StringTable.DecodeString(62499))), 0, Datos.Item(StringTable.DecodeString(62499)))
        End If
        Datos.Close()

        ' sumaTotalGastos is read the same way, with a default of 0 for no row or DBNull.
        consulta = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then consulta &= StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        Datos = MainDatabase.ConsultaBD(consulta)
        If Datos.Read Then
            sumaTotalGastos = IIf(IsDBNull(Datos.Item(StringTable.DecodeString(62499))), 0, Datos.Item(StringTable.DecodeString(62499)))
        End If

        ' Like sumatotal, sumaTotalPropinas is read only for a single-day range and otherwise
        ' stays 0.
        If Desde = Hasta Then
            consulta = StringTable.DecodeString(71985) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then consulta &= StringTable.DecodeString(69762) & tiendaSel & StringTable.DecodeString(1098)
            Datos = MainDatabase.ConsultaBD(consulta)
            If Datos.Read Then
                sumaTotalPropinas = IIf(IsDBNull(Datos.Item(StringTable.DecodeString(62499))), 0, Datos.Item(StringTable.DecodeString(62499)))
            End If
        End If

        ' Update sends only the rows added above through the generated InsertCommand. Any row
        ' added after this call would never reach conexionInformes.
        olddadap.Update(data)

        ' Replace converts each number to a string using the current culture and swaps one decoded
        ' fragment for another before it is appended to the statement. The same treatment is
        ' applied to every total below.
        bdInformes.GrabacionBD(StringTable.DecodeString(21795) & Replace(sumaTotalDescuento, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim xx As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(sumatotal, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' totalFacturas is a Long but goes through the same Replace call as the Double totals.
        bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(totalFacturas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(sumaTotalGastos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(21862) & Replace(sumaTotalEntregas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(Cta_Cliente, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' This header statement uses Emp_Nombre and espacio, and formats the dates with
        ' ToShortDateString in the current culture, unlike the queries, which use DateFormat.
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Emp_Nombre & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & Desde.ToShortDateString & StringTable.DecodeString(22313) & Hasta.ToShortDateString & StringTable.DecodeString(7637))

        ' When migracion is set, an extra statement carries tiendaSel.
        If migracion Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(2282) & tiendaSel & StringTable.DecodeString(1098))
        End If

        ' sumaImpuestos comes from its own query, with tiendaSel spliced in twice when it is
        ' non-empty, and defaults to 0 on no row or DBNull.
        consulta = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(61709)
        If tiendaSel <> "" Then consulta &= StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        Datos = MainDatabase.ConsultaBD(consulta)
        If Datos.Read Then
            sumaImpuestos = IIf(IsDBNull(Datos.Item(StringTable.DecodeString(61776))), 0, Datos.Item(StringTable.DecodeString(61776)))
        End If
        ' This fixed statement is issued before any of the conditional total lines below.
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(96030))
        ' Example: sumatotal 500, sumaImpuestos 50, sumaTotalGastos 20, sumaTotalPropinas 10,
        ' Cta_Cliente 30 and sumaTotalPagosACuenta 0 give -50 - 20 + 500 + 0 - 10 + 30 = 450.
        ' sumaTotalDescuento and sumaTotalEntregas do not enter this figure.
        Dim totalListado As Double = -sumaImpuestos - sumaTotalGastos + sumatotal + sumaTotalPagosACuenta - sumaTotalPropinas + Cta_Cliente
        ' Each of the following lines is written only when its value is above zero. Values added
        ' in totalListado share prefix 63458, and values subtracted share prefix 63149; each line
        ' then carries its own suffix.
        If sumaTotalPagosACuenta > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(sumaTotalPagosACuenta, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        End If
        If sumaImpuestos > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(sumaImpuestos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If
        If sumaTotalGastos > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(sumaTotalGastos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        End If
        If Cta_Cliente > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(Cta_Cliente, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        End If
        If sumatotal > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(sumatotal, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        End If
        If sumaTotalPropinas > 0 Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(sumaTotalPropinas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))
        End If
        ' The listing total is always written, even when it is zero or negative.
        xx = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(totalListado, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' When idiomaTrad differs from a fixed decoded value, a block of statements follows. Each
        ' one embeds the value DbLookups.GetOrCreateValue returns from MainDatabase for a decoded
        ' key. Their return values are either stored in xx or discarded, and none of them is
        ' checked.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(134374)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(134401) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(74483)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32579)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32673)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32761)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32975)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33077)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33191)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33397)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82141)) & StringTable.DecodeString(1098))
            ' These two statements also append a date: Desde here and Hasta on the next line, both
            ' in short-date form.
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(82168) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(134460)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33541) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(119085)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126634) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126752)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126693) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(134569)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126799) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(134596)) & StringTable.DecodeString(1098))
            xx = bdInformes.GrabacionBD(StringTable.DecodeString(126875) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(134613)) & StringTable.DecodeString(1098))
        End If

    End Sub
End Class
