' Builds one employee's sales listing for a date range. It runs a fixed sequence of queries
' through MainDatabase.ConsultaBD and turns each result row into a new row of a report table
' loaded from conexionInformes. Every query splices in the dates (formatted with DateFormat) and
' codEmpleado, and can add a store filter. Each added row carries nombreEmpleado, a label chosen
' from a type code, a description, a quantity and an amount. Some sections copy those values and
' others negate them. All sections share dtgTotal, strSql and dtReader, and the rows are written
' back only by the single adapter Update at the end.
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas

    ''' <summary>
    ''' List_Completo decides only whether the third query section runs; every other section runs
    ''' regardless. An empty tiendaSel skips all store filters. nombreEmpleado is copied as-is into
    ''' every row, so it must match the employee that codEmpleado selects.
    ''' </summary>
    Public Sub CrearListadoVentasxEmpleadoIndividualTotalizado(desde As Date, hasta As Date, List_Completo As Boolean, tiendaSel As String, codEmpleado As Long, nombreEmpleado As String)

        Dim strSql As String = ""
        Dim dtReader As OleDbDataReader

        Dim dtgTotal As New DataTable
        ' Fill loads the target table's columns and current rows into dtgTotal. The new rows below
        ' are created from this schema, so the column names used later must exist in that query's
        ' result.
        Dim adapT As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cbuilder As New OleDb.OleDbCommandBuilder(adapT)
        ' The command builder derives an INSERT from the adapter's select. Passing True makes it
        ' name its parameters after the columns, and the final Update relies on this command.
        adapT.InsertCommand = cbuilder.GetInsertCommand(True)
        ' Fill accepts changes by default, so the loaded rows stay Unchanged and are not
        ' re-inserted by the final Update. Only rows added in this method are written.
        adapT.Fill(dtgTotal)

        ' The store name is spliced into the query text inside single-quoted literals. Doubling
        ' any apostrophe keeps a name such as O'Neil from ending the literal early.
        If tiendaSel <> "" Then tiendaSel = tiendaSel.Replace("'", "''")

        'pagadas al contado y con datáfono
        strSql = StringTable.DecodeString(173895) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(174724)
        ' When impuestoincluido is False, a different query head replaces the one just built. The
        ' date range, employee code and tail fragment are spliced in exactly as in the default
        ' query.
        If impuestoincluido = False Then
            strSql = StringTable.DecodeString(174791) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(174724)
        End If
        ' The store filter is inserted twice, so tiendaSel is compared in two places. It must come
        ' before the closing fragment appended next.
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(40404) & tiendaSel & StringTable.DecodeString(1098)
        End If
        ' The closing fragment is appended last, after the optional store filter, so that clause
        ' lands inside the query's condition.
        strSql = strSql & StringTable.DecodeString(175637)
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim F As DataRow
        While dtReader.Read
            F = dtgTotal.NewRow
            F(StringTable.DecodeString(1912)) = nombreEmpleado
            ' The reader's type code picks the label for this row. Three codes share one label,
            ' and so do three others. A code that matches no Case leaves the label column at its
            ' default rather than raising an error.
            Select Case dtReader(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    F(StringTable.DecodeString(1884)) = StringTable.DecodeString(126858)
                Case StringTable.DecodeString(15279) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(134596)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(175997)
                Case StringTable.DecodeString(15337) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(176012)
                Case StringTable.DecodeString(29012) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(176029)
                Case StringTable.DecodeString(29023) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(176058)
                Case StringTable.DecodeString(18693) : F(StringTable.DecodeString(1884)) = StringTable.DecodeString(176099)
            End Select
            ' The description starts as the reader's value. For two particular type codes, the two
            ' lines below overwrite it with a fixed prefix followed by the same value.
            F(StringTable.DecodeString(1754)) = dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then F(StringTable.DecodeString(1754)) = StringTable.DecodeString(176134) & dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then F(StringTable.DecodeString(1754)) = StringTable.DecodeString(176155) & dtReader(StringTable.DecodeString(11984))
            ' Quantity and amount are copied unchanged, so rows from this section and the next two
            ' add positive values to the listing.
            F(StringTable.DecodeString(4360)) = dtReader(StringTable.DecodeString(176166))
            F(StringTable.DecodeString(4404)) = dtReader(StringTable.DecodeString(176199))
            dtgTotal.Rows.Add(F)
        End While
        ' Each reader is closed before strSql and dtReader are reused for the next query. If a
        ' query throws, no rows reach the store, because Update only runs at the end.
        dtReader.Close()

        'venta al detalle de pagadas al contado con datáfono
        strSql = StringTable.DecodeString(176226) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(177052)
        ' This second section follows the same pattern as the first: a different head when
        ' impuestoincluido is False, the store filter spliced twice, and a closing fragment. Its
        ' rows are mapped with the same Case table and sign.
        If impuestoincluido = False Then
            strSql = StringTable.DecodeString(177123) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(177052)
        End If
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(42547) & tiendaSel & StringTable.DecodeString(42628) & tiendaSel & StringTable.DecodeString(1098)
        End If
        strSql = strSql & StringTable.DecodeString(178017)
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim P As DataRow
        While dtReader.Read
            P = dtgTotal.NewRow
            P(StringTable.DecodeString(1912)) = nombreEmpleado
            Select Case dtReader(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    P(StringTable.DecodeString(1884)) = StringTable.DecodeString(126858)
                Case StringTable.DecodeString(15279) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(134596)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(175997)
                Case StringTable.DecodeString(15337) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176012)
                Case StringTable.DecodeString(29012) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176029)
                Case StringTable.DecodeString(29023) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176058)
                Case StringTable.DecodeString(18693) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176099)
            End Select
            P(StringTable.DecodeString(1754)) = dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then P(StringTable.DecodeString(1754)) = StringTable.DecodeString(176134) & dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then P(StringTable.DecodeString(1754)) = StringTable.DecodeString(176155) & dtReader(StringTable.DecodeString(11984))
            P(StringTable.DecodeString(4360)) = dtReader(StringTable.DecodeString(176166))
            P(StringTable.DecodeString(4404)) = dtReader(StringTable.DecodeString(176199))
            dtgTotal.Rows.Add(P)
        End While
        dtReader.Close()
        ' This section runs only when List_Completo is True. It has no impuestoincluido variant,
        ' so the same query is used whatever that setting is.
        If List_Completo = True Then
            'pagadas con efectos
            strSql = StringTable.DecodeString(178397) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(179625)
            If tiendaSel <> "" Then
                strSql = strSql & StringTable.DecodeString(179716) & tiendaSel & StringTable.DecodeString(179817) & tiendaSel & StringTable.DecodeString(1098)
            End If
            strSql = strSql & StringTable.DecodeString(179920)
            dtReader = MainDatabase.ConsultaBD(strSql)
            While dtReader.Read
                P = dtgTotal.NewRow
                P(StringTable.DecodeString(1912)) = nombreEmpleado
                Select Case dtReader(StringTable.DecodeString(15247))
                    Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                        P(StringTable.DecodeString(1884)) = StringTable.DecodeString(126858)
                    Case StringTable.DecodeString(15279) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(134596)
                    Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(175997)
                    Case StringTable.DecodeString(15337) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176012)
                    Case StringTable.DecodeString(29012) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176029)
                    Case StringTable.DecodeString(29023) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176058)
                    Case StringTable.DecodeString(18693) : P(StringTable.DecodeString(1884)) = StringTable.DecodeString(176099)
                End Select
                P(StringTable.DecodeString(1754)) = dtReader(StringTable.DecodeString(11984))
                If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then P(StringTable.DecodeString(1754)) = StringTable.DecodeString(176134) & dtReader(StringTable.DecodeString(11984))
                If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then P(StringTable.DecodeString(1754)) = StringTable.DecodeString(176155) & dtReader(StringTable.DecodeString(11984))
                P(StringTable.DecodeString(4360)) = dtReader(StringTable.DecodeString(176166))
                P(StringTable.DecodeString(4404)) = dtReader(StringTable.DecodeString(176199))
                P(StringTable.DecodeString(4404)) = dtReader(StringTable.DecodeString(176199))
                dtgTotal.Rows.Add(P)
            End While
            dtReader.Close()
        End If
        'Cobros de deudas
        strSql = StringTable.DecodeString(68922) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(180400) & codEmpleado
        ' The debt query has no closing fragment. When tiendaSel is empty, the string ends right
        ' after the employee code.
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(40483)
        End If
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim R As DataRow
        While dtReader.Read
            ' A reader row whose amount column is DBNull produces no listing row at all. The IIf
            ' fallback to 0 below is therefore reached only with a non-null value.
            If Not IsDBNull(dtReader(StringTable.DecodeString(37752))) Then
                R = dtgTotal.NewRow
                R(StringTable.DecodeString(1912)) = nombreEmpleado
                R(StringTable.DecodeString(1884)) = StringTable.DecodeString(180487)
                R(StringTable.DecodeString(1754)) = ""
                ' Debt rows are counted as one unit with no description. The amount takes the
                ' opposite sign of the reader value; for example, a value of 40 is stored as -40.
                R(StringTable.DecodeString(4360)) = 1
                R(StringTable.DecodeString(4404)) = -IIf(IsDBNull(dtReader(StringTable.DecodeString(37752))), 0, dtReader(StringTable.DecodeString(37752)))
                dtgTotal.Rows.Add(R)
            End If
        End While
        dtReader.Close()
        '
        ' AÑADIMOS LOS PAGOS DE DEUDAS O PREDEUDAS DESDE EL LISTADO DE CAJA
        '
        strSql = StringTable.DecodeString(180538) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(180800) & codEmpleado
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(42547) & tiendaSel & StringTable.DecodeString(40483)
        End If
        ' This second debt query fills rows exactly like the previous loop: quantity 1, an empty
        ' description, and the negated non-null amount.
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim L As DataRow
        While dtReader.Read
            If Not IsDBNull(dtReader(StringTable.DecodeString(37752))) Then
                L = dtgTotal.NewRow
                L(StringTable.DecodeString(1912)) = nombreEmpleado
                L(StringTable.DecodeString(1884)) = StringTable.DecodeString(180487)
                L(StringTable.DecodeString(1754)) = ""
                L(StringTable.DecodeString(4360)) = 1
                L(StringTable.DecodeString(4404)) = -IIf(IsDBNull(dtReader(StringTable.DecodeString(37752))), 0, dtReader(StringTable.DecodeString(37752)))
                dtgTotal.Rows.Add(L)
            End If
        End While
        dtReader.Close()

        ' This section is built from two head fragments plus the optional store filter and a
        ' closing fragment. Its Case table maps the same type codes as the sales sections but to a
        ' separate set of labels.
        strSql = StringTable.DecodeString(180891) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(174677) & codEmpleado & StringTable.DecodeString(181625)
        strSql = strSql & StringTable.DecodeString(181688)
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(18254) & tiendaSel & StringTable.DecodeString(43867) & tiendaSel & StringTable.DecodeString(1098)
        End If
        strSql = strSql & StringTable.DecodeString(181753)
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim S As DataRow
        While dtReader.Read
            S = dtgTotal.NewRow
            S(StringTable.DecodeString(1912)) = nombreEmpleado
            Select Case dtReader(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182093)
                Case StringTable.DecodeString(15279) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182120)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182147)
                Case StringTable.DecodeString(15337) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182172)
                Case StringTable.DecodeString(29012) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182199)
                Case StringTable.DecodeString(29023) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182238)
                Case StringTable.DecodeString(18693) : S(StringTable.DecodeString(1884)) = StringTable.DecodeString(182289)
            End Select
            S(StringTable.DecodeString(182334)) = dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then S(StringTable.DecodeString(1754)) = StringTable.DecodeString(182349) & dtReader(StringTable.DecodeString(11984))
            If dtReader(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then S(StringTable.DecodeString(1754)) = StringTable.DecodeString(182380) & dtReader(StringTable.DecodeString(11984))
            ' Quantity and amount are both negated. A reader row with quantity 2 and amount 15.5
            ' becomes -2 and -15.5, the opposite sign of the sales rows above.
            S(StringTable.DecodeString(4360)) = -dtReader(StringTable.DecodeString(176166))
            S(StringTable.DecodeString(4404)) = -dtReader(StringTable.DecodeString(176199))
            dtgTotal.Rows.Add(S)
        End While
        dtReader.Close()

        ' Each reader row here becomes one row with a fixed label. Its description wraps the
        ' reader's identifier between two fixed fragments.
        strSql = StringTable.DecodeString(182401) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(182601) & codEmpleado
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(182642) & tiendaSel & StringTable.DecodeString(1098)
        End If
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim T As DataRow
        While dtReader.Read
            T = dtgTotal.NewRow
            T(StringTable.DecodeString(1912)) = nombreEmpleado
            T(StringTable.DecodeString(1884)) = StringTable.DecodeString(182713)
            T(StringTable.DecodeString(1754)) = StringTable.DecodeString(182746) & dtReader(StringTable.DecodeString(18604)) & StringTable.DecodeString(66956)
            ' Quantity is fixed at -1 and the amount is the negated reader value, so a value of 30
            ' is stored as -30.
            T(StringTable.DecodeString(4360)) = -1
            T(StringTable.DecodeString(4404)) = -dtReader(StringTable.DecodeString(5958))
            dtgTotal.Rows.Add(T)
        End While
        dtReader.Close()

        ' Unlike the neighbouring sections, this one keeps the reader's sign. Quantity is 1 and
        ' the amount is copied unchanged, so a value of 30 stays 30.
        strSql = StringTable.DecodeString(182801) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(183217) & codEmpleado
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(16855) & tiendaSel & StringTable.DecodeString(1098)
        End If
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim U As DataRow
        While dtReader.Read
            U = dtgTotal.NewRow
            U(StringTable.DecodeString(1912)) = nombreEmpleado
            U(StringTable.DecodeString(1884)) = StringTable.DecodeString(183282)
            U(StringTable.DecodeString(1754)) = StringTable.DecodeString(183325) & dtReader(StringTable.DecodeString(18604))
            U(StringTable.DecodeString(4360)) = 1
            U(StringTable.DecodeString(4404)) = dtReader(StringTable.DecodeString(5958))
            dtgTotal.Rows.Add(U)
        End While
        dtReader.Close()

        ' This last query shares its middle fragment with the section above, but has its own head
        ' and store filter fragment.
        strSql = StringTable.DecodeString(183374) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(182601) & codEmpleado
        If tiendaSel <> "" Then
            strSql = strSql & StringTable.DecodeString(62642) & tiendaSel & StringTable.DecodeString(1098)
        End If
        dtReader = MainDatabase.ConsultaBD(strSql)
        Dim V As DataRow
        While dtReader.Read
            V = dtgTotal.NewRow
            V(StringTable.DecodeString(1912)) = nombreEmpleado
            V(StringTable.DecodeString(1884)) = StringTable.DecodeString(71710)
            ' As in the other negated sections, quantity is -1 and the amount is the reader value
            ' with its sign flipped.
            V(StringTable.DecodeString(4360)) = -1
            V(StringTable.DecodeString(4404)) = -dtReader(StringTable.DecodeString(5958))
            dtgTotal.Rows.Add(V)
        End While
        dtReader.Close()

        ' Update sends every row added above through the INSERT built by the command builder. Rows
        ' from all sections are written in one pass, only after every query has finished.
        adapT.Update(dtgTotal)

    End Sub

End Class
