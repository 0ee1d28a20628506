Imports System.Data.OleDb
Imports Utilidades
Imports CajaData
Partial Public Class Listados_Ventas

    ''' <summary>
    ''' Builds a daily sales report in the report database. Rows from two or three date-range
    ''' queries go into a report table, and then single payment amounts are summed. A total is
    ''' worked out from those amounts, and the method writes the amount lines, the total, a header
    ''' and, when needed, migration and translation lines. Every query uses the Desde..Hasta range
    ''' and, when tiendaSel is not empty, a store filter.
    ''' </summary>
    Public Sub CrearListadoVentasTotalesxDia()
        Dim consulta As String = ""
        Dim reader As OleDbDataReader
        Dim efectivo As Double = 0
        Dim tarjeta As Double = 0
        Dim talon As Double = 0
        Dim otros As Double = 0
        Dim anticipo As Double = 0
        ' Runs a statement against the report database before the report table is loaded, so it
        ' comes ahead of the Fill and the row inserts that follow.
        bdInformes.GrabacionBD(StringTable.DecodeString(38531))
        Dim dt As New DataTable
        ' The adapter reads from conexionInformes. The command builder makes an insert command
        ' using column names as parameter names, which lets da.Update later write the new rows as
        ' INSERTs.
        Dim da As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cb As New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        ' Fill loads the rows that already exist, and they are marked Unchanged. Only rows added
        ' after this point are sent by the later Update.
        da.Fill(dt)

        ' Both range bounds are formatted with DateFormat and placed in the query text, so the
        ' same pattern is reused by every query below.
        consulta = StringTable.DecodeString(207694) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) + Format(Hasta, DateFormat) + StringTable.DecodeString(7637)

        ' An empty tiendaSel means no store clause, so the query covers all stores.
        If tiendaSel <> "" Then
            consulta = consulta + StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(1098)
        End If


        reader = MainDatabase.ConsultaBD(consulta)
        ' Each source row becomes one new DataRow with three copied columns. When a fourth field
        ' equals 4, the third column is set to 0. For example, a source row with that field at 4
        ' and an amount of 12.5 is stored with 0.
        Do While reader.Read
            Dim row As DataRow = dt.NewRow()
            row(StringTable.DecodeString(5774)) = reader.Item(StringTable.DecodeString(7878))
            row(StringTable.DecodeString(1754)) = reader.Item(StringTable.DecodeString(7899))
            row(StringTable.DecodeString(4360)) = reader.Item(StringTable.DecodeString(37752))
            If reader.Item(StringTable.DecodeString(8083)) = 4 Then
                row(StringTable.DecodeString(4360)) = 0
            End If
            dt.Rows.Add(row)
        Loop

        ' The second query uses the same column mapping and the same rule about the value 4, and
        ' its rows are added to the same table after those from the first query.
        consulta = StringTable.DecodeString(207958) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) + Format(Hasta, DateFormat) + StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            consulta = consulta + StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(1098)
        End If
        reader = MainDatabase.ConsultaBD(consulta)
        Do While reader.Read

            Dim row As DataRow = dt.NewRow()
            row(StringTable.DecodeString(5774)) = reader.Item(StringTable.DecodeString(7878))
            row(StringTable.DecodeString(1754)) = reader.Item(StringTable.DecodeString(7899))
            row(StringTable.DecodeString(4360)) = reader.Item(StringTable.DecodeString(37752))
            If reader.Item(StringTable.DecodeString(8083)) = 4 Then
                row(StringTable.DecodeString(4360)) = 0
            End If
            dt.Rows.Add(row)

        Loop

        ' This third set of rows is added only when List_Completo is True. Here tiendaSel sits in
        ' the base text, and when it is not empty the same store clause used elsewhere is also
        ' added.
        If List_Completo = True Then
            consulta = StringTable.DecodeString(208226) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) +
        Format(Hasta, DateFormat) + StringTable.DecodeString(208558) +
        tiendaSel & StringTable.DecodeString(1098)
            If tiendaSel <> "" Then
                consulta = consulta + StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(1098)
            End If
            reader = MainDatabase.ConsultaBD(consulta)
            Do While reader.Read
                Dim row As DataRow = dt.NewRow()
                row(StringTable.DecodeString(5774)) = reader.Item(StringTable.DecodeString(7878))
                row(StringTable.DecodeString(1754)) = reader.Item(StringTable.DecodeString(7899))
                row(StringTable.DecodeString(4360)) = reader.Item(StringTable.DecodeString(37752))
                If reader.Item(StringTable.DecodeString(8083)) = 4 Then
                    row(StringTable.DecodeString(4360)) = 0
                End If
                dt.Rows.Add(row)
            Loop
        End If

        ' Update inserts only the rows added by the loops above, because they are the only rows in
        ' the Added state. It returns the number of rows written.
        Dim resultado = da.Update(dt)


        ' Here the store filter places tiendaSel twice in the clause.
        consulta = StringTable.DecodeString(61315) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) + Format(Hasta, DateFormat) + StringTable.DecodeString(61709)
        If tiendaSel <> "" Then
            consulta = consulta + StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        End If
        reader = MainDatabase.ConsultaBD(consulta)
        ' Only the first row is read. If the query returns no row, or the value is DBNull, talon
        ' stays 0.
        If reader.Read Then
            talon = IIf(IsDBNull(reader.Item(StringTable.DecodeString(61776))), 0, reader.Item(StringTable.DecodeString(61776)))
        End If

        ' otros follows the same pattern as talon: first row only, with DBNull read as 0.
        consulta = StringTable.DecodeString(72104) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) + Format(Hasta, DateFormat) + StringTable.DecodeString(7637)

        If tiendaSel <> "" Then
            consulta = consulta + StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        End If
        reader = MainDatabase.ConsultaBD(consulta)
        If reader.Read Then
            otros = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
        End If

        ' tarjeta uses the same first-row pattern, but the query ends with a different closing
        ' text than the others.
        consulta = StringTable.DecodeString(94675) + Format(Desde, DateFormat) + StringTable.DecodeString(1021) + Format(Hasta, DateFormat) + StringTable.DecodeString(1036)

        If tiendaSel <> "" Then
            consulta = consulta + StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        End If
        reader = MainDatabase.ConsultaBD(consulta)
        If reader.Read Then
            tarjeta = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
        End If

        ' anticipo and efectivo are queried only when Desde equals Hasta, which is a single-day
        ' report. For a range of days both stay 0, so they add nothing to the total.
        If Desde = Hasta Then
            consulta = StringTable.DecodeString(62699) + Format(Desde, DateFormat) + StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                consulta = consulta + StringTable.DecodeString(62826) & tiendaSel & StringTable.DecodeString(1098)
            End If
            reader = MainDatabase.ConsultaBD(consulta)
            If reader.Read Then
                anticipo = IIf(IsDBNull(reader.Item(StringTable.DecodeString(62499))), 0, reader.Item(StringTable.DecodeString(62499)))
            End If

            ' Unlike the other amounts, efectivo is taken from the column directly, with no DBNull
            ' check.
            consulta = StringTable.DecodeString(198035) + Format(Desde, DateFormat) + StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                consulta = consulta + StringTable.DecodeString(5648) & tiendaSel & StringTable.DecodeString(1098)
            End If
            reader = MainDatabase.ConsultaBD(consulta)
            If reader.Read Then
                efectivo = reader.Item(StringTable.DecodeString(5958))
            End If
        End If


        Dim pendientesAyer As Double = 0
        ' The pending amount is summed over the same range and store. It is subtracted in the
        ' total and written as its own line.
        pendientesAyer = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, CStr(-1), tiendaSel)
        bdInformes.GrabacionBD(StringTable.DecodeString(198120))


        Dim total As Double
        ' Card and cash count as positive, while talon, otros, anticipo and pending are
        ' subtracted. For example, with tarjeta 300, efectivo 200, talon 50, otros 20, anticipo 30
        ' and pending 10, the total is -50 - 20 + 300 + 200 - 30 - 10 = 390.
        total = -talon - otros + tarjeta + efectivo - anticipo - pendientesAyer


        ' Each amount line is written only when the amount is above 0, so zero or negative amounts
        ' leave no line. Before going into the statement, the number is turned into a string, and
        ' Replace swaps one StringTable text for another in that string.
        If pendientesAyer > 0 Then
            Dim grabaPend = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(pendientesAyer, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        End If
        If talon > 0 Then
            Dim grabatalon = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(talon, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If
        If otros > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(otros, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) + StringTable.DecodeString(63419))
        End If
        If tarjeta > 0 Then
            ' The card and cash lines use a different leading statement text from the other amount
            ' lines.
            Dim grabatarjet = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(tarjeta, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) + StringTable.DecodeString(63561))
        End If
        If efectivo > 0 Then
            Dim grabaEfec = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(efectivo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) + StringTable.DecodeString(63626))
        End If
        If anticipo > 0 Then
            bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(anticipo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) + StringTable.DecodeString(208605))
        End If

        ' The total is always written, even when it is zero or negative, and it uses the same
        ' Replace step as the amount lines.
        Dim addTotal = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(total, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' The header holds Emp_Nombre, espacio and both dates in the culture's short date format.
        bdInformes.GrabacionBD(StringTable.DecodeString(1970) + Me.Emp_Nombre + StringTable.DecodeString(2031) + espacio + StringTable.DecodeString(22248) + Desde.ToShortDateString + StringTable.DecodeString(22313) + Hasta.ToShortDateString + StringTable.DecodeString(7637))
        ' When migracion is True, an extra statement carrying tiendaSel is written.
        If migracion = True Then
            Dim grabaMIGD = bdInformes.GrabacionBD(StringTable.DecodeString(2282) + tiendaSel + StringTable.DecodeString(1098))
        End If

        ' When idiomaTrad differs from the StringTable value, seven statements are written. Each
        ' one carries a value from DbLookups.GetOrCreateValue keyed by a StringTable text, and the
        ' Desde and Hasta statements also add their short date.
        If idiomaTrad <> StringTable.DecodeString(31787) Then

            bdInformes.GrabacionBD(StringTable.DecodeString(31808) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) + StringTable.DecodeString(1098))


            Dim cajaTraducc As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(31878) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(208634)) + StringTable.DecodeString(1098))

            bdInformes.GrabacionBD(StringTable.DecodeString(32220) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) + StringTable.DecodeString(1098))
            Dim cajaTraduccHC As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32370) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) + StringTable.DecodeString(1098))
            Dim cajaTraduccDesde As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(126380) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) + StringTable.DecodeString(4295) + Desde.ToShortDateString + StringTable.DecodeString(1098))
            Dim cajaTraduccHasta As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(126439) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) + StringTable.DecodeString(4295) + Hasta.ToShortDateString + StringTable.DecodeString(1098))
            Dim cajaTraduccFin As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32702) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(208655)) + StringTable.DecodeString(1098))
        End If

    End Sub

End Class
