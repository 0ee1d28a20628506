' Copies the supplement detail lines of one invoice into FacturasDetalle under a new invoice
' number. For each line paid with card code 4, it also records a matching negative entry in
' Abonos. Each statement is built as SQL text from the current reader row and passed to
' bd.Insert_BD_Local together with the IdHistorico and EsDeUnEmisor fields. Text columns go
' through TextoSql before being wrapped in quotes; other columns are concatenated exactly as they
' come from the row.
Imports System.Data.SqlClient
Imports Utilidades

Partial Public Class Venta


    ''' <summary>
    ''' Passed unchanged with every insert made by GrabarDetalle_Abono; not assigned anywhere in
    ''' this class part.
    ''' </summary>
    Private IdHistorico As String
    Private EsDeUnEmisor As Boolean

    ''' <summary>
    ''' NumFactura selects the source supplement rows and is also stored as numFacturaVenta in
    ''' Abonos, while numFacturaReal becomes the numFactura of every new FacturasDetalle row.
    ''' </summary>
    Public Sub GrabarDetalle_Abono(bd As ConexionBD, numAbono As Long, NumFactura As Long, numFacturaReal As Long, esBoleta As Boolean)
        Dim codigoVale As Long
        Dim consulta As String
        Dim sql As String

        'Comprueba vale caja
        codigoVale = ComprobarValeCaja(bd, numAbono, esBoleta)

        'Selecciona LA Factura
        consulta = "select * from FacturasDetalleSuplementos where numFactura = " & NumFactura
        ' Each row read yields one FacturasDetalle insert, so an invoice with no supplement rows
        ' writes nothing.
        Dim FacSupl As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)

        'Inserto cada suplemento en  la nueva FacturasDetalle
        While FacSupl.Read
            'Tipo producto, forma de pago y  otros
            sql = "insert into FacturasDetalle (numFactura, tipoProducto, formaPago, numFacturaSupl, cantidad, costo, precio, descuento, iva, preciorecargo, "
            sql = sql & "bigSmall, cod_vale, cod_bono, codTarjeta, descTipoTarjeta, numComercio, numAutorizacion, numReferencia, numTerminal, numOperacion, "
            sql = sql & "fechaEmision, horaEmision, entregaEstado, tipoPrenda, categoria, cod_proveedor, cod_categoria, flecos, cod_talla, B_S, descuentoAcumulado, codcolor, descVendedor, numOrden) "
            sql = sql & " values(" & numFacturaReal & ", " & FacSupl("tipoProducto") & ", " & FacSupl("formaPago") & ", " & FacSupl("numFacturaSupl") & ", " & FacSupl("cantidad") & ", "
            sql = sql & FacSupl("costo") & ", " & FacSupl("precio") & ", " & FacSupl("descuento") & ", " & FacSupl("iva") & ", " & FacSupl("preciorecargo") & ", " & FacSupl("bigSmall") & ", "
            sql = sql & FacSupl("cod_vale") & ", "

            sql = sql & FacSupl("cod_bono") & ", " & FacSupl("codTarjeta") & ", " & FacSupl("descTipoTarjeta") & ", " & FacSupl("numComercio") & ", "
            sql = sql & FacSupl("numAutorizacion") & ", " & FacSupl("numReferencia") & ", " & FacSupl("numTerminal") & ", " & FacSupl("numOperacion") & ", '"
            ' A line in state MantenerReservado is written as ReservadoParaMantener; every other
            ' delivery state is copied as is.
            sql = sql & TextoSql(FacSupl("fechaEmision")) & "', '" & TextoSql(FacSupl("horaEmision")) & "', " & IIf(FacSupl("entregaEstado") = Estado.MantenerReservado, Estado.ReservadoParaMantener, FacSupl("entregaEstado")) & ", '" & TextoSql(FacSupl("tipoPrenda")) & "', '"
            sql = sql & TextoSql(FacSupl("categoria")) & "', " & FacSupl("cod_proveedor") & ", " & FacSupl("cod_categoria")
            sql = sql & ", '" & TextoSql(FacSupl("flecos")) & "'"
            sql = sql & ", " & FacSupl("cod_talla")
            sql = sql & ", '" & TextoSql(FacSupl("B_S")) & "'"
            ' A null accumulated discount is replaced by ConstantesDB.DescuentoAcumuladoNull so
            ' the VALUES list still matches the column list; descVendedor below gets the same
            ' treatment with its own constant.
            If IsDBNull(FacSupl("descuentoAcumulado")) = False Then
                sql = sql & ", " & FacSupl("descuentoAcumulado")
            Else
                sql = sql & ", " & ConstantesDB.DescuentoAcumuladoNull
            End If
            sql = sql & ", " & FacSupl("codcolor")
            sql = sql & "," & IIf(IsDBNull(FacSupl("descVendedor")), ConstantesDB.DescVendedorNull, FacSupl("descVendedor"))
            sql = sql & "," & FacSupl("numOrden") & ")"

            bd.Insert_BD_Local("FacturasDetalle", sql, IdHistorico, EsDeUnEmisor, "")

            ' Only codTarjeta 4 produces an Abonos row, written in addition to the detail insert
            ' above.
            If FacSupl("codTarjeta") = 4 Then
                'Inserta bono en Abonos
                sql = "insert into Abonos(numAbono, numFacturaVenta, fecha, hora, importe, numCaja, formaPago"
                sql = sql & ", cod_bono "
                sql = sql & ", numEmisor) "

                sql = sql & " values(" & numAbono & ", " & NumFactura & ", '" & Date.Now.ToShortDateString
                ' The amount is negated, so a row with importe 1500 is stored as -1500, with
                ' formaPago fixed at 1 and the till number taken from My.Settings.numCaja.
                sql = sql & "', '" & TimeOfDay.ToShortTimeString & "', " & -(FacSupl("importe")) & ", " & My.Settings.numCaja & ", " & 1
                sql = sql & ", " & FacSupl("cod_bono")
                sql = sql & ", " & FacSupl("numEmisor") & ")"

                bd.Insert_BD_Local("Abonos", sql, IdHistorico, EsDeUnEmisor, "")
            End If

        End While
        FacSupl.Close()


    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull; otherwise it doubles each single quote so the
    ''' value fits inside a quoted SQL literal, e.g. it's becomes it''s.
    ''' </summary>
    Private Shared Function TextoSql(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function

End Class
