' Adds one item to the open sale shown in a DataGridView and updates the till total. Before the
' line is written, electronic-invoicing checks (VeriFactu and Ticket BAI) can cancel the sale or
' ask the cashier to confirm it. Any promotion for the item then sets the sale price, and may zero
' earlier rows or add a follow-up item. The line is merged into an existing row or added as a new
' one, and is split among the selling employees. Tax and total figures are refreshed from the
' temporary invoice store. Because of Option Compare Text, the = and <> string tests here ignore
' case, so "f" matches "F".
Option Compare Text

Imports System.Data.SqlClient
Imports Utilidades.ConfiguracionRegional
Imports Utilidades.Funciones
Imports FacturacionElectronicaPV

Partial Public Class Venta

    ''' <summary>
    ''' Sells unidades of item onto grid_detalles for the employees in ListaEmpleadosVenta and
    ''' refreshes cajaTotal. A precio above 0 replaces the item's own price; the default -1, or 0,
    ''' keeps it. ListaEmpleadosVenta must hold at least one entry, because the Mid call and the
    ''' per-employee division below need a non-zero count.
    ''' </summary>
    Public Sub VentaItem(bd As Utilidades.ConexionBD, item As Object, ListaEmpleadosVenta As List(Of Object), unidades As Double, grid_detalles As System.Windows.Forms.DataGridView, cajaTotal As System.Windows.Forms.TextBox, ByVal tipo_itemVenta As String, _
          Optional ByVal codPack As Int64 = 0, _
          Optional ByVal numFacturaConsumoPack As Int64 = 0, _
          Optional ByVal dia As Int32 = 0, _
          Optional ByVal codClienteProducto As String = "", _
          Optional precio As Double = -1, _
          Optional ByVal VentaXPeso As Boolean = False, _
          Optional ByVal EsRegalo As Boolean = False)

        ' Each fiscal prompt below returns as soon as the cashier answers No, so execution only
        ' gets past the checks with this flag still True.
        Dim hacerVenta As Boolean = True
        ' The fiscal checks apply only to products and pages, and only when electronic invoicing
        ' is on.
        If Constantes.ES_FACTURA_ELECTRONICA Then
            If item.TipoItem = "Producto" OrElse item.TipoItem = "Página" Then

                If VERIFACTU Then
                    Dim conexion As New FacturacionElectronicaPV.ConexionNet(bd._conexion)
                    ' The NIF is validated only when the item carries an identification type;
                    ' NoDefinido skips the check entirely, and a failed check ends the sale with
                    ' no prompt.
                    If item.TipoIdentificacion <> FacturacionElectronicaPV.TipoIdentificacionAeat_Enum.NoDefinido AndAlso Not FacturacionElectronicaPV.FuncionesComunes.ComprobarLetraNifTicketBaiTPV(conexion, item.Nif) Then
                        Dim respuesta = MsgBox("El Documento de identificación del cliente introducido no cumple las normas establecidas. Revise el campo en la ficha", vbCritical, "No se puede realizar la venta")
                        Return
                    End If

                    ' A True result from ComprobarImpuestoTB marks the tax code as obsolete. The
                    ' cashier may still continue, but must confirm.
                    If FacturacionElectronicaPV.FuncionesComunes.ComprobarImpuestoTB(item.Impuesto) Then
                        Dim respuesta = MsgBox("El Impuesto utilizado '" & item.Impuesto & "' es un impuesto obsoleto y no está permitido por la Agencia Tributaria Española (AEAT). Solo se puede vender si el código ha sido elegido manualmente. No obstante no puede recoger el IVA en el ejercicio fiscal en curso." & vbNewLine & vbNewLine & "¿Desea continuar la venta?", vbYesNo, "No se admite impuesto")
                        hacerVenta = (respuesta = MsgBoxResult.Yes)

                        If respuesta = MsgBoxResult.No Then
                            Return
                        End If
                    End If
                End If

                If TICKET_BAI Then
                    Dim conexion As New FacturacionElectronicaPV.ConexionNet(bd._conexion)
                    ' The Ticket BAI tax check runs only when the consent setting read through
                    ' this connection is active.
                    If FacturacionElectronicaPV.FuncionesComunes.TieneActivadoConsentimientoVeriFactu(conexion) Then


                        If FacturacionElectronicaPV.FuncionesComunes.ComprobarImpuesto(conexion, item.Impuesto) = False Then
                            Dim respuesta = MsgBox("El Impuesto utilizado '" & item.Impuesto & "' no está admitido por Ticket BAI. ¿Desea continuar la venta?", MsgBoxStyle.YesNo, "No se admite impuesto")
                            hacerVenta = (respuesta = MsgBoxResult.Yes)

                            If respuesta = MsgBoxResult.No Then
                                Return
                            End If
                        End If

                    End If
                End If

            End If
        End If


        If hacerVenta Then
            ' Calls the six-argument VentaItem overload first. If it returns False, nothing is
            ' written to the grid and no totals change.
            If VentaItem(bd, item, unidades, tipo_itemVenta, grid_detalles, False) = False Then Return
        End If


        Dim numFacturasVenta = ""

        Dim codigo_empleado_actual As Int64 = 0
        ' item arrives as Object and is read late-bound above. This conversion throws
        ' InvalidCastException if it is not an Item_Tienda.
        Dim i1 As Item_Tienda = item
        Dim precio_producto = i1.Precio
        Dim precioVenta = precio_producto
        ' Keeps the units of this call alone, because unidades is later replaced by the merged row
        ' total. The Punto Verde figures below use this value.
        Dim ventaUnidadesItem = unidades
        Dim cantidad = 0
        Dim porcentaje_produccion As Double? = Nothing
        Dim COD_CLIENTE_PRODUCTO = codClienteProducto
        If precio > 0 Then
            precio_producto = precio
            precioVenta = precio_producto
        End If
        Dim porcentajeDescuento As String = ""
        Dim SiFijarDescuento As Boolean = True
        Dim dtoPromo = 0.0
        cantidad = 0
        Dim precioPromo = 0.0

        ' tipoPromo receives dtoPromo, cantidad and precioPromo, and the branches below rely on
        ' the values they hold afterwards. A gift overrides whatever promotion was found.
        Dim tipoPromocion = tipoPromo(i1.Codigo, dtoPromo, cantidad, precioPromo)
        If EsRegalo Then tipoPromocion = eTIPO_PROMOCION.REGALO

        If tipoPromocion = eTIPO_PROMOCION.DESCUENTO Then

            ' Percentage discount, for example price 10 with dtoPromo 15 gives dto 1.5 and
            ' precioVenta 8.5, rounded to two decimals.
            Dim dto = precio_producto * (dtoPromo / 100)
            precioVenta = Math.Round(precio_producto - dto, 2)

        ElseIf tipoPromocion = eTIPO_PROMOCION.PRECIO_FIJO Then

            ' Both the displayed price and the sale price become the fixed promotional price.
            precioVenta = precioPromo
            precio_producto = precioVenta

        ElseIf tipoPromocion = eTIPO_PROMOCION.MISMO_PRODUCTO Then

            ' Buy-N promotion, checked only when a single unit is added. If cantidad is 3 and the
            ' grid already holds 2 units, 2 + 1 = 3 gives 3 Mod 3 = 0, so this unit is free. It is
            ' shown with a price cell of 1 and a total of 0.
            If unidades = 1 Then

                Dim unidadesAux = cantUnidadesFila(i1, grid_detalles)
                Dim unidades_aux = unidades + unidadesAux

                If unidades_aux Mod cantidad = 0 Then
                    precioVenta = 0
                    precio_producto = 1
                    porcentajeDescuento = "Promoción " & i1.Descripcion
                    Dim precioIva = 0.0
                    Dim pvpFila As Double = 0.0

                    For fila As Integer = 0 To grid_detalles.Rows.Count - 1 Step 1


                        ' precioVenta is already 0 here, so only rows of this product whose price
                        ' cell is 0 match. Their totals and tax cells are reset to 0 and saved
                        ' again through ModificarFilaVenta.
                        If grid_detalles.Rows(fila).Cells("gcId_Producto_Det").Value = i1.IdProducto AndAlso
                               grid_detalles.Rows(fila).Cells("gc_Codigo_Det").Value = CStr(i1.Codigo) AndAlso
                               grid_detalles.Rows(fila).Cells("gc_Precio_Det").Value = precioVenta Then

                            grid_detalles.Rows(fila).Cells("gc_PrecioSIva_Det").Value = 0
                            grid_detalles.Rows(fila).Cells("gc_Total_Det").Value = 0 * grid_detalles.Rows(fila).Cells("gc_Unidades_Det").Value

                            'Calculamos el precioIva
                            precioIva = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, grid_detalles.Rows(fila).Cells("gc_Total_Det").Value, grid_detalles.Rows(fila).Cells("gcImpuesto").Value)

                            'Calculamos el precio PVP
                            pvpFila = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, grid_detalles.Rows(fila).Cells("gc_Total_Det").Value, grid_detalles.Rows(fila).Cells("gcRE").Value)

                            grid_detalles.Rows(fila).Cells("gcPrecioIva").Value = precioIva
                            grid_detalles.Rows(fila).Cells("gcPrecioRE").Value = pvpFila
                            Me.ModificarFilaVenta(bd, Constantes.USUARIO, grid_detalles.Rows(fila), ListaEmpleadosVenta, cajaTotal)
                        End If
                    Next

                    ' In this variant the free line is stored with gcFijarDescuento False. The
                    ' basket variant below leaves it True.
                    SiFijarDescuento = False
                End If


            End If

        ElseIf tipoPromocion = eTIPO_PROMOCION.MISMO_PRODUCTO_CESTA_PROMOCIONAL Then

            If unidades = 1 Then

                Dim unidadesAux = cantUnidadesFila(i1, grid_detalles)
                Dim unidades_aux = unidades + unidadesAux

                If unidades_aux Mod cantidad = 0 Then
                    SiFijarDescuento = True
                    precioVenta = 0
                    precio_producto = 1
                    porcentajeDescuento = "Promoción " & i1.Descripcion
                    Dim precioIva = 0.0
                    Dim pvpFila As Double = 0.0

                    For fila As Integer = 0 To grid_detalles.Rows.Count - 1 Step 1


                        If grid_detalles.Rows(fila).Cells("gcId_Producto_Det").Value = i1.IdProducto AndAlso
                               grid_detalles.Rows(fila).Cells("gc_Codigo_Det").Value = CStr(i1.Codigo) AndAlso
                               grid_detalles.Rows(fila).Cells("gc_Precio_Det").Value = precioVenta Then

                            ' Unlike the branch above, this variant zeroes the price cell itself
                            ' instead of the no-VAT price cell.
                            grid_detalles.Rows(fila).Cells("gc_Precio_Det").Value = 0
                            grid_detalles.Rows(fila).Cells("gc_Total_Det").Value = 0 * grid_detalles.Rows(fila).Cells("gc_Unidades_Det").Value

                            'Calculamos el precioIva
                            precioIva = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, grid_detalles.Rows(fila).Cells("gc_Total_Det").Value, grid_detalles.Rows(fila).Cells("gcImpuesto").Value)

                            'Calculamos el precio PVP
                            pvpFila = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, grid_detalles.Rows(fila).Cells("gc_Total_Det").Value, grid_detalles.Rows(fila).Cells("gcRE").Value)

                            grid_detalles.Rows(fila).Cells("gcPrecioIva").Value = precioIva
                            grid_detalles.Rows(fila).Cells("gcPrecioRE").Value = pvpFila
                            Me.ModificarFilaVenta(bd, Constantes.USUARIO, grid_detalles.Rows(fila), ListaEmpleadosVenta, cajaTotal)
                        End If
                    Next


                End If


            End If

        End If

        Dim precio_productoVenta = precioVenta

        For Each row In ListaEmpleadosVenta
            ' Builds a quoted, comma-separated list of employee descriptions. Two employees A and
            ' B give "'A','B'" once Mid drops the trailing comma; an empty list would give Mid a
            ' negative length.
            numFacturasVenta &= "'" & CType(row, Item_Venta).Descripcion & "',"
        Next
        numFacturasVenta = Mid(numFacturasVenta, 1, numFacturasVenta.Length - 1)

        ' Nothing assigns 0 to an Int64. The code stays 0 unless exactly one employee sells, and 0
        ' later triggers the shared-sale split.
        codigo_empleado_actual = Nothing
        If ListaEmpleadosVenta.Count = 1 Then
            codigo_empleado_actual = CType(ListaEmpleadosVenta.Item(0), Item_Venta).Codigo
        End If

        Dim index As Int32 = -1
        If i1.AgruparUnidades Then
            ' Items that group units try to merge into an existing row, passing the unit sale
            ' price and this call's line total. SumarUnidades returns the row index or -1.
            index = Me.SumarUnidades(item, codigo_empleado_actual, grid_detalles, precio_productoVenta, precio_productoVenta * unidades)
        End If

        If index = -1 AndAlso i1.AgruparUnidades = False Then
            ' Items that don't group units pass the raw precio argument, which may still be -1,
            ' together with the unit sale price.
            index = Me.SumarUnidades(item, codigo_empleado_actual, grid_detalles, precio, precio_productoVenta)
        End If

        Dim SiNuevaLinea As Boolean = False

        ' Sales by weight always get a new row, even when a matching row exists.
        If index = -1 Or VentaXPeso Then
            SiNuevaLinea = True
            grid_detalles.Rows.Add()
            index = grid_detalles.Rows.Count - 1

            If Constantes.CONTROL_STOCK And tipo_itemVenta = "F" Then
                Dim stockActual = ObtenerStockActual(bd, i1.Codigo)
                Dim stockMinimo = ObtenerStockMinimo(bd, i1.Codigo)
                ' Only for "F" items with stock control on, the units cell is coloured when
                ' current stock is below the minimum.
                If stockActual < stockMinimo Then grid_detalles.Rows(index).Cells("gc_Unidades_Det").Style.BackColor = Color.LightCoral
            End If
        Else
            ' When merging, unidades becomes the row's new total. From here on, row totals and tax
            ' totals cover every unit on that line.
            unidades = unidades + grid_detalles.Rows(index).Cells("gc_Unidades_Det").Value
        End If

        Dim precioSinIva As Double = precioVenta
        ' Per-unit VAT and equivalence surcharge, worked out from the sale price according to
        ' whether prices include VAT. They are then multiplied by the merged units.
        Dim impuesto = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, precioVenta, i1.Impuesto)
        Dim pvp = ObtenerValorImpuesto(Constantes.INCLUYE_IVA, precioVenta, i1.RecargoEquivalencia)

        impuesto = CalcularImporte(impuesto)
        pvp = CalcularImporte(pvp)

        Dim precioIvaTotal = impuesto * unidades
        Dim precioREtotal = pvp * unidades

        ' These item types are recorded as "Descuento" lines with a price cell of 1 and no VAT or
        ' surcharge totals.
        If tipo_itemVenta = "G" OrElse tipo_itemVenta = "A" OrElse tipo_itemVenta = "FP" OrElse tipo_itemVenta = "V" OrElse tipo_itemVenta = "T" OrElse tipo_itemVenta = "C" Then
            porcentajeDescuento = "Descuento"
            precio_producto = 1
            precioIvaTotal = 0
            precioREtotal = 0
        End If

        grid_detalles.Rows(index).Cells("gc_Codigo_Det").Value = i1.Codigo

        If porcentajeDescuento <> "" Then
            grid_detalles.Rows(index).Cells("gc_ProductoDesc_Det").Value = porcentajeDescuento
        Else
            ' Both IIf branches yield the item's description as text.
            grid_detalles.Rows(index).Cells("gc_ProductoDesc_Det").Value = IIf(tipo_itemVenta = "F" = True, "" & i1.Descripcion, i1.Descripcion)
        End If

        ' The price cell holds precio_producto, which is 1 for free promotion units and
        ' discount-type lines, while the total cell uses the real sale price.
        grid_detalles.Rows(index).Cells("gc_Precio_Det").Value = precio_producto
        grid_detalles.Rows(index).Cells("gcCodigoAdicional").Value = numFacturasVenta
        grid_detalles.Rows(index).Cells("gc_Unidades_Det").Value = unidades
        grid_detalles.Rows(index).Cells("gc_CosteUnidad_Det").Value = Math.Round(precio_producto * unidades, MONEDA_DECIMALES)
        grid_detalles.Rows(index).Cells("gc_PVP_Det").Value = CajaImporte
        grid_detalles.Rows(index).Cells("gc_Total_Det").Value = Math.Round(precio_productoVenta * unidades, 2)
        grid_detalles.Rows(index).Cells("gcId_Producto_Det").Value = 0
        ' porcentaje_produccion is never assigned in this method, so this flag is always set to
        ' True.
        grid_detalles.Rows(index).Cells("gcSiImprimirProduccion").Value = (porcentaje_produccion Is Nothing)
        grid_detalles.Rows(index).Cells("gcTipoCobro").Value = False
        grid_detalles.Rows(index).Cells("gcEnOferta").Value = False
        grid_detalles.Rows(index).Cells("gcPorcPC").Value = 0
        grid_detalles.Rows(index).Cells("gcTipoImpuesto").Value = i1.Impuesto
        grid_detalles.Rows(index).Cells("gcTipoImpuestoVenta").Value = tipo_itemVenta
        grid_detalles.Rows(index).Cells("gcIdPack").Value = codPack
        grid_detalles.Rows(index).Cells("gcIdTemp").Value = mOrigenPedido
        grid_detalles.Rows(index).Cells("gcPrecioIva").Value = CalcularImporte(precioIvaTotal)
        grid_detalles.Rows(index).Cells("gcRE").Value = i1.RecargoEquivalencia
        grid_detalles.Rows(index).Cells("gcPrecioRE").Value = CalcularImporte(precioREtotal)
        grid_detalles.Rows(index).Cells("gcFijarDescuento").Value = SiFijarDescuento


        'Asignamos al IdArticulo el idmovimientoStock de la tabla detallefactura
        If IsNothing(grid_detalles.Rows(index).Cells("gcIdArticulo").Value) Then
            grid_detalles.Rows(index).Cells("gcIdArticulo").Value = ObtenerIndiceDetalleFacturaTemp(bd, Constantes.USUARIO)
        End If

        grid_detalles.Rows(index).Cells("gcNumFacturaConsumoPack").Value = numFacturaConsumoPack
        grid_detalles.Rows(index).Cells("gcPrecioSinPromocion").Value = i1.PrecioSinPromocion

        grid_detalles.Rows(index).Cells("gcIdCategoria").Value = i1.IdCategoria 'idCategoria

        ' An empty client product code leaves any value already on a merged row untouched.
        If COD_CLIENTE_PRODUCTO.Length > 0 Then

            grid_detalles.Rows(index).Cells("gcCodClienteProducto").Value = COD_CLIENTE_PRODUCTO

        End If

        ' Follow-up promotion items are given a "$" prefix further down, which is what paints them
        ' yellow here.
        If i1.Descripcion.ToString.Contains("$") Then
            grid_detalles.Rows(index).DefaultCellStyle.BackColor = Color.Yellow
        End If

        grid_detalles.Rows(index).Selected = True
        grid_detalles.CurrentCell = grid_detalles.Rows(index).Cells("gc_Precio_Det")
        ' SiNuevaLinea tells SetearTotalProductosVendidosEnGrid whether the row was just created
        ' or merged into.
        Me.SetearTotalProductosVendidosEnGrid(bd, grid_detalles.Rows(index), SiNuevaLinea)

        If codigo_empleado_actual = 0 Then
            ' Shared sale: the line amount is split evenly. For example, 8.5 × 2 units among 2
            ' employees gives 8.5 each, recorded once per employee.
            Dim Importe_Por_empleado = precio_productoVenta * unidades / ListaEmpleadosVenta.Count

            If tipo_itemVenta = "F" OrElse tipo_itemVenta = "C" Then
                Importe_Por_empleado = precio_productoVenta * unidades / ListaEmpleadosVenta.Count
            End If

            For Each empleado As Item_Venta In ListaEmpleadosVenta
                Me.AñadirEmpleadoVentaCompartidaTemp(bd, Constantes.USUARIO, empleado.Codigo, i1.Codigo, tipo_itemVenta, Importe_Por_empleado, empleado.Codigo)
            Next
        End If

        ' Reads the accumulated VAT from the temporary store. It is used only in the VAT-included
        ' branch below.
        Dim precioIvaV = Me.ObtenerCajaIva(bd, Constantes.USUARIO)

        If Constantes.CUOTA_PUNTO_VERDE Then

            ' Each branch passes amounts for this call's units only, not the merged row total.
            Me.SetearCuotas_PuntoVerde_Temp(bd, precioSinIva * ventaUnidadesItem, impuesto * ventaUnidadesItem, pvp * ventaUnidadesItem, precio_productoVenta)

        ElseIf Constantes.INCLUYE_IVA = True Then

            Me.SetearCuotas_PuntoVerde_Temp(bd, precioSinIva * ventaUnidadesItem, precioIvaV, pvp * ventaUnidadesItem, precio_productoVenta)

        Else

            ' Without VAT included, the surcharge amount is sent as 0 when the row's surcharge
            ' total is 0, as happens for the discount-type lines above.
            Me.SetearCuotas_PuntoVerde_Temp(bd, precioSinIva * ventaUnidadesItem, impuesto * ventaUnidadesItem, If(precioREtotal = 0, 0.0, pvp * ventaUnidadesItem), precio_productoVenta)

        End If

        ' The till total comes from the temporary store, not from summing grid cells, so it
        ' reflects every recorded change.
        Dim cajaTotal_ = Me.ObtenerCajaTotal(bd, Constantes.USUARIO)

        cajaTotal.Text = FormatNumber(cajaTotal_, MONEDA_DECIMALES, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        '//SiPodemos
        If tipoPromocion = eTIPO_PROMOCION.DESCUENTO OrElse tipoPromocion = eTIPO_PROMOCION.MISMO_PRODUCTO Then
            tipoPromocion = eTIPO_PROMOCION.NORMAL

            ' For discount and buy-N promotions, the item whose code is the text of cantidad is
            ' loaded. It runs regardless of the buy-N checks above.
            Dim i As Item_Tienda = ObtenerItemXCodigo(bd, CStr(cantidad))
            i.Descripcion = "$" & i.Descripcion
            ' Sells one unit of the follow-up item as type "F" with the same pack, invoice and
            ' client codes. The nested call repeats this whole method, including its own checks
            ' and promotion lookup.
            Me.VentaItem(bd, i, ListaEmpleadosVenta, 1, grid_detalles, cajaTotal, "F", codPack, numFacturaConsumoPack, , codClienteProducto)
        End If

    End Sub


End Class
