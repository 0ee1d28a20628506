Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas

    ''' <summary>
    ''' Builds the temporary report table from up to four sales queries over the Desde to Hasta
    ''' range, all filtered by the same employee, supplier and store settings, and saves every added
    ''' row with a single adpTemporal.Update call once the queries have run. When idiomaTrad differs
    ''' from a fixed value, it then writes further records through bdInformes.
    ''' </summary>
    Sub CrearListadoProductosVendidosTallas()
        Dim sql As String = ""


        Dim nombre_empleado As String = ""

        ' A codEmpleado of -1 means no single employee was chosen, so a fixed text from
        ' StringTable is shown instead of nombreEmpleado; the same -1 test later decides whether
        ' each query gets an employee clause.
        If codEmpleado = -1 Then
            nombre_empleado = StringTable.DecodeString(198359)
        Else
            nombre_empleado = nombreEmpleado
        End If


        ' Runs a statement on bdInformes before the temporary table is touched and keeps the
        ' integer it returns in id_informe.
        Dim id_informe As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(121))

        '------- Rellenamos Temporal Informes
        Dim tblTemporal As New DataTable
        ' The adapter runs on conexionInformes, not on MainDatabase, so the rows built below go to
        ' the report database while the sales data is read from MainDatabase.
        Dim adpTemporal As OleDbDataAdapter = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cbTemporal As OleDbCommandBuilder = New OleDbCommandBuilder(adpTemporal)
        ' The command builder derives the INSERT from the adapter's select; passing True names its
        ' parameters after the columns. Rows added to tblTemporal are in the Added state, so the
        ' later Update inserts them.
        adpTemporal.InsertCommand = cbTemporal.GetInsertCommand(True)
        ' Filling first gives tblTemporal the column schema that NewRow needs, so this must come
        ' before any row is created.
        adpTemporal.Fill(tblTemporal)

        ' The date bounds are formatted with DateFormat and spliced into the text; the fragments
        ' around them must match that format for the range to filter correctly.
        sql = StringTable.DecodeString(203502) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(199482)

        If codEmpleado = -1 Then
            '
        Else
            ' codEmpleado is a number and is concatenated directly after the fragment; with -1 no
            ' employee clause is added.
            sql &= StringTable.DecodeString(199565) & codEmpleado
        End If

        If codProveedor = -1 Then
            '
        Else
            ' The supplier clause uses the same fragment as in the later queries and is skipped
            ' when codProveedor is -1.
            sql &= StringTable.DecodeString(98601) & codProveedor
        End If

        If Not tiendaSel = "" Then
            ' tiendaSel is inserted four times between fixed fragments; an empty tiendaSel adds no
            ' store clause at all.
            sql &= StringTable.DecodeString(83957) & tiendaSel & StringTable.DecodeString(199636) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
        End If

        ' The closing fragment is appended last, so every optional clause must be added before
        ' this line.
        sql = sql & StringTable.DecodeString(199711)


        Dim dr As OleDbDataReader
        ' Each row read becomes one new row in tblTemporal; nothing is written to the report
        ' database until the Update after the last loop.
        dr = MainDatabase.ConsultaBD(sql)
        While dr.Read()
            Dim fila As DataRow = tblTemporal.NewRow

            ' Strings.Left keeps at most 50 characters, so a 60-character name keeps its first 50
            ' and a shorter name is unchanged.
            Dim articulonombre As String = Strings.Left(dr(StringTable.DecodeString(11984)), 50)
            Dim codigo As Long = CLng(dr(StringTable.DecodeString(15234)))

            ' These defaults of -1, -1 and a fixed text stay in place unless the reader supplies
            ' the variant data checked below.
            fila(StringTable.DecodeString(37404)) = -1
            fila(StringTable.DecodeString(37425)) = -1
            fila(StringTable.DecodeString(204818)) = StringTable.DecodeString(7912)

            If Not IsDBNull(dr(StringTable.DecodeString(15282))) Then
                ' The variant path is taken only when that column is non-null and differs from a
                ' fixed text; otherwise codigo keeps the CLng value from the other column.
                If dr(StringTable.DecodeString(15282)) <> StringTable.DecodeString(15317) Then
                    ' The column value is converted implicitly to Long, replacing the code read
                    ' above.
                    codigo = dr(StringTable.DecodeString(15282))

                    ' Both columns must be non-null before they are copied and passed to
                    ' ConcatenateLookup; if either is null the row keeps the -1 defaults.
                    If Not IsDBNull(dr(StringTable.DecodeString(204833))) And Not IsDBNull(dr(StringTable.DecodeString(204844))) Then
                        fila(StringTable.DecodeString(37404)) = dr(StringTable.DecodeString(204833))
                        fila(StringTable.DecodeString(37425)) = dr(StringTable.DecodeString(204844))

                        ' ConcatenateLookup queries MainDatabase with the two values and its
                        ' result becomes the row's descriptive text.
                        fila(StringTable.DecodeString(204818)) = DbLookups.ConcatenateLookup(MainDatabase, dr(StringTable.DecodeString(204833)), dr(StringTable.DecodeString(204844)))
                    End If
                End If
            End If


            ' These header values repeat on every row of every query, so the report can show them
            ' from any row.
            fila(StringTable.DecodeString(40640)) = Emp_Nombre

            fila(StringTable.DecodeString(40655)) = espacio
            ' Only when migracion is set does this field get a fixed prefix followed by tiendaSel;
            ' otherwise it is left unset.
            If migracion Then
                fila(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            fila(StringTable.DecodeString(1944)) = Desde
            fila(StringTable.DecodeString(1957)) = Hasta

            fila(StringTable.DecodeString(5830)) = nombre_empleado

            fila(StringTable.DecodeString(199776)) = codigo
            fila(StringTable.DecodeString(1912)) = articulonombre
            fila(StringTable.DecodeString(84199)) = dr(StringTable.DecodeString(24847))
            ' When impuestoincluido is False, two columns are added, e.g. 100 and 21 give 121;
            ' when it is True, only the first column is used, giving 100.
            If Not impuestoincluido Then
                fila(StringTable.DecodeString(4404)) = dr(StringTable.DecodeString(8138)) + dr(StringTable.DecodeString(8151))
            Else
                fila(StringTable.DecodeString(4404)) = dr(StringTable.DecodeString(8138))
            End If

            ' Rows whose type column equals 4 are still listed, but their quantity and amount are
            ' forced to 0.
            If dr(StringTable.DecodeString(8083)) = 4 Then
                fila(StringTable.DecodeString(84199)) = 0
                fila(StringTable.DecodeString(4404)) = 0
            End If

            fila(StringTable.DecodeString(4360)) = dr(StringTable.DecodeString(15158))
            fila(StringTable.DecodeString(5802)) = dr(StringTable.DecodeString(199795))

            ' A fixed label is set first and replaced with another text only when
            ' FacturasPeruChile is set.
            fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(199814)


            If FacturasPeruChile Then
                fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(199827)
            End If


            tblTemporal.Rows.Add(fila)
        End While

        ' The second query uses its own fragments with the same filters; its rows are built like
        ' the first query's, apart from the label.
        sql = StringTable.DecodeString(204855) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(201026)

        If codEmpleado = -1 Then
            '
        Else
            sql &= StringTable.DecodeString(201113) & codEmpleado
        End If

        If codProveedor = -1 Then
            '
        Else
            sql &= StringTable.DecodeString(98601) & codProveedor
        End If

        If Not tiendaSel = "" Then
            sql &= StringTable.DecodeString(151784) & tiendaSel & StringTable.DecodeString(201188) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
        End If

        sql = sql & StringTable.DecodeString(201267)


        dr = MainDatabase.ConsultaBD(sql)
        While dr.Read()
            Dim fila As DataRow = tblTemporal.NewRow

            Dim articulonombre As String = Strings.Left(dr(StringTable.DecodeString(11984)), 50)
            Dim codigo As Long = CLng(dr(StringTable.DecodeString(15234)))

            fila(StringTable.DecodeString(37404)) = -1
            fila(StringTable.DecodeString(37425)) = -1
            fila(StringTable.DecodeString(204818)) = StringTable.DecodeString(7912)

            If Not IsDBNull(dr(StringTable.DecodeString(15282))) Then
                If dr(StringTable.DecodeString(15282)) <> StringTable.DecodeString(15317) Then
                    codigo = dr(StringTable.DecodeString(15282))

                    If Not IsDBNull(dr(StringTable.DecodeString(204833))) And Not IsDBNull(dr(StringTable.DecodeString(204844))) Then
                        fila(StringTable.DecodeString(37404)) = dr(StringTable.DecodeString(204833))
                        fila(StringTable.DecodeString(37425)) = dr(StringTable.DecodeString(204844))

                        fila(StringTable.DecodeString(204818)) = DbLookups.ConcatenateLookup(MainDatabase, dr(StringTable.DecodeString(204833)), dr(StringTable.DecodeString(204844)))
                    End If
                End If
            End If


            fila(StringTable.DecodeString(40640)) = Emp_Nombre

            fila(StringTable.DecodeString(40655)) = espacio
            If migracion Then
                fila(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            fila(StringTable.DecodeString(1944)) = Desde
            fila(StringTable.DecodeString(1957)) = Hasta

            fila(StringTable.DecodeString(5830)) = nombre_empleado

            fila(StringTable.DecodeString(199776)) = codigo
            fila(StringTable.DecodeString(1912)) = articulonombre
            fila(StringTable.DecodeString(84199)) = dr(StringTable.DecodeString(24847))
            If Not impuestoincluido Then
                fila(StringTable.DecodeString(4404)) = dr(StringTable.DecodeString(8138)) + dr(StringTable.DecodeString(8151))
            Else
                fila(StringTable.DecodeString(4404)) = dr(StringTable.DecodeString(8138))
            End If

            If dr(StringTable.DecodeString(8083)) = 4 Then
                fila(StringTable.DecodeString(84199)) = 0
                fila(StringTable.DecodeString(4404)) = 0
            End If

            fila(StringTable.DecodeString(4360)) = dr(StringTable.DecodeString(15158))
            fila(StringTable.DecodeString(5802)) = dr(StringTable.DecodeString(199795))

            fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(199814)

            ' IIf evaluates both texts and chooses between them on FacturasPeruChile; this
            ' replaces the label set on the line above.
            fila(StringTable.DecodeString(5881)) = IIf(FacturasPeruChile, StringTable.DecodeString(137075), StringTable.DecodeString(137128))

            tblTemporal.Rows.Add(fila)
        End While

        ' The third query runs only when List_Completo is set. Its rows skip the variant lookup
        ' and the -1 defaults, take code and name straight from the reader, and always use a
        ' single column for the amount, whatever impuestoincluido is.
        If List_Completo Then


            sql = StringTable.DecodeString(201336) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(202660)

            If Not tiendaSel = "" Then
                ' Here the store clause comes before the employee and supplier clauses, so the
                ' fragments used must fit this order rather than that of the first two queries.
                sql &= StringTable.DecodeString(202952) & tiendaSel & StringTable.DecodeString(203047) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
            End If

            If codEmpleado = -1 Then
                '
            Else
                sql &= StringTable.DecodeString(203146) & codEmpleado
            End If

            If codProveedor = -1 Then
                '
            Else
                sql &= StringTable.DecodeString(98601) & codProveedor
            End If

            ' As in the earlier queries, the closing fragment must come after every optional
            ' clause.
            sql = sql & StringTable.DecodeString(203241)


            dr = MainDatabase.ConsultaBD(sql)
            While dr.Read()
                Dim fila As DataRow = tblTemporal.NewRow

                fila(StringTable.DecodeString(40640)) = Emp_Nombre

                fila(StringTable.DecodeString(40655)) = espacio
                If migracion Then
                    fila(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                End If
                fila(StringTable.DecodeString(1944)) = Desde
                fila(StringTable.DecodeString(1957)) = Hasta
                fila(StringTable.DecodeString(5830)) = nombre_empleado
                fila(StringTable.DecodeString(199776)) = dr(StringTable.DecodeString(15234))
                fila(StringTable.DecodeString(1912)) = Strings.Left(dr(StringTable.DecodeString(11984)), 50)
                fila(StringTable.DecodeString(84199)) = dr(StringTable.DecodeString(24847))
                fila(StringTable.DecodeString(4404)) = dr(StringTable.DecodeString(8138))

                ' The same type value of 4 zeroes quantity and amount here as well.
                If dr(StringTable.DecodeString(8083)) = 4 Then
                    fila(StringTable.DecodeString(84199)) = 0
                    fila(StringTable.DecodeString(4404)) = 0
                End If

                fila(StringTable.DecodeString(4360)) = dr(StringTable.DecodeString(15158))
                fila(StringTable.DecodeString(5802)) = dr(StringTable.DecodeString(199795))


                fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(199814)

                tblTemporal.Rows.Add(fila)


            End While


        End If


        '---------------
        '============================================================================
        '---------------

        sql = StringTable.DecodeString(206235) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(207217)

        ' The fourth query always runs, whatever List_Completo is. It follows the third query's
        ' clause order: store, then employee, then supplier.
        If Not tiendaSel = "" Then
            sql &= StringTable.DecodeString(207296) & tiendaSel & StringTable.DecodeString(207363) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
        End If

        If codEmpleado = -1 Then
            '
        Else
            sql &= StringTable.DecodeString(207434) & codEmpleado
        End If

        If codProveedor = -1 Then
            '
        Else
            sql &= StringTable.DecodeString(98601) & codProveedor
        End If

        sql = sql & StringTable.DecodeString(207501)


        dr = MainDatabase.ConsultaBD(sql)
        ' Rows from this query are entered as negatives so that they subtract from report totals;
        ' quantity 2 and amount 30 become -2 and -30.
        While dr.Read()
            Dim fila As DataRow = tblTemporal.NewRow


            fila(StringTable.DecodeString(40640)) = Emp_Nombre

            fila(StringTable.DecodeString(40655)) = espacio
            If migracion Then
                fila(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            fila(StringTable.DecodeString(1944)) = Desde
            fila(StringTable.DecodeString(1957)) = Hasta

            fila(StringTable.DecodeString(5830)) = nombre_empleado

            fila(StringTable.DecodeString(199776)) = dr(StringTable.DecodeString(15234))
            ' The name gets a fixed prefix before the 50-character cut of the column value, so the
            ' stored text can be longer than 50 characters.
            fila(StringTable.DecodeString(1912)) = StringTable.DecodeString(207562) & Strings.Left(dr(StringTable.DecodeString(11984)), 50)
            fila(StringTable.DecodeString(84199)) = -dr(StringTable.DecodeString(24847))
            fila(StringTable.DecodeString(4404)) = -dr(StringTable.DecodeString(8138))
            ' This column is negated too, while the last column is copied unchanged.
            fila(StringTable.DecodeString(4360)) = -dr(StringTable.DecodeString(15158))
            fila(StringTable.DecodeString(5802)) = dr(StringTable.DecodeString(199795))

            fila(StringTable.DecodeString(5881)) = StringTable.DecodeString(207587)

            ' When the type column equals -1, the amount is set to 0 after negation, while the
            ' quantity stays negative.
            If dr(StringTable.DecodeString(8083)) = -1 Then
                fila(StringTable.DecodeString(4404)) = 0
            End If

            tblTemporal.Rows.Add(fila)
        End While


        '-------------
        adpTemporal.Update(tblTemporal)



        ' By this point every row has been inserted by the Update. When idiomaTrad differs from
        ' the fixed value, each statement below is built from a fixed prefix, a value that
        ' GetOrCreateValue reads or creates in MainDatabase, and a closing fragment.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            Dim idlang As Integer
            Dim idparam As Integer
            Dim idform As Integer
            Dim idlabel As Integer
            Dim idtooltip As Integer

            ' The value returned by this statement is kept in idlang; the following statements
            ' store their returned values in idparam, idform, idlabel and idtooltip.
            idlang = bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203330)) & StringTable.DecodeString(1098))
            idparam = bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203343)) & StringTable.DecodeString(1098))
            idparam = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203382)) & StringTable.DecodeString(1098))
            idparam = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203401)) & StringTable.DecodeString(1098))
            idparam = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203424)) & StringTable.DecodeString(1098))
            idform = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            idlabel = bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            idtooltip = bdInformes.GrabacionBD(StringTable.DecodeString(207612) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(207671)) & StringTable.DecodeString(1098))
            ' Desde and Hasta are written here with ToShortDateString, which follows the current
            ' culture, unlike the DateFormat pattern used in the queries above.
            bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString() & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString() & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126693) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203441)) & StringTable.DecodeString(1098))
        End If
    End Sub
End Class
