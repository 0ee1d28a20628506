Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas
    'SECCIÓN LISTADOS DE VENTAS SEPARADOS POR EMPLEADOS Y FECHA 
    Sub CrearListadoVentasxEmpleadoIndividualDetallado(ByVal desde As Date, ByVal hasta As Date, ByVal List_Completo As Boolean, ByVal tiendaSel As String, ByVal codEmpleado As Long, ByVal nombreEmpleado As String)
        ' Every query below reuses this one string and the single reader DRsql, so each block
        ' rebuilds cadena from scratch before it runs its query.
        Dim cadena As String = ""
        Dim DRsql As OleDbDataReader
        Dim TablaCompleta As New DataTable
        ' The adapter reads an existing table through conexionInformes. Filling TablaCompleta from
        ' it gives the DataTable the column schema that every later NewRow call relies on.
        Dim CommandBC_TC As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim objectCBBC_TC As New OleDbCommandBuilder(CommandBC_TC)
        ' The generated INSERT uses column names as parameter names, because the argument is True.
        ' At the end, Update sends each row added in this method through this command.
        CommandBC_TC.InsertCommand = objectCBBC_TC.GetInsertCommand(True)
        Dim resp1 As Integer
        ' Rows loaded by Fill are marked Unchanged, so the final Update does not send them again.
        ' The count returned here is not used before resp1 is overwritten.
        resp1 = CommandBC_TC.Fill(TablaCompleta)

        ''''''''Contado sin Devoluciones'''''''''''''''')

        cadena = StringTable.DecodeString(185174) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) &
                        StringTable.DecodeString(186390) & codEmpleado
        ' The store filter is appended only when tiendaSel is not empty. It inserts tiendaSel
        ' three times into the same clause. With an empty tiendaSel the query covers every store
        ' for this employee and date range.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(186467) & tiendaSel &
                            StringTable.DecodeString(40404) & tiendaSel & StringTable.DecodeString(186544) & tiendaSel & StringTable.DecodeString(1098)
        cadena = cadena & StringTable.DecodeString(7778)

        ' Each result row becomes one new row of TablaCompleta. Rows from every query that follows
        ' are appended to the same table in the order the queries run.
        DRsql = MainDatabase.ConsultaBD(cadena)
        Dim DatosCompleto As DataRow
        Do While DRsql.Read()
            DatosCompleto = TablaCompleta.NewRow
            ' nombreEmpleado is written into every row of every block as given. The employee name
            ' is not read from the database; only codEmpleado filters the queries.
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
            DatosCompleto.Item(StringTable.DecodeString(1754)) = DRsql.Item(StringTable.DecodeString(11984))
            ' The description starts as the raw reader value and is then replaced by a prefixed
            ' copy when the type column matches one of two values. The second test runs after the
            ' first, so its prefix wins if both match.
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29092) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29061) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            DatosCompleto.Item(StringTable.DecodeString(5802)) = DRsql.Item(StringTable.DecodeString(1767))
            DatosCompleto.Item(StringTable.DecodeString(186607)) = DRsql.Item(StringTable.DecodeString(23030))
            ' Rows whose column compares equal to 4 keep the three amount columns unset. They are
            ' still added to the table, so they appear with no figures.
            If DRsql.Item(StringTable.DecodeString(8083)) <> 4 Then
                ' When impuestoincluido is True, the reader amount is treated as the gross figure
                ' and the two added columns are split out of it. For example, amount 121 with
                ' parts 21 and 0 gives 100, 21 and 121.
                If impuestoincluido = True Then
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138)) - (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138))
                Else
                    ' When impuestoincluido is False, the reader amount is the base and the gross
                    ' is built by adding the two parts. For example, amount 100 with parts 21 and
                    ' 0 gives 100, 21 and 121.
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138))
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138)) + (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                End If
            End If

            ' The row is only attached to the table here. Nothing reaches the database until
            ' Update runs at the end of the method.
            TablaCompleta.Rows.Add(DatosCompleto)
        Loop

        ''''''''Contado  con Devoluciones'''''''''''''''')

        cadena = StringTable.DecodeString(186620) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(186906) & codEmpleado
        ' This store filter appends tiendaSel once. The first block appends it three times, so the
        ' two clauses differ in shape.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(40483)
        cadena = cadena & StringTable.DecodeString(187086)
        DRsql = MainDatabase.ConsultaBD(cadena)

        Do While DRsql.Read()
            ' Rows whose value column is DBNull are skipped entirely. Negating DBNull would fail,
            ' and such rows would add empty lines to the listing.
            If IsDBNull(DRsql.Item(StringTable.DecodeString(37752))) = False Then
                DatosCompleto = TablaCompleta.NewRow
                DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
                DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(180487)
                ' The value is stored negated in both the base and total columns, and the middle
                ' column is forced to 0. For example, a value of 15 gives -15, 0 and -15.
                DatosCompleto.Item(StringTable.DecodeString(5894)) = -(DRsql.Item(StringTable.DecodeString(37752)))
                DatosCompleto.Item(StringTable.DecodeString(4404)) = 0
                DatosCompleto.Item(StringTable.DecodeString(4360)) = -(DRsql.Item(StringTable.DecodeString(37752)))
                TablaCompleta.Rows.Add(DatosCompleto)
            End If
        Loop
        ''''''''Tickets sin Devoluciones'''''''''''''''')
        cadena = StringTable.DecodeString(187139) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) &
                        StringTable.DecodeString(188419) & codEmpleado
        ' This block uses the same three-times tiendaSel filter and the same row mapping as the
        ' first block. Only the decoded query text differs, so a change to one mapping usually has
        ' to be copied to the other.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(162143) & tiendaSel &
                            StringTable.DecodeString(162224) & tiendaSel & StringTable.DecodeString(186544) & tiendaSel & StringTable.DecodeString(1098)
        cadena = cadena & StringTable.DecodeString(130267)
        DRsql = MainDatabase.ConsultaBD(cadena)

        Do While DRsql.Read()

            DatosCompleto = TablaCompleta.NewRow
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
            DatosCompleto.Item(StringTable.DecodeString(1754)) = DRsql.Item(StringTable.DecodeString(11984))
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29092) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29061) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            DatosCompleto.Item(StringTable.DecodeString(5802)) = DRsql.Item(StringTable.DecodeString(1767))
            DatosCompleto.Item(StringTable.DecodeString(186607)) = DRsql.Item(StringTable.DecodeString(23030))
            ' The 4 test and the impuestoincluido split repeat those of the first block exactly.
            If DRsql.Item(StringTable.DecodeString(8083)) <> 4 Then
                If impuestoincluido = True Then
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138)) - (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138))
                Else
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138))
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138)) + (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                End If
            End If

            TablaCompleta.Rows.Add(DatosCompleto)
        Loop

        ''''''''Tickets  con Devoluciones'''''''''''''''')

        cadena = StringTable.DecodeString(188500) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) &
                        StringTable.DecodeString(188798) & codEmpleado
        ' The filter here appends tiendaSel only once. The closing text is the same one the second
        ' block uses.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(162143) & tiendaSel &
                            StringTable.DecodeString(40483)
        cadena = cadena & StringTable.DecodeString(187086)
        DRsql = MainDatabase.ConsultaBD(cadena)

        Do While DRsql.Read()
            ' The DBNull skip and the negated amounts match the second block. Rows with a value
            ' produce a base equal to the total and a middle column of 0.
            If IsDBNull(DRsql.Item(StringTable.DecodeString(37752))) = False Then
                DatosCompleto = TablaCompleta.NewRow
                DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
                DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(180487)
                DatosCompleto.Item(StringTable.DecodeString(5894)) = -(DRsql.Item(StringTable.DecodeString(37752)))
                DatosCompleto.Item(StringTable.DecodeString(4404)) = 0
                DatosCompleto.Item(StringTable.DecodeString(4360)) = -(DRsql.Item(StringTable.DecodeString(37752)))
                TablaCompleta.Rows.Add(DatosCompleto)
            End If
        Loop

        ' This extra query runs only when List_Completo is True. Otherwise its rows are left out
        ' and every other block runs unchanged.
        If List_Completo = True Then
            cadena = StringTable.DecodeString(188986) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                             Format(hasta, DateFormat) & StringTable.DecodeString(190766) & codEmpleado
            If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(45359) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel &
                                                 StringTable.DecodeString(18390) & tiendaSel & StringTable.DecodeString(1098)
            cadena = cadena & StringTable.DecodeString(190867)
            DRsql = MainDatabase.ConsultaBD(cadena)

            Do While DRsql.Read()

                DatosCompleto = TablaCompleta.NewRow
                DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
                DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
                DatosCompleto.Item(StringTable.DecodeString(1754)) = DRsql.Item(StringTable.DecodeString(11984))
                If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                    DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29092) & DRsql.Item(StringTable.DecodeString(11984))
                End If
                If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                    DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(29061) & DRsql.Item(StringTable.DecodeString(11984))
                End If
                DatosCompleto.Item(StringTable.DecodeString(5802)) = DRsql.Item(StringTable.DecodeString(1767))
                DatosCompleto.Item(StringTable.DecodeString(186607)) = DRsql.Item(StringTable.DecodeString(23030))
                If DRsql.Item(StringTable.DecodeString(8083)) <> 4 Then
                    If impuestoincluido = True Then
                        DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138)) - (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                        DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                        DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138))
                    Else
                        DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(8138))
                        DatosCompleto.Item(StringTable.DecodeString(4404)) = DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))
                        DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(8138)) + (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                    End If
                End If

                TablaCompleta.Rows.Add(DatosCompleto)
            Loop
        End If

        ' This text is appended before the optional store filter, unlike the other blocks where
        ' the fixed tail comes after the filter. Moving it would change where the tiendaSel clause
        ' lands in the query.
        cadena = StringTable.DecodeString(190958) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                             Format(hasta, DateFormat) & StringTable.DecodeString(192106) & codEmpleado
        cadena = cadena & StringTable.DecodeString(172754)
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(18254) & tiendaSel & StringTable.DecodeString(17133) & tiendaSel &
                                             StringTable.DecodeString(192179) & tiendaSel & StringTable.DecodeString(1098)
        cadena = cadena & StringTable.DecodeString(192252)
        DRsql = MainDatabase.ConsultaBD(cadena)

        Do While DRsql.Read()

            DatosCompleto = TablaCompleta.NewRow
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(7878))
            ' The description is always prefixed here, even when neither type test matches. A
            ' match replaces the prefix with a type-specific one.
            DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(192315) & DRsql.Item(StringTable.DecodeString(11984))
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(192328) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            If DRsql.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(192359) & DRsql.Item(StringTable.DecodeString(11984))
            End If
            DatosCompleto.Item(StringTable.DecodeString(5802)) = DRsql.Item(StringTable.DecodeString(1767))
            DatosCompleto.Item(StringTable.DecodeString(186607)) = DRsql.Item(StringTable.DecodeString(23030))
            ' Every amount in this block is the negation of the figure the first block would
            ' compute for the same reader values.
            If DRsql.Item(StringTable.DecodeString(8083)) <> 4 Then
                If impuestoincluido = True Then
                    ' For example, with impuestoincluido True, amount 121 and parts 21 and 0, this
                    ' gives base -100, middle -21 and total -121.
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = -(DRsql.Item(StringTable.DecodeString(8138)) - (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168))))
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = -(DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = -(DRsql.Item(StringTable.DecodeString(8138)))
                Else
                    DatosCompleto.Item(StringTable.DecodeString(5894)) = -(DRsql.Item(StringTable.DecodeString(8138)))
                    ' Subtracting both parts one after the other equals negating their sum. For
                    ' example, amount 100 with parts 21 and 0 gives -21 here and -121 for the
                    ' total.
                    DatosCompleto.Item(StringTable.DecodeString(4404)) = -DRsql.Item(StringTable.DecodeString(8151)) - DRsql.Item(StringTable.DecodeString(8168))
                    DatosCompleto.Item(StringTable.DecodeString(4360)) = -DRsql.Item(StringTable.DecodeString(8138)) - (DRsql.Item(StringTable.DecodeString(8151)) + DRsql.Item(StringTable.DecodeString(8168)))
                End If
            End If

            TablaCompleta.Rows.Add(DatosCompleto)
        Loop

        'DEVOLUCIONES

        cadena = StringTable.DecodeString(192398) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                         Format(hasta, DateFormat) & StringTable.DecodeString(182601) & codEmpleado
        ' These last three queries read a date from a different column and append no fixed closing
        ' text after the store filter.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(182642) & tiendaSel & StringTable.DecodeString(1098)
        DRsql = MainDatabase.ConsultaBD(cadena)

        Do While DRsql.Read()

            DatosCompleto = TablaCompleta.NewRow
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(1726))
            DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(9707)
            ' Only the total column carries the amount, negated. The other two are 0, so a value
            ' of 30 shows as 0, 0 and -30.
            DatosCompleto.Item(StringTable.DecodeString(4360)) = -(DRsql.Item(StringTable.DecodeString(5958)))
            DatosCompleto.Item(StringTable.DecodeString(4404)) = 0
            DatosCompleto.Item(StringTable.DecodeString(5894)) = 0
            TablaCompleta.Rows.Add(DatosCompleto)

        Loop

        cadena = StringTable.DecodeString(192642) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                              Format(hasta, DateFormat) & StringTable.DecodeString(183217) & codEmpleado
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(16855) & tiendaSel & StringTable.DecodeString(1098)
        DRsql = MainDatabase.ConsultaBD(cadena)
        Do While DRsql.Read()

            DatosCompleto = TablaCompleta.NewRow
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(1726))
            DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(183325) & DRsql.Item(StringTable.DecodeString(18604))
            DatosCompleto.Item(StringTable.DecodeString(5802)) = DRsql.Item(StringTable.DecodeString(17215))
            ' This block keeps the amount positive and copies it into both the total and base
            ' columns, with the middle column at 0.
            DatosCompleto.Item(StringTable.DecodeString(4360)) = DRsql.Item(StringTable.DecodeString(5958))
            DatosCompleto.Item(StringTable.DecodeString(4404)) = 0
            DatosCompleto.Item(StringTable.DecodeString(5894)) = DRsql.Item(StringTable.DecodeString(5958))
            TablaCompleta.Rows.Add(DatosCompleto)

        Loop

        cadena = StringTable.DecodeString(183374) & Format(desde, DateFormat) & StringTable.DecodeString(1021) &
                         Format(hasta, DateFormat) & StringTable.DecodeString(182601) & codEmpleado
        ' The negated amount goes into both the base and total columns. This block also copies one
        ' extra reader column into the row.
        If tiendaSel <> "" Then cadena = cadena & StringTable.DecodeString(62642) & tiendaSel & StringTable.DecodeString(1098)
        DRsql = MainDatabase.ConsultaBD(cadena)
        Do While DRsql.Read()
            DatosCompleto = TablaCompleta.NewRow
            DatosCompleto.Item(StringTable.DecodeString(1912)) = nombreEmpleado
            DatosCompleto.Item(StringTable.DecodeString(5774)) = DRsql.Item(StringTable.DecodeString(1726))
            DatosCompleto.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(193344) & DRsql.Item(StringTable.DecodeString(1822))
            DatosCompleto.Item(StringTable.DecodeString(5894)) = -(DRsql.Item(StringTable.DecodeString(5958)))
            DatosCompleto.Item(StringTable.DecodeString(4404)) = 0
            DatosCompleto.Item(StringTable.DecodeString(4360)) = -(DRsql.Item(StringTable.DecodeString(5958)))
            DatosCompleto.Item(StringTable.DecodeString(186607)) = DRsql.Item(StringTable.DecodeString(23030))
            TablaCompleta.Rows.Add(DatosCompleto)
        Loop

        ' Update inserts every row added since Fill, through the generated InsertCommand. Because
        ' it runs once at the end, a failure in any earlier query leaves no rows written by this
        ' call.
        resp1 = CommandBC_TC.Update(TablaCompleta)

    End Sub

End Class
