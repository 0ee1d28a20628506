' Rebuilds the per-employee monthly sales summary table for every year after añoCondicion, then
' stamps the calculation dates on the employee records. The method deletes the summary rows of
' those years, loads what remains into a DataTable through an adapter whose INSERT comes from a
' command builder, and can hand that table to GrabaDatosEmpleadoPendiente. It then runs one
' grouped query per sales or returns source table. For each result row it appends one new summary
' row, writing that source's total to the amount column for its kind of sale, negated for returns.
' A single adapter Update inserts the appended rows, and the closing commands record StartDate and
' EndDate against idEmpleado.
Imports Utilidades.TratamientoFechas
Imports Utilidades.TratamientoDatos
Imports Utilidades
Imports App.Resources

Partial Public Class GraficosVentasEmpleados

    ''' <summary>
    ''' Works entirely from class state set before the call. añoCondicion bounds the years,
    ''' grabarResumenP switches in the pending-table sources and the GrabaDatosEmpleadoPendiente
    ''' step, and idEmpleado, StartDate and EndDate are written at the end. Nothing is returned; the
    ''' result is the rewritten summary rows and the updated date columns.
    ''' </summary>
    Private Sub LoadSalesReportData()
        ' Every region starts its query with a plain assignment and only then appends with +=, so
        ' no WHERE or GROUP BY text from one region carries into the next.
        Dim consulta As String = ""
        ' Uses the same "greater than añoCondicion" bound as the year filter in the queries, so
        ' the years that are about to be recalculated are exactly the years cleared here. When
        ' añoCondicion is 0 the queries read every year, and this delete removes every row whose
        ' Anyo is above 0. The delete has to run before the new rows are inserted.
        Using cmdBorrado As New OleDb.OleDbCommand(
            "DELETE" &
            " FROM ResumenVentasMensualesEmpleado" &
            " WHERE Anyo>?", SecondaryConnection._conexion)
            ' OleDb binds the ? placeholders by position, so the parameter name is only a label.
            ' Adding parameters in a different order would bind the wrong values.
            cmdBorrado.Parameters.AddWithValue("Anyo", añoCondicion)
            cmdBorrado.ExecuteNonQuery()
        End Using
        ' Reassigned by every region below. A DataTableReader walks rows that are already held in
        ' memory, so each query's results are complete before the loop that reads them starts.
        Dim readerBDTotales As DataTableReader
        ' Gets all of its columns from Fill. Every name assigned through Item below, such as
        ' ImporteVentas or ImporteVtasPrestamoSeguPtePago, must exist in
        ' ResumenVentasMensualesEmpleado, or the assignment throws an ArgumentException for the
        ' unknown column.
        Dim dtResumenes As New DataTable
        ' Runs on AppConfig.cn, while the delete and the date updates use SecondaryConnection and
        ' the source queries use PrimaryConnection.
        Dim daResumen As New OleDb.OleDbDataAdapter(
            "SELECT *" &
            " FROM ResumenVentasMensualesEmpleado", AppConfig.cn)
        ' The builder derives the INSERT statement from the SELECT * column list. Only an INSERT
        ' is taken from it, because every row this method sends through Update is a new row.
        Dim cbResumen As New OleDb.OleDbCommandBuilder(daResumen)
        ' Passing True names the generated parameters after the source columns rather than
        ' numbering them.
        daResumen.InsertCommand = cbResumen.GetInsertCommand(True)
        ' Fill has to run before the first NewRow call, because NewRow builds each row from the
        ' table's columns as they exist at that moment.
        daResumen.Fill(dtResumenes)

        ' Receives the table after Fill and before any query row is appended. The same flag also
        ' decides whether the three pending-table queries below run at all.
        If grabarResumenP _
            Then GrabaDatosEmpleadoPendiente(dtResumenes)

#Region "Ventas Contado"

        ' Only lines with an employee assigned and with ImporteSobreComision equal to 0 are
        ' summed. Because MargenBruto is a GROUP BY column, one employee-month splits by margin
        ' value. For example, lines for the same employee and month with MargenBruto 30 and 40
        ' give two result rows and two summary rows.
        consulta = "SELECT ven.ProductosVenta.IdEmpleadoVentas, " &
                    "Sum(ven.ProductosVenta.Importe) AS ImporteTotal, " &
                    "ven.ProductosVenta.MesVenta, " &
                    "ven.ProductosVenta.AnyoVenta, " &
                    "ven.ProductosVenta.MargenBruto " &
                   "FROM ven.ProductosVenta " &
                   "WHERE ((ven.ProductosVenta.IdEmpleadoVentas)<>0) " &
                    "AND ((ven.ProductosVenta.ImporteSobreComision)=0) "

        ' The filter is added only for a positive añoCondicion; with 0 or less every year is read.
        ' With añoCondicion = N, only AnyoVenta from N+1 onward is summed.
        If añoCondicion > 0 Then
            consulta += "AND ((ven.ProductosVenta.AnyoVenta)>" & añoCondicion & ") "
        End If

        ' AnyoVenta appears twice in GROUP BY, and the repeat does not split the groups further.
        ' ORDER BY puts each employee's newest year and month first, and this decides only the
        ' order in which the summary rows are appended.
        consulta += "GROUP BY ven.ProductosVenta.IdEmpleadoVentas, " &
                    "ven.ProductosVenta.MesVenta, " &
                    "ven.ProductosVenta.AnyoVenta, " &
                    "ven.ProductosVenta.MargenBruto, " &
                    "ven.ProductosVenta.AnyoVenta " &
                    "ORDER BY ven.ProductosVenta.IdEmpleadoVentas, " &
                    "ven.ProductosVenta.AnyoVenta DESC, " &
                    "ven.ProductosVenta.MesVenta DESC"

        ' The finished SQL text runs through PrimaryConnection, which is a different connection
        ' object from the one the summary table is read and written through.
        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)

        ' Reused for every appended row. Each NewRow call returns a fresh, detached row, so values
        ' never carry over from the previous iteration.
        Dim drResumen As DataRow

        ' Each grouped result row becomes exactly one summary row. Only one amount column is set;
        ' the other amount columns of the row are left unset, so a single summary row never mixes
        ' amounts from different sources.
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' FormatNumber rounds the sum to AppConfig.DecimasImportes decimals and returns text.
            ' For example, 10.456 with 2 decimals becomes 10.46 before it is stored.
            drResumen.Item("ImporteVentas") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            ' MargenBruto is a grouping key here, not an aggregate, so the value copied is the
            ' margin shared by every line in the group.
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            ' CType to Integer throws if the source value is DBNull or cannot be converted, and
            ' that stops the whole method before Update runs.
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVentas"), Integer)
            ' Until Rows.Add the row is detached from the table, and the final Update would not
            ' see it.
            dtResumenes.Rows.Add(drResumen)
        End While

        ' Pending cash sales go into the same ImporteVentas column as settled ones. Settled and
        ' pending totals for the same employee and month therefore land in separate summary rows,
        ' not in one combined value.
        If grabarResumenP Then
            consulta = "SELECT ven.ProductosVentaPendientes.IdEmpleadoVentas, " &
                        "Sum(ven.ProductosVentaPendientes.Importe) AS ImporteTotal, " &
                        "ven.ProductosVentaPendientes.MesVenta, " &
                        "ven.ProductosVentaPendientes.AnyoVenta, " &
                        "ven.ProductosVentaPendientes.MargenBruto " &
                   "FROM ven.ProductosVentaPendientes " &
                   "WHERE ((ven.ProductosVentaPendientes.IdEmpleadoVentas)<>0) " &
                    "AND ((ven.ProductosVentaPendientes.ImporteSobreComision)=0) "

            If añoCondicion > 0 Then
                consulta += "AND ((ven.ProductosVentaPendientes.AnyoVenta)>" & añoCondicion & ") "
            End If

            consulta += "GROUP BY ven.ProductosVentaPendientes.IdEmpleadoVentas, " &
                        "ven.ProductosVentaPendientes.MesVenta, " &
                        "ven.ProductosVentaPendientes.AnyoVenta, " &
                        "ven.ProductosVentaPendientes.MargenBruto, " &
                        "ven.ProductosVentaPendientes.AnyoVenta " &
                        "ORDER BY ven.ProductosVentaPendientes.IdEmpleadoVentas, " &
                        "ven.ProductosVentaPendientes.AnyoVenta DESC, " &
                        "ven.ProductosVentaPendientes.MesVenta DESC"

            ' Reusing readerBDTotales for the second query replaces the first result, which has
            ' already been read to the end.
            readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
            While readerBDTotales.Read
                drResumen = dtResumenes.NewRow
                drResumen.Item("ImporteVentas") = FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes)
                drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
                drResumen.Item("Anyo") = CType(
                    readerBDTotales.Item("AnyoVenta"), Integer)
                drResumen.Item("Mes") = CType(
                    readerBDTotales.Item("MesVenta"), Integer)
                drResumen.Item("IdEmpleado") = CType(
                    readerBDTotales.Item("IdEmpleadoVentas"), Integer)
                dtResumenes.Rows.Add(drResumen)
            End While
        End If

#End Region

#Region "Ventas Tarjetas Contado"

        ' Card sales also write ImporteVentas, so within the summary table they cannot be told
        ' apart from cash sales for the same employee and month.
        consulta = "SELECT ven.ProductosVentaTarjetaCredito.IdEmpleadoVentas, " &
                        "Sum(ven.ProductosVentaTarjetaCredito.Importe) AS ImporteTotal, " &
                        "ven.ProductosVentaTarjetaCredito.MesVenta, " &
                        "ven.ProductosVentaTarjetaCredito.AnyoVenta, " &
                        "ven.ProductosVentaTarjetaCredito.MargenBruto " &
                   "FROM ven.ProductosVentaTarjetaCredito " &
                   "WHERE ((ven.ProductosVentaTarjetaCredito.IdEmpleadoVentas)<>0) " &
                    "AND ((ven.ProductosVentaTarjetaCredito.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((ven.ProductosVentaTarjetaCredito.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY ven.ProductosVentaTarjetaCredito.IdEmpleadoVentas, " &
                    "ven.ProductosVentaTarjetaCredito.MesVenta, " &
                    "ven.ProductosVentaTarjetaCredito.AnyoVenta, " &
                    "ven.ProductosVentaTarjetaCredito.MargenBruto, " &
                    "ven.ProductosVentaTarjetaCredito.AnyoVenta " &
                    "ORDER BY ven.ProductosVentaTarjetaCredito.IdEmpleadoVentas, " &
                    "ven.ProductosVentaTarjetaCredito.AnyoVenta DESC, " &
                    "ven.ProductosVentaTarjetaCredito.MesVenta DESC"

        ' Same grouping and filters as the cash block, so each card group adds its own summary row
        ' beside any cash row with the same keys.
        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            drResumen.Item("ImporteVentas") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVentas"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

        ' Runs only when grabarResumenP is set, like the other pending-table sources in the cash
        ' and card regions.
        If grabarResumenP Then
            consulta = "SELECT ven.ProductosVentaTarjetaCreditoPendiente.IdEmpleadoVentas, " &
                            "Sum(ven.ProductosVentaTarjetaCreditoPendiente.Importe) AS ImporteTotal, " &
                            "ven.ProductosVentaTarjetaCreditoPendiente.MesVenta, " &
                            "ven.ProductosVentaTarjetaCreditoPendiente.AnyoVenta, " &
                            "ven.ProductosVentaTarjetaCreditoPendiente.MargenBruto " &
                       "FROM ven.ProductosVentaTarjetaCreditoPendiente " &
                       "WHERE ((ven.ProductosVentaTarjetaCreditoPendiente.IdEmpleadoVentas)<>0) " &
                        "AND ((ven.ProductosVentaTarjetaCreditoPendiente.ImporteSobreComision)=0) "

            If añoCondicion > 0 Then
                consulta += "AND ((ven.ProductosVentaTarjetaCreditoPendiente.AnyoVenta)>" & añoCondicion & ") "
            End If

            consulta += "GROUP BY ven.ProductosVentaTarjetaCreditoPendiente.IdEmpleadoVentas, " &
                        "ven.ProductosVentaTarjetaCreditoPendiente.MesVenta, " &
                        "ven.ProductosVentaTarjetaCreditoPendiente.AnyoVenta, " &
                        "ven.ProductosVentaTarjetaCreditoPendiente.MargenBruto, " &
                        "ven.ProductosVentaTarjetaCreditoPendiente.AnyoVenta " &
                        "ORDER BY ven.ProductosVentaTarjetaCreditoPendiente.IdEmpleadoVentas, " &
                        "ven.ProductosVentaTarjetaCreditoPendiente.AnyoVenta DESC, " &
                       "ven.ProductosVentaTarjetaCreditoPendiente.MesVenta DESC"

            readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
            While readerBDTotales.Read
                drResumen = dtResumenes.NewRow
                drResumen.Item("ImporteVentas") = FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes)
                drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
                drResumen.Item("Anyo") = CType(
                    readerBDTotales.Item("AnyoVenta"), Integer)
                drResumen.Item("Mes") = CType(
                    readerBDTotales.Item("MesVenta"), Integer)
                drResumen.Item("IdEmpleado") = CType(
                    readerBDTotales.Item("IdEmpleadoVentas"), Integer)
                dtResumenes.Rows.Add(drResumen)
            End While
        End If

#End Region

#Region "Devoluciones Contado"

        ' Cash returns feed ImporteVentas too, but with the sign flipped in the loop below.
        consulta = "SELECT dev.DevolucionProductos.IdEmpleadoVentas, " &
                    "Sum(dev.DevolucionProductos.Importe) AS ImporteTotal, " &
                    "dev.DevolucionProductos.MesVenta, " &
                    "dev.DevolucionProductos.AnyoVenta, " &
                    "dev.DevolucionProductos.MargenBruto " &
                   "FROM dev.DevolucionProductos " &
                   "WHERE ((dev.DevolucionProductos.IdEmpleadoVentas)<>0) " &
                    "AND ((dev.DevolucionProductos.ImporteSobreComision)=0) "

        ' Like every other region, this applies the same year bound as the delete, so returns are
        ' recalculated for the same years as sales.
        If añoCondicion > 0 Then
            consulta += "AND ((dev.DevolucionProductos.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY dev.DevolucionProductos.IdEmpleadoVentas, " &
                    "dev.DevolucionProductos.MesVenta, " &
                    "dev.DevolucionProductos.AnyoVenta, " &
                    "dev.DevolucionProductos.MargenBruto, " &
                    "dev.DevolucionProductos.AnyoVenta " &
                    "ORDER BY dev.DevolucionProductos.IdEmpleadoVentas, " &
                    "dev.DevolucionProductos.AnyoVenta DESC, " &
                    "dev.DevolucionProductos.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' CDec turns the formatted text back into a Decimal so it can be negated. For example,
            ' a return total of 50.004 with 2 decimals becomes "50.00" and then -50.00. Summing
            ' ImporteVentas over an employee-month therefore nets returns against sales.
            drResumen.Item("ImporteVentas") = -CDec(
                FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes))
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVentas"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

        ' Pending cash returns, negated the same way as the settled ones, and read only when
        ' grabarResumenP is set.
        If grabarResumenP Then
            consulta = "SELECT dev.DevolucionProductosPendientes.IdEmpleadoVentas, " &
                        "Sum(dev.DevolucionProductosPendientes.Importe) AS ImporteTotal, " &
                        "dev.DevolucionProductosPendientes.MesVenta, " &
                        "dev.DevolucionProductosPendientes.AnyoVenta, " &
                        "dev.DevolucionProductosPendientes.MargenBruto " &
                       "FROM dev.DevolucionProductosPendientes " &
                       "WHERE ((dev.DevolucionProductosPendientes.IdEmpleadoVentas)<>0) " &
                        "AND ((dev.DevolucionProductosPendientes.ImporteSobreComision)=0) "

            If añoCondicion > 0 Then
                consulta += "AND ((dev.DevolucionProductosPendientes.AnyoVenta)>" & añoCondicion & ") "
            End If

            consulta += "GROUP BY dev.DevolucionProductosPendientes.IdEmpleadoVentas, " &
                        "dev.DevolucionProductosPendientes.MesVenta, " &
                        "dev.DevolucionProductosPendientes.AnyoVenta, " &
                        "dev.DevolucionProductosPendientes.MargenBruto, " &
                        "dev.DevolucionProductosPendientes.AnyoVenta " &
                        "ORDER BY dev.DevolucionProductosPendientes.IdEmpleadoVentas, " &
                        "dev.DevolucionProductosPendientes.AnyoVenta DESC, " &
                        "dev.DevolucionProductosPendientes.MesVenta DESC"

            readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
            While readerBDTotales.Read
                drResumen = dtResumenes.NewRow
                drResumen.Item("ImporteVentas") = -CDec(
                    FormatNumber(
                        readerBDTotales.Item("ImporteTotal"),
                        AppConfig.DecimasImportes))
                drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
                drResumen.Item("Anyo") = CType(
                    readerBDTotales.Item("AnyoVenta"), Integer)
                drResumen.Item("Mes") = CType(
                    readerBDTotales.Item("MesVenta"), Integer)
                drResumen.Item("IdEmpleado") = CType(
                    readerBDTotales.Item("IdEmpleadoVentas"), Integer)
                dtResumenes.Rows.Add(drResumen)
            End While
        End If

#End Region

#Region "Ventas Financiadas"

        ' The financed sources identify the seller with IdEmpleadoVendedor rather than
        ' IdEmpleadoVentas. Both end up in the same IdEmpleado column. This region and the ones
        ' after it run whatever the value of grabarResumenP.
        consulta = "SELECT ven.ProductosVentaReserva.IdEmpleadoVendedor, " &
                    "Sum(ven.ProductosVentaReserva.Importe) AS ImporteTotal, " &
                    "ven.ProductosVentaReserva.MesVenta, " &
                    "ven.ProductosVentaReserva.AnyoVenta, " &
                    "ven.ProductosVentaReserva.MargenBruto " &
                   "FROM ven.ProductosVentaReserva " &
                   "WHERE ((ven.ProductosVentaReserva.IdEmpleadoVendedor)<>0) " &
                    "AND ((ven.ProductosVentaReserva.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((ven.ProductosVentaReserva.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY ven.ProductosVentaReserva.IdEmpleadoVendedor, " &
                    "ven.ProductosVentaReserva.MesVenta, " &
                    "ven.ProductosVentaReserva.AnyoVenta, " &
                    "ven.ProductosVentaReserva.MargenBruto, " &
                    "ven.ProductosVentaReserva.AnyoVenta " &
                    "ORDER BY ven.ProductosVentaReserva.IdEmpleadoVendedor, " &
                    "ven.ProductosVentaReserva.AnyoVenta DESC, " &
                    "ven.ProductosVentaReserva.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' Financed sales are kept apart from cash and card sales in ImporteVentasPrestamo.
            drResumen.Item("ImporteVentasPrestamo") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            ' The employee key is read from IdEmpleadoVendedor, matching the column selected and
            ' grouped in this query.
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Ventas Financiadas pendiente de pago"

        ' Pending-payment financed sales are always read, unlike the pending cash and card tables,
        ' which depend on grabarResumenP.
        consulta = "SELECT ven.PrendasVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "Sum(ven.PrendasVentaReservaPendientePago.Importe) AS ImporteTotal, " &
                    "ven.PrendasVentaReservaPendientePago.MesVenta, " &
                    "ven.PrendasVentaReservaPendientePago.AnyoVenta, " &
                    "ven.PrendasVentaReservaPendientePago.MargenBruto " &
                   "FROM ven.PrendasVentaReservaPendientePago " &
                   "WHERE ((ven.PrendasVentaReservaPendientePago.IdEmpleadoVendedor)<>0) " &
                    "AND ((ven.PrendasVentaReservaPendientePago.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((ven.PrendasVentaReservaPendientePago.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY ven.PrendasVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "ven.PrendasVentaReservaPendientePago.MesVenta, " &
                    "ven.PrendasVentaReservaPendientePago.AnyoVenta, " &
                    "ven.PrendasVentaReservaPendientePago.MargenBruto, " &
                    "ven.PrendasVentaReservaPendientePago.AnyoVenta " &
                    "ORDER BY ven.PrendasVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "ven.PrendasVentaReservaPendientePago.AnyoVenta DESC, " &
                    "ven.PrendasVentaReservaPendientePago.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' This region has its own column, ImporteVentasPrestamoPtePago, so pending-payment
            ' financed amounts stay out of ImporteVentasPrestamo.
            drResumen.Item("ImporteVentasPrestamoPtePago") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Ventas Financiadas Seguro"

        ' Insurance amounts on financed sales, summed per employee, month, year and margin like
        ' the other sources.
        consulta = "SELECT ven.ProductosVentaPctjSeguro.IdEmpleadoVendedor, " &
                    "Sum(ven.ProductosVentaPctjSeguro.Importe) AS ImporteTotal, " &
                    "ven.ProductosVentaPctjSeguro.MesVenta, " &
                    "ven.ProductosVentaPctjSeguro.AnyoVenta, " &
                    "ven.ProductosVentaPctjSeguro.MargenBruto " &
                   "FROM ven.ProductosVentaPctjSeguro " &
                   "WHERE ((ven.ProductosVentaPctjSeguro.IdEmpleadoVendedor)<>0) " &
                    "AND ((ven.ProductosVentaPctjSeguro.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((ven.ProductosVentaPctjSeguro.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY ven.ProductosVentaPctjSeguro.IdEmpleadoVendedor, " &
                    "ven.ProductosVentaPctjSeguro.MesVenta, " &
                    "ven.ProductosVentaPctjSeguro.AnyoVenta, " &
                    "ven.ProductosVentaPctjSeguro.MargenBruto, " &
                    "ven.ProductosVentaPctjSeguro.AnyoVenta " &
                    "ORDER BY ven.ProductosVentaPctjSeguro.IdEmpleadoVendedor, " &
                    "ven.ProductosVentaPctjSeguro.AnyoVenta DESC, " &
                    "ven.ProductosVentaPctjSeguro.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' Insurance totals go to ImporteVtasPrestamoSegu, separate from the financed sale
            ' amount itself.
            drResumen.Item("ImporteVtasPrestamoSegu") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Ventas Financiadas Seguro pendiente de pago"

        ' Insurance amounts on financed sales that are still pending payment. The filters and
        ' grouping are the same as the other financed sources.
        consulta = "SELECT ven.PctjSegurosPrendaVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "Sum(ven.PctjSegurosPrendaVentaReservaPendientePago.Importe) AS ImporteTotal, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.MesVenta, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.AnyoVenta, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.MargenBruto " &
                   "FROM ven.PctjSegurosPrendaVentaReservaPendientePago " &
                   "WHERE ((ven.PctjSegurosPrendaVentaReservaPendientePago.IdEmpleadoVendedor)<>0) " &
                    "AND ((ven.PctjSegurosPrendaVentaReservaPendientePago.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((ven.PctjSegurosPrendaVentaReservaPendientePago.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY ven.PctjSegurosPrendaVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.MesVenta, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.AnyoVenta, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.MargenBruto, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.AnyoVenta " &
                    "ORDER BY ven.PctjSegurosPrendaVentaReservaPendientePago.IdEmpleadoVendedor, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.AnyoVenta DESC, " &
                    "ven.PctjSegurosPrendaVentaReservaPendientePago.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' Stored in ImporteVtasPrestamoSeguPtePago, the column the matching returns region
            ' later subtracts from.
            drResumen.Item("ImporteVtasPrestamoSeguPtePago") = FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes)
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Devoluciones Financiadas"

        ' Financed returns come out of the same ImporteVentasPrestamo column the financed sales
        ' filled, negated in the loop.
        consulta = "SELECT dev.ProductosDevolucionReserva.IdEmpleadoVendedor, " &
                    "Sum(dev.ProductosDevolucionReserva.Importe) AS ImporteTotal, " &
                    "dev.ProductosDevolucionReserva.MesVenta, " &
                    "dev.ProductosDevolucionReserva.AnyoVenta, " &
                    "dev.ProductosDevolucionReserva.MargenBruto " &
                   "FROM dev.ProductosDevolucionReserva " &
                   "WHERE ((dev.ProductosDevolucionReserva.IdEmpleadoVendedor)<>0) " &
                    "AND ((dev.ProductosDevolucionReserva.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((dev.ProductosDevolucionReserva.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY dev.ProductosDevolucionReserva.IdEmpleadoVendedor, " &
                    "dev.ProductosDevolucionReserva.MesVenta, " &
                    "dev.ProductosDevolucionReserva.AnyoVenta, " &
                    "dev.ProductosDevolucionReserva.MargenBruto, " &
                    "dev.ProductosDevolucionReserva.AnyoVenta " &
                    "ORDER BY dev.ProductosDevolucionReserva.IdEmpleadoVendedor, " &
                    "dev.ProductosDevolucionReserva.AnyoVenta DESC, " &
                    "dev.ProductosDevolucionReserva.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' A financed return total of 120.5 with 2 decimals is stored as -120.50 in
            ' ImporteVentasPrestamo.
            drResumen.Item("ImporteVentasPrestamo") = -CDec(FormatNumber(
                readerBDTotales.Item("ImporteTotal"),
                AppConfig.DecimasImportes))
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Devoluciones Financiada pendiente pago"

        ' Returns of financed sales still pending payment. They are summed and negated like the
        ' others, but stored in their own column.
        consulta = "SELECT dev.DevolucionesPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "Sum(dev.DevolucionesPrendaReservaPtePago.Importe) AS ImporteTotal, " &
                    "dev.DevolucionesPrendaReservaPtePago.MesVenta, " &
                    "dev.DevolucionesPrendaReservaPtePago.AnyoVenta, " &
                    "dev.DevolucionesPrendaReservaPtePago.MargenBruto " &
                   "FROM dev.DevolucionesPrendaReservaPtePago " &
                   "WHERE ((dev.DevolucionesPrendaReservaPtePago.IdEmpleadoVendedor)<>0) " &
                    "AND ((dev.DevolucionesPrendaReservaPtePago.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((dev.DevolucionesPrendaReservaPtePago.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY dev.DevolucionesPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "dev.DevolucionesPrendaReservaPtePago.MesVenta, " &
                    "dev.DevolucionesPrendaReservaPtePago.AnyoVenta, " &
                    "dev.DevolucionesPrendaReservaPtePago.MargenBruto, " &
                    "dev.DevolucionesPrendaReservaPtePago.AnyoVenta " &
                    "ORDER BY dev.DevolucionesPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "dev.DevolucionesPrendaReservaPtePago.AnyoVenta DESC, " &
                    "dev.DevolucionesPrendaReservaPtePago.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' The negated total goes to ImportePendientePago, a column that none of the sale
            ' regions in this method write.
            drResumen.Item("ImportePendientePago") = -CDec(
                FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes))
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Devoluciones Financiadas Seguro"

        consulta = "SELECT dev.ProductosDevolucionPctjSeguro.IdEmpleadoVendedor, " &
                    "Sum(dev.ProductosDevolucionPctjSeguro.Importe) AS ImporteTotal, " &
                    "dev.ProductosDevolucionPctjSeguro.MesVenta, " &
                    "dev.ProductosDevolucionPctjSeguro.AnyoVenta, " &
                    "dev.ProductosDevolucionPctjSeguro.MargenBruto " &
                   "FROM dev.ProductosDevolucionPctjSeguro " &
                   "WHERE ((dev.ProductosDevolucionPctjSeguro.IdEmpleadoVendedor)<>0) " &
                    "AND ((dev.ProductosDevolucionPctjSeguro.ImporteSobreComision)=0) "

        ' Same year bound as the other regions, written on one line with no change in meaning.
        If añoCondicion > 0 Then consulta += "AND ((dev.ProductosDevolucionPctjSeguro.AnyoVenta)>" & añoCondicion & ") "
        ' Here the space before the second AnyoVenta sits at the start of the next fragment rather
        ' than at the end of this one, so the joined SQL still separates the column names.
        consulta += "GROUP BY dev.ProductosDevolucionPctjSeguro.IdEmpleadoVendedor, " &
                    "dev.ProductosDevolucionPctjSeguro.MesVenta, " &
                    "dev.ProductosDevolucionPctjSeguro.AnyoVenta, " &
                    "dev.ProductosDevolucionPctjSeguro.MargenBruto," &
                    " dev.ProductosDevolucionPctjSeguro.AnyoVenta " &
                    "ORDER BY dev.ProductosDevolucionPctjSeguro.IdEmpleadoVendedor, " &
                    "dev.ProductosDevolucionPctjSeguro.AnyoVenta DESC, " &
                    "dev.ProductosDevolucionPctjSeguro.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' Insurance returns are negated into ImporteVtasPrestamoSegu, offsetting the insurance
            ' sales stored there.
            drResumen.Item("ImporteVtasPrestamoSegu") = -CDec(
                FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes))
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

#Region "Devoluciones Financiada Seguro pendiente pago"

        ' The last source: insurance returns on financed sales that are still pending payment.
        ' After this region dtResumenes holds every appended row for the recalculated years.
        consulta = "SELECT dev.SegurosDevolucionPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "Sum(dev.SegurosDevolucionPrendaReservaPtePago.Importe) AS ImporteTotal, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.MesVenta, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.AnyoVenta, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.MargenBruto " &
                   "FROM dev.SegurosDevolucionPrendaReservaPtePago " &
                   "WHERE ((dev.SegurosDevolucionPrendaReservaPtePago.IdEmpleadoVendedor)<>0) " &
                    "AND ((dev.SegurosDevolucionPrendaReservaPtePago.ImporteSobreComision)=0) "

        If añoCondicion > 0 Then
            consulta += "AND ((dev.SegurosDevolucionPrendaReservaPtePago.AnyoVenta)>" & añoCondicion & ") "
        End If

        consulta += "GROUP BY dev.SegurosDevolucionPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.MesVenta, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.AnyoVenta, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.MargenBruto, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.AnyoVenta " &
                    "ORDER BY dev.SegurosDevolucionPrendaReservaPtePago.IdEmpleadoVendedor, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.AnyoVenta DESC, " &
                    "dev.SegurosDevolucionPrendaReservaPtePago.MesVenta DESC"

        readerBDTotales = PrimaryConnection.ConsultaBD_DataTableReader(consulta)
        While readerBDTotales.Read
            drResumen = dtResumenes.NewRow
            ' Negated into ImporteVtasPrestamoSeguPtePago, the column filled by the
            ' pending-payment insurance sales region.
            drResumen.Item("ImporteVtasPrestamoSeguPtePago") = -CDec(
                FormatNumber(
                    readerBDTotales.Item("ImporteTotal"),
                    AppConfig.DecimasImportes))
            drResumen.Item("MargenBruto") = readerBDTotales.Item("MargenBruto")
            drResumen.Item("Anyo") = CType(
                readerBDTotales.Item("AnyoVenta"), Integer)
            drResumen.Item("Mes") = CType(
                readerBDTotales.Item("MesVenta"), Integer)
            drResumen.Item("IdEmpleado") = CType(
                readerBDTotales.Item("IdEmpleadoVendedor"), Integer)
            dtResumenes.Rows.Add(drResumen)
        End While

#End Region

        ' Update sends only rows in the Added state, meaning the rows appended in this method.
        ' Rows loaded by Fill stay Unchanged and are not rewritten. The summary rows of the years
        ' read here were removed at the start, so a second run over the same years replaces them.
        daResumen.Update(dtResumenes)

        ' The dates go in as parameters, so the database gets them as dates whatever the
        ' workstation's date order. This update runs even when idEmpleado is 0.
        Using cmdFechas As New OleDb.OleDbCommand(
                "UPDATE EmpleadosBellezaActivo" &
                " SET FechaCalculoVentas=?" &
                ", FechaCalculoVentasHasta=?" &
                " WHERE IdEmpleado=?", SecondaryConnection._conexion)
            ' The parameters are added in the same order as the placeholders: start date, end
            ' date, then the employee key.
            cmdFechas.Parameters.AddWithValue("FechaCalculoVentas", StartDate)
            cmdFechas.Parameters.AddWithValue("FechaCalculoVentasHasta", EndDate)
            cmdFechas.Parameters.AddWithValue("IdEmpleado", idEmpleado)
            ' Runs on SecondaryConnection after Update, so a failure in any earlier query or
            ' conversion leaves these dates unchanged.
            cmdFechas.ExecuteNonQuery()
        End Using
        ' An employee key of 0 skips this second table. EmpleadosBelleza receives only the start
        ' date, with no end date column set.
        If idEmpleado <> 0 Then
            Using cmdFecha As New OleDb.OleDbCommand(
                "UPDATE EmpleadosBelleza" &
                " SET FechaCalculoVentas=?" &
                " WHERE IdEmpleado=?", SecondaryConnection._conexion)
                ' The order again follows the placeholders: the date first, then the employee key
                ' for the WHERE clause.
                cmdFecha.Parameters.AddWithValue("FechaCalculoVentas", StartDate)
                cmdFecha.Parameters.AddWithValue("IdEmpleado", idEmpleado)
                cmdFecha.ExecuteNonQuery()
            End Using
        End If
    End Sub


End Class
