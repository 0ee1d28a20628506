' Builds a per-invoice billing summary for the statistics report. It clears earlier rows from
' Estadisticas_tiendas, reads sales in the range desde to hasta from bd_anterior (optionally for
' one store), and folds adjacent lines of the same invoice into one summary row. Those rows are
' written into bdInformes through a data adapter. It then records the company name and espacio and
' the date range, and when migracion is set it copies matching Listados_Ventas rows. desde, hasta,
' tiendaSel, list_completo and migracion must be set before the call.
Imports Utilidades
Imports System.Drawing.Printing



Partial Public Class Listados_Estadisticas

    Public Sub CrearListadoRankingFacturacion()

        ' Clears rows with idmomento 121 from the table before the new summary rows are inserted.
        Dim cont As Integer = bdInformes.GrabacionBD("delete * from Estadisticas_tiendas where idmomento=121")
        Dim listintro As String
        Dim dbRS2 As OleDb.OleDbDataReader
        Dim datos As New DataTable
        ' The always-false filter loads only the table's columns, so datos starts empty but NewRow
        ' matches the target table; the command builder then supplies the INSERT that da.Update
        ' runs.
        Dim da As New OleDb.OleDbDataAdapter("select * from Estadisticas_tiendas where false", conexionInformes)
        Dim dc As New OleDb.OleDbCommandBuilder(da)
        da.InsertCommand = dc.GetInsertCommand(True)
        da.Fill(datos)
        ' The dates go between # signs as Jet/Access date literals, and both bounds are inclusive;
        ' quotes in the store name are doubled so the SQL string literal stays valid.
        listintro = "SELECT distinct art_hlp.Tienda, Ventas.nombre, art_hlp.numfact, art_hlp.Total, art_hlp.liq " +
                      "FROM (select * from [ventas] where (fecha>=#" + Format(desde, DateFormat) + "# AND Fecha<=#" + Format(hasta, DateFormat) + "#)"
        If tiendaSel <> "" Then
            listintro = listintro + " and (tienda='" + Replace(tiendaSel, "'", "''") + "' or tienda='" + Replace(tiendaSel, "'", "''") + "')"
        End If
        listintro = listintro + ") Art_hlp inner join [Ventas] ON art_hlp.art_id=Ventas.idarticulo order by art_hlp.Tienda asc "
        ' Holds the invoice number of the row being built, and stays -1 until the first record is
        ' read.
        Dim numFactActual As Long = -1
        dbRS2 = bd_anterior.ConsultaBD(listintro)
        Dim fila As DataRow = Nothing
        ' The Finally block closes the reader even if reading or converting a field throws.
        Try
        ' The first record opens the first summary row; liq decides whether its Total counts as
        ' pending or settled.
        If dbRS2.Read Then
            numFactActual = dbRS2("numfact")
            fila = datos.NewRow
            fila("Tiendas") = dbRS2("Tienda")
            fila("Facturacion") = dbRS2("nombre")
            fila("Transacciones") = 1
            fila("Total") = dbRS2("Total")
            If dbRS2.Item("liq") = "False" Then
                fila("Pendientes") = dbRS2("Total")
            Else
                fila("Liquidados") = dbRS2("Total")
            End If
        End If
        Do While dbRS2.Read
            ' Only adjacent records with the same numfact merge; for example, totals 10, 5 and 3
            ' with liq False, True, False give Transacciones 3, Total 18, Pendientes 13 and
            ' Liquidados 5.
            If dbRS2("numfact") = numFactActual Then
                ' Facturacion keeps the greatest nombre by value comparison.
                fila("Facturacion") = IIf(dbRS2("nombre") > fila("Facturacion"), dbRS2("nombre"), fila("Facturacion"))
                fila("Transacciones") = fila("Transacciones") + 1
                fila("Total") = fila("Total") + dbRS2("Total")
                If dbRS2.Item("liq") = "False" Then
                    ' The column can still be DBNull if earlier records of this invoice all fell
                    ' in the other bucket, so null counts as 0.
                    fila("Pendientes") = IIf(IsDBNull(fila("Pendientes")), 0, fila("Pendientes")) + dbRS2("Total")
                Else
                    fila("Liquidados") = IIf(IsDBNull(fila("Liquidados")), 0, fila("Liquidados")) + dbRS2("Total")
                End If
            Else
                ' A new invoice number closes the current row and adds it before the next row
                ' starts.
                datos.Rows.Add(fila)
                fila = datos.NewRow
                numFactActual = dbRS2("numfact")
                fila = datos.NewRow
                fila("Tiendas") = dbRS2("Tienda")
                fila("Facturacion") = dbRS2("nombre")
                fila("Transacciones") = 1
                fila("Total") = dbRS2("Total")
                If dbRS2.Item("liq") = "False" Then
                    fila("Pendientes") = dbRS2("Total")
                Else
                    fila("Liquidados") = dbRS2("Total")
                End If
            End If
        Loop
        Finally
            dbRS2.Close()
        End Try
        ' The last row is added only here, because the loop adds a row only when the next invoice
        ' begins; if the query returned nothing, fila is Nothing and no row is added.
        If Not fila Is Nothing Then datos.Rows.Add(fila)

        ' When list_completo is true, the same query runs again and its summary rows are appended
        ' to datos in the same way.
        If list_completo = True Then
            fila = Nothing
            listintro = "SELECT distinct art_hlp.Tienda, Ventas.nombre, art_hlp.numfact, art_hlp.Total, art_hlp.liq " +
                          "FROM (select * from [ventas] where (fecha>=#" + Format(desde, DateFormat) + "# AND Fecha<=#" + Format(hasta, DateFormat) + "#)"
            If tiendaSel <> "" Then
                listintro = listintro + " and (tienda='" + Replace(tiendaSel, "'", "''") + "' or tienda='" + Replace(tiendaSel, "'", "''") + "')"
            End If
            listintro = listintro + ") Art_hlp inner join [Ventas] ON art_hlp.art_id=Ventas.idarticulo order by art_hlp.Tienda asc "
            dbRS2 = bd_anterior.ConsultaBD(listintro)
            Try
            If dbRS2.Read Then
                numFactActual = dbRS2("numfact")
                fila = datos.NewRow
                fila("Tiendas") = dbRS2("Tienda")
                fila("Facturacion") = dbRS2("nombre")
                fila("Transacciones") = 1
                fila("Total") = dbRS2("Total")
                If dbRS2.Item("liq") = "False" Then
                    fila("Pendientes") = dbRS2("Total")
                Else
                    fila("Liquidados") = dbRS2("Total")
                End If
            End If
            Do While dbRS2.Read
                If dbRS2("numfact") = numFactActual Then
                    fila("Facturacion") = IIf(dbRS2("nombre") > fila("Facturacion"), dbRS2("nombre"), fila("Facturacion"))
                    fila("Transacciones") = fila("Transacciones") + 1
                    fila("Total") = fila("Total") + dbRS2("Total")
                    If dbRS2.Item("liq") = "False" Then
                        fila("Pendientes") = IIf(IsDBNull(fila("Pendientes")), 0, fila("Pendientes")) + dbRS2("Total")
                    Else
                        fila("Liquidados") = IIf(IsDBNull(fila("Liquidados")), 0, fila("Liquidados")) + dbRS2("Total")
                    End If
                Else
                    datos.Rows.Add(fila)
                    fila = datos.NewRow
                    numFactActual = dbRS2("numfact")
                    fila = datos.NewRow
                    fila("Tiendas") = dbRS2("Tienda")
                    fila("Facturacion") = dbRS2("nombre")
                    fila("Transacciones") = 1
                    fila("Total") = dbRS2("Total")
                    If dbRS2.Item("liq") = "False" Then
                        fila("Pendientes") = dbRS2("Total")
                    Else
                        fila("Liquidados") = dbRS2("Total")
                    End If
                End If
            Loop
            Finally
                dbRS2.Close()
            End Try
            If Not fila Is Nothing Then datos.Rows.Add(fila)
        End If
        ' Sends every row added to datos through the generated INSERT command.
        da.Update(datos)

        Dim numReg As Integer = bdInformes.GrabacionBD("insert into Estadisticas_GlobalTienda values('" + Replace(Emp_Nombre, "'", "''") + "','" + Replace(espacio, "'", "''") + "')")
        ' These dates use ToShortDateString, the current culture's short format, not the
        ' DateFormat used in the queries.
        bdInformes.GrabacionBD("Insert into Estadisticas_fechas values('" + desde.ToShortDateString + "','" + hasta.ToShortDateString + "')")
        ' Copies the Listados_Ventas rows whose idmomento equals the selected store value.
        If migracion = True Then
            Dim numMigrados As Integer = bdInformes.GrabacionBD("insert into Estadisticas_Migracion SELECT * FROM Listados_Ventas WHERE (idmomento='" + Replace(tiendaSel, "'", "''") + "')")
        End If
    End Sub


End Class
