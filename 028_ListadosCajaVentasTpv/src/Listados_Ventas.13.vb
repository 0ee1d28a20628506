' Builds a per-employee sales listing for the Desde–Hasta date range and stores it in a report
' table. A data adapter on conexionInformes first loads that table and gets an insert command. A
' query on MainDatabase is then assembled from decoded SQL fragments, with optional employee and
' store filters. Each result row becomes a new table row holding a code from
' DbLookups.ConcatenateCodes, a label chosen from the row's type value and an amount, and a final
' Update writes the added rows back through the insert command.
Imports Utilidades
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas

    Public Sub CrearListadoVentasxEmpleadoIndividualTotalizado_Compartidas(codEmpleado As Long)

        Dim instruccion As String = ""
        Dim consultaSQL As OleDbDataReader
        Dim tablaListado_Ventas As New DataTable
        Dim daListado_Ventas = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cbListado_Ventas As OleDbCommandBuilder
        ' The command builder derives the insert statement from the adapter's select query, and
        ' True makes its parameters use column names. Fill must run before the loop so the table
        ' has the report's columns when NewRow is called.
        cbListado_Ventas = New OleDbCommandBuilder(daListado_Ventas)
        daListado_Ventas.InsertCommand = cbListado_Ventas.GetInsertCommand(True)
        daListado_Ventas.Fill(tablaListado_Ventas)

        ' Both dates are formatted with DateFormat so they can be embedded directly in the SQL
        ' text.
        instruccion = StringTable.DecodeString(183465) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(184785)

        ' A value of -1 or below adds no employee filter, so all employees are included.
        If codEmpleado > -1 Then
            instruccion = instruccion + StringTable.DecodeString(184858) & codEmpleado
        End If

        If tiendaSel <> "" Then
            ' Single quotes are doubled so a store name such as O'Neil stays inside the SQL string
            ' literal; the escaped value is used in three places of the filter.
            Dim tiendaSQL As String = tiendaSel.Replace("'", "''")
            instruccion = instruccion + StringTable.DecodeString(184937) & tiendaSQL & StringTable.DecodeString(185018) & tiendaSQL & StringTable.DecodeString(185097) & tiendaSQL & StringTable.DecodeString(1098)
        End If

        consultaSQL = MainDatabase.ConsultaBD(instruccion)
        While consultaSQL.Read = True
            Dim filtemp As DataRow
            filtemp = tablaListado_Ventas.NewRow
            filtemp(StringTable.DecodeString(1912)) = DbLookups.ConcatenateCodes(MainDatabase, CType(consultaSQL.Item(StringTable.DecodeString(8320)), Long), CType(consultaSQL.Item(StringTable.DecodeString(15234)), Long), CType(consultaSQL.Item(StringTable.DecodeString(15247)), String), False)
            ' Several type values share one label, and a value that matches no case leaves the
            ' label column at its default.
            Select Case consultaSQL.Item(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(126858)
                Case StringTable.DecodeString(15279)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(134596)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(175997)
                Case StringTable.DecodeString(15337)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(176012)
                Case StringTable.DecodeString(29012)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(176029)
                Case StringTable.DecodeString(29023)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(176058)
                Case StringTable.DecodeString(18693)
                    filtemp(StringTable.DecodeString(1884)) = StringTable.DecodeString(176099)
            End Select
            filtemp(StringTable.DecodeString(1754)) = consultaSQL.Item(StringTable.DecodeString(11984))
            ' Two of the type values that share the first label get their own prefix in front of
            ' the copied value, replacing the plain copy made just above.
            If consultaSQL.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Then
                filtemp(StringTable.DecodeString(1754)) = StringTable.DecodeString(176134) & consultaSQL.Item(StringTable.DecodeString(11984))
            End If
            If consultaSQL.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15271) Then
                filtemp(StringTable.DecodeString(1754)) = StringTable.DecodeString(176155) & consultaSQL.Item(StringTable.DecodeString(11984))
            End If
            filtemp(StringTable.DecodeString(4360)) = consultaSQL.Item(StringTable.DecodeString(15158))
            ' With tax included, the first amount is used as is; otherwise both amounts are added,
            ' so 100 and 21 give 121.
            If impuestoincluido = True Then
                filtemp(StringTable.DecodeString(4404)) = consultaSQL.Item(StringTable.DecodeString(8138))
            Else
                Dim SumaBase As Integer = CType(consultaSQL.Item(StringTable.DecodeString(8138)), Integer)
                Dim SumaTotal As Integer = CType(consultaSQL.Item(StringTable.DecodeString(8151)), Integer)
                filtemp(StringTable.DecodeString(4404)) = (SumaBase + SumaTotal)
            End If
            tablaListado_Ventas.Rows.Add(filtemp)
        End While

        ' Only the rows added in the loop are in the Added state, so Update sends just those
        ' through the insert command, and the rows loaded by Fill are not written again.
        daListado_Ventas.Update(tablaListado_Ventas)

    End Sub

End Class
