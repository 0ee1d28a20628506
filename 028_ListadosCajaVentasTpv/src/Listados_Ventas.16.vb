Imports System.Data.SqlClient
Imports Utilidades.Varios
Imports Utilidades.ComprobacionBD
Imports CajaData

Partial Public Class Listados_Ventas

    ''' <summary>
    ''' Fills the report store for an hour-based listing over the range Desde to Hasta. Rows from up
    ''' to four queries on MainDatabase are appended to a DataTable loaded through conexionInformes,
    ''' and one Update call inserts them all. After that it reads several single-value totals,
    ''' combines them into Sumas and writes them. Further label statements follow when idiomaTrad
    ''' differs from a fixed value.
    ''' </summary>
    Sub CrearListadoVentasXHoras()

        Dim condicion As String = ""
        ' One reader variable is reused for every query in the method; each ConsultaBD call
        ' replaces the previous reader before the next loop or single Read.
        Dim Preguntando As OleDb.OleDbDataReader

        ' These totals start at zero, so a query that returns no row, or a branch that is skipped,
        ' leaves its term out of Sumas without extra checks.
        Dim Entradas As Double = 0
        Dim Salidas As Double = 0
        Dim VentaEmp As Double = 0
        Dim EntTotal As Double = 0
        Dim SaliTotal As Double = 0

        Dim fila As Integer
        ' Runs a statement on the report store before the table is loaded, so the Fill below sees
        ' whatever state that statement leaves.
        fila = bdInformes.GrabacionBD(StringTable.DecodeString(121))
        Dim Tabla_Datos As New DataTable
        ' The adapter's select text defines the table schema; the command builder derives the
        ' insert command from it, and GetInsertCommand(True) names parameters after the source
        ' columns.
        Dim Adaptador_Datos As New OleDb.OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim caja_datos As New OleDb.OleDbCommandBuilder(Adaptador_Datos)
        Adaptador_Datos.InsertCommand = caja_datos.GetInsertCommand(True)
        ' Fill loads the schema and any existing rows; only rows added afterwards are in the Added
        ' state and reach the insert command during Update.
        Dim filas As Int32 = Adaptador_Datos.Fill(Tabla_Datos)
        Dim Fila_Datos As DataRow

        ' The condition is built by concatenation, with fixed fragments around Desde and Hasta
        ' formatted with DateFormat, so the date text must be in a form the database accepts.
        condicion = StringTable.DecodeString(195787) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)

        ' An empty tiendaSel means no store filter; otherwise the value is spliced between two
        ' fixed fragments. The same pattern repeats for every later query.
        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)
        While Preguntando.Read
            ' Each reader row becomes one new table row, and the header columns repeat Emp_Nombre,
            ' espacio, Desde and Hasta on every row.
            Fila_Datos = Tabla_Datos.NewRow()
            ' This column is set, to a fixed prefix followed by tiendaSel, only when migracion is
            ' True; otherwise it keeps the new row's default.
            If migracion = True Then
                Fila_Datos(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            Fila_Datos(StringTable.DecodeString(40640)) = Emp_Nombre
            Fila_Datos(StringTable.DecodeString(40655)) = espacio
            Fila_Datos(StringTable.DecodeString(1944)) = Desde
            Fila_Datos(StringTable.DecodeString(1957)) = Hasta
            Fila_Datos(StringTable.DecodeString(5774)) = Preguntando(StringTable.DecodeString(7878))
            Fila_Datos(StringTable.DecodeString(1884)) = (Preguntando(StringTable.DecodeString(7899)))
            ' In this first block the suffix is appended only when FacturasPeruChile is True; the
            ' second block always appends one of two suffixes.
            If FacturasPeruChile = True Then
                Fila_Datos(StringTable.DecodeString(1884)) = Fila_Datos(StringTable.DecodeString(1884)) & StringTable.DecodeString(196283)
            End If
            ' The hour column is derived from the same source value that the next line stores
            ' unchanged; for a value of 14:35, Hour returns 14, so every record in that hour
            ' shares 14.
            Fila_Datos(StringTable.DecodeString(4456)) = Hour(CDate(Preguntando(StringTable.DecodeString(23030))))
            Fila_Datos(StringTable.DecodeString(186607)) = (Preguntando(StringTable.DecodeString(23030)))
            Fila_Datos(StringTable.DecodeString(1912)) = (Preguntando(StringTable.DecodeString(7967)))
            Fila_Datos(StringTable.DecodeString(4360)) = (Preguntando(StringTable.DecodeString(37752)))
            Fila_Datos(StringTable.DecodeString(4404)) = (Preguntando(StringTable.DecodeString(24847)))
            ' When the checked field equals 4, the amount column is overwritten with 0 after being
            ' copied, so such records still appear but add nothing to that column.
            If (Preguntando(StringTable.DecodeString(8083))) = 4 Then
                Fila_Datos(StringTable.DecodeString(4360)) = 0
            End If

            Tabla_Datos.Rows.Add(Fila_Datos)
        End While

        condicion = StringTable.DecodeString(196288) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)

        While Preguntando.Read
            Fila_Datos = Tabla_Datos.NewRow()
            If migracion = True Then
                Fila_Datos(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            Fila_Datos(StringTable.DecodeString(40640)) = Emp_Nombre
            Fila_Datos(StringTable.DecodeString(40655)) = espacio
            Fila_Datos(StringTable.DecodeString(1944)) = Desde
            Fila_Datos(StringTable.DecodeString(1957)) = Hasta
            Fila_Datos(StringTable.DecodeString(5774)) = Preguntando(StringTable.DecodeString(7878))
            Fila_Datos(StringTable.DecodeString(1884)) = (Preguntando(StringTable.DecodeString(7899)))

            ' Here the description always gets a suffix chosen by FacturasPeruChile, so rows from
            ' this query can be told apart from those of the first.
            If FacturasPeruChile = True Then
                Fila_Datos(StringTable.DecodeString(1884)) = Fila_Datos(StringTable.DecodeString(1884)) & StringTable.DecodeString(196792)
            Else
                Fila_Datos(StringTable.DecodeString(1884)) = Fila_Datos(StringTable.DecodeString(1884)) & StringTable.DecodeString(196797)
            End If

            Fila_Datos(StringTable.DecodeString(4456)) = Hour(CDate(Preguntando(StringTable.DecodeString(23030))))
            Fila_Datos(StringTable.DecodeString(186607)) = (Preguntando(StringTable.DecodeString(23030)))
            Fila_Datos(StringTable.DecodeString(1912)) = (Preguntando(StringTable.DecodeString(7967)))
            Fila_Datos(StringTable.DecodeString(4360)) = (Preguntando(StringTable.DecodeString(37752)))
            Fila_Datos(StringTable.DecodeString(4404)) = (Preguntando(StringTable.DecodeString(24847)))
            If (Preguntando(StringTable.DecodeString(8083))) = 4 Then
                Fila_Datos(StringTable.DecodeString(4360)) = 0
            End If

            Tabla_Datos.Rows.Add(Fila_Datos)

        End While

        ' The third query runs only when List_Completo is True, and its rows get no suffix on the
        ' description column.
        If List_Completo = True Then

            condicion = StringTable.DecodeString(196802) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
            If tiendaSel <> "" Then
                condicion = condicion & StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
            End If
            Preguntando = MainDatabase.ConsultaBD(condicion)

            While Preguntando.Read
                Fila_Datos = Tabla_Datos.NewRow()
                If migracion = True Then
                    Fila_Datos(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                End If
                Fila_Datos(StringTable.DecodeString(40640)) = Emp_Nombre
                Fila_Datos(StringTable.DecodeString(40655)) = espacio
                Fila_Datos(StringTable.DecodeString(1944)) = Desde
                Fila_Datos(StringTable.DecodeString(1957)) = Hasta
                Fila_Datos(StringTable.DecodeString(5774)) = Preguntando(StringTable.DecodeString(7878))
                Fila_Datos(StringTable.DecodeString(1884)) = (Preguntando(StringTable.DecodeString(7899)))
                Fila_Datos(StringTable.DecodeString(4456)) = Hour(CDate(Preguntando(StringTable.DecodeString(23030))))
                Fila_Datos(StringTable.DecodeString(186607)) = (Preguntando(StringTable.DecodeString(23030)))
                Fila_Datos(StringTable.DecodeString(1912)) = (Preguntando(StringTable.DecodeString(7967)))
                Fila_Datos(StringTable.DecodeString(4360)) = (Preguntando(StringTable.DecodeString(37752)))
                Fila_Datos(StringTable.DecodeString(4404)) = (Preguntando(StringTable.DecodeString(24847)))
                If (Preguntando(StringTable.DecodeString(8083))) = 4 Then
                    Fila_Datos(StringTable.DecodeString(4360)) = 0
                End If

                Tabla_Datos.Rows.Add(Fila_Datos)
            End While

        End If

        ' The fourth query appends an extra fixed fragment to the date condition before the
        ' optional store filter, so the store clause still comes last.
        condicion = StringTable.DecodeString(197530) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)

        condicion = condicion & StringTable.DecodeString(172754)
        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(18554) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)
        While Preguntando.Read
            Fila_Datos = Tabla_Datos.NewRow()
            If migracion = True Then
                Fila_Datos(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            End If
            Fila_Datos(StringTable.DecodeString(40640)) = Emp_Nombre
            Fila_Datos(StringTable.DecodeString(40655)) = espacio
            Fila_Datos(StringTable.DecodeString(1944)) = Desde
            Fila_Datos(StringTable.DecodeString(1957)) = Hasta
            Fila_Datos(StringTable.DecodeString(5774)) = Preguntando(StringTable.DecodeString(7878))
            ' The suffix is appended to every row from this query, with no flag involved.
            Fila_Datos(StringTable.DecodeString(1884)) = Preguntando(StringTable.DecodeString(7899)) & StringTable.DecodeString(198018)
            Fila_Datos(StringTable.DecodeString(4456)) = Hour(CDate(Preguntando(StringTable.DecodeString(23030))))
            Fila_Datos(StringTable.DecodeString(186607)) = (Preguntando(StringTable.DecodeString(23030)))
            Fila_Datos(StringTable.DecodeString(1912)) = (Preguntando(StringTable.DecodeString(7967)))
            ' Both amounts are negated, so these rows subtract from any per-hour sum; a stored
            ' amount of 12.5 is written as -12.5.
            Fila_Datos(StringTable.DecodeString(4360)) = -(Preguntando(StringTable.DecodeString(37752)))
            Fila_Datos(StringTable.DecodeString(4404)) = -(Preguntando(StringTable.DecodeString(24847)))
            ' This check runs after the negation, so a matching record ends with 0 rather than a
            ' negative amount in that column.
            If (Preguntando(StringTable.DecodeString(8083))) = 4 Then
                Fila_Datos(StringTable.DecodeString(4360)) = 0
            End If

            Tabla_Datos.Rows.Add(Fila_Datos)

        End While

        ' From here on only single values are read: one Read per query, and only the first row is
        ' used. This query's store filter inserts tiendaSel twice.
        condicion = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(61709)

        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)
        If Preguntando.Read Then
            ' A DBNull value becomes 0, and if Read returns False the variable keeps its initial
            ' 0.
            Entradas = IIf(IsDBNull(Preguntando(StringTable.DecodeString(61776))), 0, Preguntando(StringTable.DecodeString(61776)))
        End If

        condicion = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)

        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)
        If Preguntando.Read Then
            Salidas = IIf(IsDBNull(Preguntando(StringTable.DecodeString(62499))), 0, Preguntando(StringTable.DecodeString(62499)))
        End If

        ' VentaEmp reads the same result column key as Salidas, but with its own query text and
        ' store fragment.
        condicion = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            condicion = condicion & StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        End If
        Preguntando = MainDatabase.ConsultaBD(condicion)

        If Preguntando.Read Then
            VentaEmp = IIf(IsDBNull(Preguntando(StringTable.DecodeString(62499))), 0, Preguntando(StringTable.DecodeString(62499)))
        End If

        ' SaliTotal and EntTotal are queried only when the range is a single day. For any wider
        ' range both stay 0 and drop out of Sumas and out of the writes below.
        If Desde = Hasta Then

            condicion = StringTable.DecodeString(62699) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                condicion = condicion & StringTable.DecodeString(62826) & tiendaSel & StringTable.DecodeString(1098)
            End If
            Preguntando = MainDatabase.ConsultaBD(condicion)

            If Preguntando.Read Then
                SaliTotal = IIf(IsDBNull(Preguntando(StringTable.DecodeString(62499))), 0, Preguntando(StringTable.DecodeString(62499)))
            End If

            condicion = StringTable.DecodeString(198035) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                condicion = condicion & StringTable.DecodeString(5648) & tiendaSel & StringTable.DecodeString(1098)
            End If
            Preguntando = MainDatabase.ConsultaBD(condicion)

            If Preguntando.Read Then
                EntTotal = Preguntando(StringTable.DecodeString(5958))
            End If

        End If
        ' A single call inserts every row added by the loops, using the generated insert command.
        ' It must come after all the loops, since rows added later would not be written.
        Adaptador_Datos.Update(Tabla_Datos)

        Dim Saneamiento As Double = 0

        ' Passes the date range, CStr(-1) and tiendaSel; the returned sum is subtracted in Sumas
        ' and written separately when positive.
        Saneamiento = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, CStr(-1), tiendaSel)

        'Metemos los valores de entrada y salida en la BD temporal

        fila = bdInformes.GrabacionBD(StringTable.DecodeString(198120))

        ' Worked example: Entradas 100, VentaEmp 20, Salidas 30, EntTotal 0, SaliTotal 0 and
        ' Saneamiento 5 give -100 - 20 + 30 + 0 - 0 - 5 = -95.
        Dim Sumas As Double = -Entradas - VentaEmp + Salidas + EntTotal - SaliTotal - Saneamiento

        ' Each amount is written only when it is positive, so zero or negative values produce no
        ' row. Replace turns the Double into its string form and swaps one fixed character
        ' sequence for another before the text is spliced into the statement.
        If Entradas > 0 Then
            fila = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(Entradas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If
        If Saneamiento > 0 Then
            fila = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(Saneamiento, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        End If
        If VentaEmp > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(VentaEmp, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        End If
        ' Salidas and EntTotal share a statement prefix that differs from the one used by the
        ' other amounts, and each has its own fixed tail.
        If Salidas > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(Salidas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        End If
        If EntTotal > 0 Then
            fila = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(EntTotal, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        End If
        If SaliTotal > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(SaliTotal, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(198171))
        End If

        ' Sumas is written with no condition, so its row exists even when the value is zero or
        ' negative.
        fila = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(Sumas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' Runs only when idiomaTrad differs from a fixed value; each statement embeds the text
        ' that DbLookups.GetOrCreateValue returns for a fixed key.
        If Not idiomaTrad = StringTable.DecodeString(31787) Then
            Dim marca As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(31808) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(198216)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173852)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(198231)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(198252)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(198261)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            ' The two range statements also append Desde and Hasta through ToShortDateString,
            ' whose format follows the current culture rather than the DateFormat used in the
            ' queries.
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            marca = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(198286)) & StringTable.DecodeString(1098))

        End If

    End Sub

End Class
