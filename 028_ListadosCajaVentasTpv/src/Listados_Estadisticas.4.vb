' Rebuilds the EstadisticasVentas report table from the sales data in bd_anterior, then writes the
' company, shop and date range onto report 37 in FastInforme. CrearListadoBeneficios empties the
' table and loads its column schema into an in-memory DataTable through an adapter with a
' generated insert command. It then fills that DataTable in three reading passes and writes every
' new row with one Update. tipo_Programa chooses between invoice queries and ticket queries, and
' codProveedor adds a supplier filter to every query. tiendaSel, desde, hasta, migracion,
' Emp_Nombre and espacio are read here but not set.
Partial Public Class Listados_Estadisticas
    ''' <summary>
    ''' Must be non-null before CrearListadoBeneficios runs, since Contains is called on it.
    ''' Containing CajaVuelto or TactilVuelto switches every query to tickets and leaves only the
    ''' first pass reading rows.
    ''' </summary>
    Public tipo_Programa As String
    ''' <summary>
    ''' Any value above -1 appends cod_Proveedor=value to each of the three queries; -1 or lower
    ''' leaves the supplier unfiltered.
    ''' </summary>
    Public codProveedor As Long
    Sub CrearListadoBeneficios()

        ' Clears earlier results so the rows added below are the table's only content.
        bdInformes.GrabacionBD("TRUNCATE TABLE EstadisticasVentas")

        Dim reader As OleDb.OleDbDataReader

        'tabla de los informes, para insertar los nuevos registros por cada tienda
        Dim TablaBenef As New DataTable
        ' The cod=-1 filter only serves to load EstadisticasVentas' column schema into TablaBenef,
        ' so NewRow yields rows with the right columns and the command builder has a select to
        ' derive the insert from.
        Dim adaptador As New OleDb.OleDbDataAdapter("select * from EstadisticasVentas where cod=-1", conexionInformes)
        Dim builder As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(adaptador)
        ' GetInsertCommand(True) names its parameters after the columns; Update uses this command
        ' for each row in Added state, which covers every row the loops add.
        Dim updateCmd As OleDb.OleDbCommand = builder.GetInsertCommand(True)
        adaptador.InsertCommand = updateCmd
        ' resultadoB takes Fill's row count here and is overwritten by Update's count at the end.
        Dim resultadoB As Integer = adaptador.Fill(TablaBenef)

        Dim sql1 As String = ""
        ' Computed once and reused: it picks tablaOrigen for the shop filter and keeps the second
        ' and third loops from reading.
        Dim esTicket As Boolean = tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto")
        ' The shop filter qualifies tipoorigen with this name, so it has to match the table in
        ' whichever query ends up in sql1: TicketsVentas for tickets, RegistroCambios for
        ' invoices.
        Dim tablaOrigen As String = If(esTicket, "TicketsVentas", "RegistroCambios")
        sql1 = "SELECT  RegistroCambios.Fecha, RegistroCambios.TipoOrigen, RegistroCambios.cod_Factura, RegistroCambios.TipoMov, RegistroCambios.idFactura, Facturas_Ventas.Ruta_Factura, RegistroCambios.cod_Linea, " &
            "RegistroCambios.cod_Articulo, RegistroCambios.Descrip, RegistroCambios.Cantidad, RegistroCambios.precioCompra, RegistroCambios.precio_compraSiva, RegistroCambios.precioVenta/RegistroCambios.Cantidad as precioVenta, RegistroCambios.precioVenta as precioVentasiva, RegistroCambios.Familia " &
            "FROM Facturas_Ventas INNER JOIN RegistroCambios ON Facturas_Ventas.Cod_Factura = RegistroCambios.cod_Factura where ((Facturas_Ventas.codProveedor 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ")"

        'FACTURACION PORVUELTO
        If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then sql1 = "SELECT ticketsVentas.fechahora_ticket as Fecha, ticketsVentas.TipoOrigen, TicketsVentas.totalTicket, 'V' as TipoMov, TicketsVentas.idTicket as idFactura, '' as Ruta_Factura, LineasTicketVenta.codProducto as cod_Linea, LineasTicketVenta.idStock as cod_Articulo, " & "LineasTicketVenta.descripcionArticulo as Descrip, LineasTicketVenta.unidadesArticulo as Cantidad, LineasTicketVenta.precioCompra, LineasTicketVenta.precioCompra/((100+ LineasTicketVenta.IVA)/100) as precio_compraSiva, LineasTicketVenta.precioVenta/LineasTicketVenta.unidadesArticulo as precioVenta, LineasTicketVenta.precioVenta as precioVentasiva, LineasTicketVenta.ID_Familia as Familia " & "FROM TicketsVentas INNER JOIN LineasTicketVenta ON TicketsVentas.idTicket = LineasTicketVenta.idTicket where ((ticketsVentas.fechahora_ticket 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ")"

        ' Appended unqualified after whichever query was chosen, so cod_Proveedor must resolve to
        ' a single column of the joined tables.
        If codProveedor > -1 Then sql1 = sql1 & " And cod_Proveedor=" & codProveedor
        ' The shop code is tested bare (twice) and with C and T suffixes, so tiendaSel T1 matches
        ' tipoorigen T1, T1C or T1T. Doubling quotes keeps a code containing an apostrophe from
        ' ending the literal early.
        If tiendaSel <> "" Then sql1 = sql1 & " And (" & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "C' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "T')"


        ' Reads from bd_anterior while the results go to bdInformes through the adapter.
        reader = bd_anterior.ConsultaBD(sql1)

        ' Copies each result row into a new DataRow. Columns not set here keep their default
        ' values when inserted.
        While reader.Read
            Dim rr As DataRow = TablaBenef.NewRow
            rr.Item("Fecha") = reader.Item("Fecha")

            ' When TipoOrigen holds text it replaces the value just stored in Fecha, so that
            ' column holds either the date or the origin code.
            If Not IsDBNull(reader.Item("TipoOrigen")) Then
                If reader.Item("TipoOrigen").ToString.Length > 0 Then
                    rr.Item("Fecha") = reader.Item("TipoOrigen")
                End If

            End If
            rr.Item("ruta_Factura") = reader.Item("ruta_Factura")
            rr.Item("cod_Articulo") = reader.Item("cod_Articulo")
            rr.Item("Descrip") = reader.Item("Descrip")
            rr.Item("Cantidad") = reader.Item("Cantidad")
            rr.Item("precioVentaSiva") = reader.Item("precioVentaSiva")
            rr.Item("precioCompra") = reader.Item("precioCompra")
            ' cod_Factura takes idFactura rather than the query's cod_Factura, so both columns
            ' start with the same value.
            rr.Item("cod_Factura") = reader.Item("idFactura")
            rr.Item("idFactura") = reader.Item("idFactura")

            ' Same test as esTicket. In this pass the ticket query is the one read, so TotalTicket
            ' exists in the reader.
            If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then
                Dim totalDevuelto As Double = 0
                ' Passes the ticket id, its total and totalDevuelto; the returned text is appended
                ' after a space to Ruta_Factura, which the ticket query sets to an empty string.
                Dim observ As String = CajaData.DbLookups.GetDetailAndAmount(bd_anterior, reader.Item("idFactura"), reader.Item("TotalTicket"), totalDevuelto)
                rr.Item("ruta_Factura") = reader.Item("ruta_Factura") & " " & observ
                'Es devolucion
                ' cambiar precio venta por el devuelto
                If Not IsDBNull(reader.Item("TotalTicket")) Then If reader.Item("TotalTicket").ToString.Length > 0 And reader.Item("TotalTicket").ToString <> "" Then rr.Item("precioVentaSiva") = totalDevuelto
                ' Joins the id and total as text, so ticket 15 with total 20.5 gives 1520.5; how
                ' the total is written follows the current culture.
                rr.Item("idFactura") = reader.Item("idFactura") & reader.Item("TotalTicket")

            End If
            ' Rows only build up in memory; nothing reaches the database until Update.
            TablaBenef.Rows.Add(rr)

        End While
        ' Second pass, over direct-sale invoices. The ticket programs read no rows here: their
        ' ticket query was read in the first pass.
        sql1 = "SELECT  RegistroCambios.Fecha, RegistroCambios.TipoOrigen, RegistroCambios.cod_Factura, RegistroCambios.TipoMov, RegistroCambios.idFactura, Facturas_Venta_Directa.Ruta_Factura, RegistroCambios.cod_Linea, " &
            "RegistroCambios.cod_Articulo, RegistroCambios.Descrip, RegistroCambios.Cantidad, RegistroCambios.precioCompra, RegistroCambios.precio_compraSiva, RegistroCambios.precioVenta/RegistroCambios.Cantidad as precioVenta, RegistroCambios.precioVenta as precioVentasiva, RegistroCambios.Familia " &
            "FROM Facturas_Venta_Directa INNER JOIN RegistroCambios ON Facturas_Venta_Directa.Cod_Factura = RegistroCambios.cod_Factura where ((Facturas_Venta_Directa.codProveedor 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ") "

        'FACTURACION PORVUELTO
        If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then sql1 = "SELECT ticketsVentas.fechahora_ticket as Fecha, ticketsVentas.TipoOrigen, TicketsVentas.totalTicket,'V' as TipoMov, TicketsVentas.idTicket as idFactura, '' as Ruta_Factura, LineasTicketVenta.codProducto as cod_Linea, LineasTicketVenta.idStock as cod_Articulo, " & "LineasTicketVenta.descripcionArticulo as Descrip, LineasTicketVenta.unidadesArticulo as Cantidad, LineasTicketVenta.precioCompra, LineasTicketVenta.precioCompra/((100+ LineasTicketVenta.IVA)/100) as precio_compraSiva, LineasTicketVenta.precioVenta/LineasTicketVenta.unidadesArticulo as precioVenta, LineasTicketVenta.precioVenta as precioVentasiva, LineasTicketVenta.ID_Familia as Familia " & "FROM TicketsVentas INNER JOIN LineasTicketVenta ON TicketsVentas.idTicket = LineasTicketVenta.idTicket where ((ticketsVentas.fechahora_ticket 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ")"

        If codProveedor > -1 Then sql1 = sql1 & " And cod_Proveedor=" & codProveedor
        If tiendaSel <> "" Then sql1 = sql1 & " And (" & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "C' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "T')"


        ' For ticket programs this query still runs, but the loop below reads none of its rows.
        reader = bd_anterior.ConsultaBD(sql1)

        ' Not esTicket is tested before Read, so for ticket programs the reader is never advanced.
        While Not esTicket AndAlso reader.Read
            Dim rr As DataRow = TablaBenef.NewRow
            ' Same field copying as the first pass, with rows here coming from
            ' Facturas_Venta_Directa lines.
            rr.Item("Fecha") = reader.Item("Fecha")

            If Not IsDBNull(reader.Item("TipoOrigen")) Then
                If reader.Item("TipoOrigen").ToString.Length > 0 Then
                    rr.Item("Fecha") = reader.Item("TipoOrigen")
                End If

            End If
            rr.Item("ruta_Factura") = reader.Item("ruta_Factura")
            rr.Item("cod_Articulo") = reader.Item("cod_Articulo")
            rr.Item("Descrip") = reader.Item("Descrip")
            rr.Item("Cantidad") = reader.Item("Cantidad")
            rr.Item("precioVentaSiva") = reader.Item("precioVentaSiva")
            rr.Item("precioCompra") = reader.Item("precioCompra")
            rr.Item("cod_Factura") = reader.Item("idFactura")
            rr.Item("idFactura") = reader.Item("idFactura")

            If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then
                Dim totalDevuelto As Double = 0
                Dim observ As String = CajaData.DbLookups.GetDetailAndAmount(bd_anterior, reader.Item("idFactura"), reader.Item("TotalTicket"), totalDevuelto)
                rr.Item("ruta_Factura") = reader.Item("ruta_Factura") & " " & observ
                'Es devolucion
                ' cambiar precio venta por el devuelto
                If Not IsDBNull(reader.Item("TotalTicket")) Then If reader.Item("TotalTicket").ToString.Length > 0 And reader.Item("TotalTicket").ToString <> "" Then rr.Item("precioVentaSiva") = totalDevuelto
                rr.Item("idFactura") = reader.Item("idFactura") & reader.Item("TotalTicket")

            End If
            TablaBenef.Rows.Add(rr)

        End While

        'preparar las II con sus cantidades de devoluciones y salidas traslados

        sql1 = "SELECT  RegistroCambios.Fecha, RegistroCambios.TipoOrigen, RegistroCambios.cod_Factura, RegistroCambios.TipoMov, RegistroCambios.idFactura, Facturas_Ventas.Ruta_Factura, RegistroCambios.cod_Linea, " &
            "RegistroCambios.cod_Articulo, RegistroCambios.Descrip, -RegistroCambios.Cantidad as Cantidad, RegistroCambios.precioCompra, RegistroCambios.precio_compraSiva, RegistroCambios.precioVenta/RegistroCambios.Cantidad as precioVenta, RegistroCambios.precioVenta as precioVentasiva, RegistroCambios.Familia " &
            "FROM Facturas_Ventas INNER JOIN RegistroCambios ON Facturas_Ventas.Cod_Factura = RegistroCambios.cod_Factura where ((Facturas_Ventas.codProveedor 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ")"

        'FACTURACION PORVUELTO
        If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then sql1 = "SELECT ticketsVentas.fechahora_ticket as Fecha, ticketsVentas.TipoOrigen, TicketsVentas.totalTicket,'V' as TipoMov, TicketsVentas.idTicket as idFactura, '' as Ruta_Factura, LineasTicketVenta.codProducto as cod_Linea, LineasTicketVenta.idStock as cod_Articulo, " & "LineasTicketVenta.descripcionArticulo as Descrip, LineasTicketVenta.unidadesArticulo as Cantidad, LineasTicketVenta.precioCompra, LineasTicketVenta.precioCompra/((100+ LineasTicketVenta.IVA)/100) as precio_compraSiva, LineasTicketVenta.precioVenta/LineasTicketVenta.unidadesArticulo as precioVenta, LineasTicketVenta.precioVenta as precioVentasiva, LineasTicketVenta.ID_Familia as Familia " & "FROM TicketsVentas INNER JOIN LineasTicketVenta ON TicketsVentas.idTicket = LineasTicketVenta.idTicket where ((ticketsVentas.fechahora_ticket 
            as desde" & Format(desde, DateFormat) & " and hasta" & Format(hasta, DateFormat) & ")"

        If codProveedor > -1 Then sql1 = sql1 & " And cod_Proveedor=" & codProveedor
        If tiendaSel <> "" Then sql1 = sql1 & " And (" & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "C' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "' or  " & tablaOrigen & ".tipoorigen='" & Replace(tiendaSel, "'", "''") & "T')"

        ' Third pass reads the same Facturas_Ventas lines as the first pass, with Cantidad negated
        ' in the SQL, so each line appears a second time with the opposite sign.
        reader = bd_anterior.ConsultaBD(sql1)
        While Not esTicket AndAlso reader.Read
            Dim rr As DataRow = TablaBenef.NewRow
            rr.Item("Fecha") = reader.Item("Fecha")

            If Not IsDBNull(reader.Item("TipoOrigen")) Then
                If reader.Item("TipoOrigen").ToString.Length > 0 Then
                    rr.Item("Fecha") = reader.Item("TipoOrigen")
                End If

            End If
            rr.Item("ruta_Factura") = reader.Item("ruta_Factura")
            rr.Item("cod_Articulo") = reader.Item("cod_Articulo")
            rr.Item("Descrip") = reader.Item("Descrip")
            ' Cantidad arrives already negated by the query.
            rr.Item("Cantidad") = reader.Item("Cantidad")
            rr.Item("precioVentaSiva") = reader.Item("precioVentaSiva")
            ' precioCompra is negated here while precioVentaSiva keeps its sign. Example: a line
            ' of 2 units bought at 5 is stored once as 2 and 5 and again as -2 and -5.
            rr.Item("precioCompra") = -reader.Item("precioCompra")
            rr.Item("cod_Factura") = reader.Item("idFactura")
            rr.Item("idFactura") = reader.Item("idFactura")

            If tipo_Programa.Contains("CajaVuelto") Or tipo_Programa.Contains("TactilVuelto") Then
                Dim totalDevuelto As Double = 0
                Dim observ As String = CajaData.DbLookups.GetDetailAndAmount(bd_anterior, reader.Item("idFactura"), reader.Item("TotalTicket"), totalDevuelto)
                rr.Item("ruta_Factura") = reader.Item("ruta_Factura") & " " & observ
                'Es devolucion
                ' cambiar precio venta por el devuelto
                If Not IsDBNull(reader.Item("TotalTicket")) Then If reader.Item("TotalTicket").ToString.Length > 0 And reader.Item("TotalTicket").ToString <> "" Then rr.Item("precioVentaSiva") = totalDevuelto
                rr.Item("idFactura") = reader.Item("idFactura") & reader.Item("TotalTicket")

            End If
            TablaBenef.Rows.Add(rr)

        End While

        'inserto los totales
        resultadoB = adaptador.Update(TablaBenef)
        ' Ruta_Abs of report 37 becomes the company name and espacio joined by a hyphen, each with
        ' quotes doubled. vh receives the affected-row count.
        Dim vh As Integer = bdInformes.GrabacionBD("UPDATE FastInforme SET Ruta_Abs='" & Replace(Emp_Nombre, "'", "''") & "-" & Replace(espacio, "'", "''") & "' where Cod=37")
        ' parametro1 gets the shop only when migracion is True; otherwise it keeps its earlier
        ' value.
        If migracion = True Then bdInformes.GrabacionBD("UPDATE FastInforme SET parametro1='" & Replace(tiendaSel, "'", "''") & "' WHERE cod=37")

        ' parametro2 holds both dates in short form separated by a space; the date format follows
        ' the current culture.
        Dim vh2 As Integer = bdInformes.GrabacionBD("UPDATE FastInforme SET parametro2='" & desde.ToShortDateString & " " & hasta.ToShortDateString & "' WHERE cod=37")
    End Sub
End Class
