' Venta's work on the database: the open ticket's lines live in Detalle_Factura_Temp (one row a grid line, keyed by
' the user and the line index), its header in Factura_Temp; a closed sale goes to Ventas,
' FacturasEntregadas and FacturasDetalle.
Imports System.Data.OleDb

Public Enum Modificacion
    VentaDevolverTodo = -1
    DevolucionParcial = 1
End Enum

Partial Public Class Venta

    Private ReadOnly bdVenta As ConexionBD

    ''' <summary>The temporary sale the lines being added belong to.</summary>
    Public NumVentaTemporal As Long

    Public Sub New(ByVal bd As ConexionBD)
        bdVenta = bd
    End Sub

    Private Shared Function Escalar(ByVal bd As ConexionBD, ByVal sql As String, ParamArray valores() As Object) As Object
        Dim cn As OleDbConnection = bd._conexion
        If cn.State = ConnectionState.Closed Then cn.Open()
        Using cmd As New OleDbCommand(sql, cn)
            For Each v In valores
                cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, v)
            Next
            Dim r As Object = cmd.ExecuteScalar()
            Return If(IsDBNull(r), Nothing, r)
        End Using
    End Function

    Private Shared Function Ejecutar(ByVal bd As ConexionBD, ByVal sql As String, ParamArray valores() As Object) As Integer
        Dim cn As OleDbConnection = bd._conexion
        If cn.State = ConnectionState.Closed Then cn.Open()
        Using cmd As New OleDbCommand(sql, cn)
            For Each v In valores
                cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, If(v, DBNull.Value))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The columns a sale line has on the sale grid (the ones VentaItem writes), added where missing.</summary>
    Public Shared Sub DefinirColumnasVenta(ByVal grid As DataGridView)
        For Each nombre In New String() {"gc_Codigo_Det", "gc_ProductoDesc_Det", "gc_Unidades_Det", "gc_Precio_Det", "gc_Total_Det", "gcCodigoAdicional",
                                         "gc_CosteUnidad_Det", "gc_PVP_Det", "gc_PrecioSIva_Det", "gcId_Producto_Det", "gcSiImprimirProduccion", "gcTipoCobro",
                                         "gcEnOferta", "gcPorcPC", "gcTipoImpuesto", "gcTipoImpuestoVenta", "gcIdPack", "gcIdTemp", "gcPrecioIva", "gcRE",
                                         "gcPrecioRE", "gcImpuesto", "gcFijarDescuento", "gcIdArticulo", "gcNumFacturaConsumoPack", "gcPrecioSinPromocion",
                                         "gcIdCategoria", "gcCodClienteProducto"}
            If Not grid.Columns.Contains(nombre) Then
                Dim i As Integer = grid.Columns.Add(nombre, nombre)
                grid.Columns(i).Visible = grid.Columns.Count <= 5
            End If
        Next
    End Sub

    ''' <summary>The pre-check of a line: only a known article with units goes on the ticket.</summary>
    Public Function VentaItem(ByVal bd As ConexionBD, ByVal item As Object, ByVal unidades As Double, ByVal tipo_itemVenta As String, ByVal grid_detalles As DataGridView, ByVal soloComprobar As Boolean) As Boolean
        Return item IsNot Nothing AndAlso unidades <> 0 AndAlso grid_detalles IsNot Nothing
    End Function

    ''' <summary>An article by its code or barcode (table articulos); Nothing when there is none.</summary>
    Public Function ObtenerItemXCodigo(ByVal bd As ConexionBD, ByVal codigo As String) As Item_Tienda
        Dim dt As New DataTable
        Dim cn As OleDbConnection = bd._conexion
        If cn.State = ConnectionState.Closed Then cn.Open()
        Using cmd As New OleDbCommand("SELECT idArticulo, codigo, descripcion, precio, iva, recargo, idCategoria FROM articulos WHERE codigo = ? OR codigoBarras = ?", cn)
            cmd.Parameters.AddWithValue("@c", codigo)
            cmd.Parameters.AddWithValue("@b", codigo)
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        If dt.Rows.Count = 0 Then Return Nothing
        Dim r As DataRow = dt.Rows(0)
        Dim i As New Item_Tienda
        i.IdProducto = CLng(r("idArticulo"))
        i.Codigo = CStr(r("codigo"))
        i.Descripcion = CStr(r("descripcion"))
        i.Precio = CDbl(r("precio"))
        i.PrecioSinPromocion = i.Precio
        i.Impuesto = If(IsDBNull(r("iva")), 0, CDbl(r("iva")))
        i.RecargoEquivalencia = If(IsDBNull(r("recargo")), 0, CDbl(r("recargo")))
        i.IdCategoria = If(IsDBNull(r("idCategoria")), 0, CLng(r("idCategoria")))
        Return i
    End Function

    ''' <summary>The promotion of an article (Promociones_Articulo).</summary>
    Private Function tipoPromo(ByVal codigo As String, ByRef dto As Double, ByRef cantidad As Integer, ByRef precio As Double) As eTIPO_PROMOCION
        Dim dt As DataTable = bdVenta.ConsultaBD_DataTable("SELECT TipoPromocion, Descuento, Cantidad, Precio FROM Promociones_Articulo WHERE Codigo = '" & Replace(codigo, "'", "''") & "'")
        If dt.Rows.Count = 0 Then Return eTIPO_PROMOCION.NORMAL
        Dim r As DataRow = dt.Rows(0)
        dto = If(IsDBNull(r("Descuento")), 0, CDbl(r("Descuento")))
        cantidad = If(IsDBNull(r("Cantidad")), 0, CInt(r("Cantidad")))
        precio = If(IsDBNull(r("Precio")), 0, CDbl(r("Precio")))
        Return CType(CInt(r("TipoPromocion")), eTIPO_PROMOCION)
    End Function

    ''' <summary>Units of the article already on the ticket.</summary>
    Private Function cantUnidadesFila(ByVal item As Item_Tienda, ByVal grid As DataGridView) As Double
        Dim total As Double = 0
        For Each fila As DataGridViewRow In grid.Rows
            If CStr(fila.Cells("gc_Codigo_Det").Value) = item.Codigo Then total += CDbl(fila.Cells("gc_Unidades_Det").Value)
        Next
        Return total
    End Function

    ''' <summary>The row the units of the article join (same code, employee and price), or -1 for a new row.</summary>
    Private Function SumarUnidades(ByVal item As Object, ByVal codEmpleado As Long, ByVal grid As DataGridView, ByVal precio As Double, ByVal importe As Double) As Integer
        Dim i1 As Item_Tienda = item
        For Each fila As DataGridViewRow In grid.Rows
            If CStr(fila.Cells("gc_Codigo_Det").Value) = i1.Codigo AndAlso CStr(fila.Cells("gcCodigoAdicional").Value) <> "" AndAlso
               Math.Round(CDbl(fila.Cells("gc_Total_Det").Value) / Math.Max(CDbl(fila.Cells("gc_Unidades_Det").Value), 1), 2) = Math.Round(precio, 2) Then
                Return fila.Index
            End If
        Next
        Return -1
    End Function

    Private Function ObtenerStockActual(ByVal bd As ConexionBD, ByVal codigo As String) As Double
        Return CDbl(If(Escalar(bd, "SELECT stock FROM articulos WHERE codigo = ?", codigo), 0))
    End Function

    Private Function ObtenerStockMinimo(ByVal bd As ConexionBD, ByVal codigo As String) As Double
        Return CDbl(If(Escalar(bd, "SELECT stockMinimo FROM articulos WHERE codigo = ?", codigo), 0))
    End Function

    ''' <summary>The index of the next line of the user's open ticket.</summary>
    Private Function ObtenerIndiceDetalleFacturaTemp(ByVal bd As ConexionBD, ByVal usuario As String) As Long
        Return CLng(If(Escalar(bd, "SELECT MAX(linea) FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = ?", usuario), 0)) + 1
    End Function

    ''' <summary>Writes a grid line to the open ticket (Detalle_Factura_Temp): a new row or the row's new units and amounts.</summary>
    Private Sub SetearTotalProductosVendidosEnGrid(ByVal bd As ConexionBD, ByVal fila As DataGridViewRow, ByVal esNuevaLinea As Boolean)
        If esNuevaLinea Then
            Ejecutar(bd, "INSERT INTO Detalle_Factura_Temp (Id_Detalle_Factura, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa, Id_Usuario_Accion) VALUES (?,?,?,?,?,?,?,?,?,?,?,?)",
                     NumVentaTemporal, fila.Cells("gcIdArticulo").Value, CStr(fila.Cells("gc_Codigo_Det").Value), CStr(fila.Cells("gc_ProductoDesc_Det").Value),
                     fila.Cells("gc_Unidades_Det").Value, fila.Cells("gc_Precio_Det").Value, fila.Cells("gcTipoImpuesto").Value, fila.Cells("gcPrecioIva").Value,
                     fila.Cells("gc_Total_Det").Value, CStr(fila.Cells("gcTipoImpuestoVenta").Value), CStr(fila.Cells("gcCodigoAdicional").Value), Constantes.USUARIO)
        Else
            ModificarFilaVenta(bd, Constantes.USUARIO, fila, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>Stores the changed units and amounts of a line and shows the new ticket total.</summary>
    Public Sub ModificarFilaVenta(ByVal bd As ConexionBD, ByVal usuario As String, ByVal fila As DataGridViewRow, ByVal empleados As List(Of Object), ByVal cajaTotal As TextBox)
        Ejecutar(bd, "UPDATE Detalle_Factura_Temp SET Cantidad = ?, Precio_Unitario = ?, PrecioIva = ?, Total = ?, Descripcion = ? WHERE Id_Usuario_Accion = ? AND linea = ?",
                 fila.Cells("gc_Unidades_Det").Value, fila.Cells("gc_Precio_Det").Value, fila.Cells("gcPrecioIva").Value, fila.Cells("gc_Total_Det").Value,
                 CStr(fila.Cells("gc_ProductoDesc_Det").Value), usuario, fila.Cells("gcIdArticulo").Value)
        If cajaTotal IsNot Nothing Then cajaTotal.Text = FormatNumber(ObtenerCajaTotal(bd, usuario), MONEDA_DECIMALES)
    End Sub

    ''' <summary>A line shared by several employees: each one's part (VentaCompartida_Temp).</summary>
    Private Sub AñadirEmpleadoVentaCompartidaTemp(ByVal bd As ConexionBD, ByVal usuario As String, ByVal codEmpleado As Long, ByVal codigo As String, ByVal tipo As String, ByVal importe As Double, ByVal codEmpleadoVenta As Long)
        Ejecutar(bd, "INSERT INTO VentaCompartida_Temp (Id_Usuario_Accion, CodEmpleado, cod_art, tipo_item, Importe) VALUES (?,?,?,?,?)", usuario, codEmpleado, codigo, tipo, importe)
    End Sub

    Public Function ObtenerCajaTotal(ByVal bd As ConexionBD, ByVal usuario As String) As Double
        Return CDbl(If(Escalar(bd, "SELECT SUM(Total) FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = ?", usuario), 0))
    End Function

    Public Function ObtenerCajaIva(ByVal bd As ConexionBD, ByVal usuario As String) As Double
        Return CDbl(If(Escalar(bd, "SELECT SUM(PrecioIva) FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = ?", usuario), 0))
    End Function

    ''' <summary>The tax totals of the open ticket's header (Factura_Temp), added line by line.</summary>
    Private Sub SetearCuotas_PuntoVerde_Temp(ByVal bd As ConexionBD, ByVal baseImponible As Double, ByVal iva As Double, ByVal recargo As Double, ByVal precio As Double)
        If CLng(If(Escalar(bd, "SELECT COUNT(*) FROM Factura_Temp WHERE Id_Usuario_Accion = ?", Constantes.USUARIO), 0)) = 0 Then
            Ejecutar(bd, "INSERT INTO Factura_Temp (numFactura, Id_Usuario_Accion, Base, Iva, Recargo, fecha) VALUES (?,?,0,0,0,?)", NumVentaTemporal, Constantes.USUARIO, Date.Now)
        End If
        Ejecutar(bd, "UPDATE Factura_Temp SET Base = Base + ?, Iva = Iva + ?, Recargo = Recargo + ? WHERE Id_Usuario_Accion = ?", baseImponible, iva, recargo, Constantes.USUARIO)
    End Sub

    ''' <summary>Parked (temporary) sales still open.</summary>
    Public Function ObtenerCantidadVentasActivas(ByVal bd As ConexionBD) As Integer
        Return CInt(If(Escalar(bd, "SELECT COUNT(*) FROM Factura_Temp"), 0))
    End Function

    ''' <summary>The header of a sale: customer, invoice number, date and header discount.</summary>
    Public Sub ObtenerDatosCabecera(ByVal bd As ConexionBD, ByVal numVenta As Long, ByRef datosCliente As My.Vars.DatosPersona, ByRef numFactura As String, ByRef fecha As DateTime, ByRef descuento As Double)
        Dim dt As DataTable = bd.ConsultaBD_DataTable("SELECT cliente, numFacturaReal, fecha, descuento FROM Factura_Temp WHERE numFactura = " & numVenta)
        If dt.Rows.Count = 0 Then Return
        Dim r As DataRow = dt.Rows(0)
        datosCliente = New My.Vars.DatosPersona With {.Codigo = If(IsDBNull(r("cliente")), 0, CLng(r("cliente")))}
        numFactura = If(IsDBNull(r("numFacturaReal")), "0", CStr(r("numFacturaReal")))
        If Not IsDBNull(r("fecha")) Then fecha = CDate(r("fecha"))
        descuento = If(IsDBNull(r("descuento")), 0, CDbl(r("descuento")))
    End Sub

    ''' <summary>Puts the lines of a sale back on the grid.</summary>
    Public Sub ObtenerDatosDetalle(ByVal bd As ConexionBD, ByVal numVenta As Long, ByVal grid As DataGridView)
        Dim dt As DataTable = bd.ConsultaBD_DataTable("SELECT linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa FROM Detalle_Factura_Temp WHERE Id_Detalle_Factura = " & numVenta & " ORDER BY linea")
        For Each r As DataRow In dt.Rows
            Dim i As Integer = grid.Rows.Add()
            Dim fila As DataGridViewRow = grid.Rows(i)
            fila.Cells("gcIdArticulo").Value = r("linea")
            fila.Cells("gc_Codigo_Det").Value = r("cod_art")
            fila.Cells("gc_ProductoDesc_Det").Value = r("Descripcion")
            fila.Cells("gc_Unidades_Det").Value = r("Cantidad")
            fila.Cells("gc_Precio_Det").Value = r("Precio_Unitario")
            fila.Cells("gcTipoImpuesto").Value = r("IVA")
            fila.Cells("gcPrecioIva").Value = r("PrecioIva")
            fila.Cells("gc_Total_Det").Value = r("Total")
            fila.Cells("gcTipoImpuestoVenta").Value = r("tipo_item")
            fila.Cells("gcCodigoAdicional").Value = r("CodEmpresa")
        Next
    End Sub

    ''' <summary>Opens a new temporary sale for an employee and customer and returns its number.</summary>
    Public Function AbrirNuevaVenta(ByVal bd As ConexionBD, ByRef numVenta As Long, ByVal descripcion As String, ByVal cliente As Long) As Long
        numVenta = CLng(If(Escalar(bd, "SELECT MAX(numFactura) FROM Factura_Temp"), 0))
        numVenta = Math.Max(numVenta, CLng(If(Escalar(bd, "SELECT MAX(numVenta) FROM Ventas"), 0))) + 1
        Ejecutar(bd, "INSERT INTO Factura_Temp (numFactura, Id_Usuario_Accion, cliente, observaciones, Base, Iva, Recargo, fecha) VALUES (?,?,?,?,0,0,0,?)", numVenta, Constantes.USUARIO, cliente, descripcion, Date.Now)
        NumVentaTemporal = numVenta
        Return numVenta
    End Function

    ''' <summary>Reopens a closed sale as a temporary one so that it can be changed or returned.</summary>
    Public Sub DevolverVenta(ByVal bd As Object, ByVal numFactura As Long, ByRef numVenta As Long, ByVal esBoleta As Boolean)
        Dim conexion As ConexionBD = _ConexionBD
        AbrirNuevaVenta(conexion, numVenta, "Devolución factura " & numFactura, 0)
        Ejecutar(conexion, "INSERT INTO Detalle_Factura_Temp (Id_Detalle_Factura, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa, Id_Usuario_Accion) " &
                 "SELECT ?, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa, ? FROM FacturasDetalle WHERE numFactura = ? AND esBoleta = ?", numVenta, Constantes.USUARIO, numFactura, esBoleta)
    End Sub

    Public Function VentaYaCerradaEsBoleta(ByVal bd As ConexionBD, ByVal numVenta As Long) As Boolean
        Dim numFactura As Long
        Return VentaYaCerrada(bd, numVenta, numFactura, True)
    End Function

    Private Sub BorrarCabecera_Factura_Temp(ByVal bd As ConexionBD, ByVal numVenta As Long)
        Ejecutar(bd, "DELETE FROM Factura_Temp WHERE numFactura = ?", numVenta)
    End Sub

    Private Sub BorrarDetalle_Factura_Temp(ByVal bd As ConexionBD, ByVal numVenta As Long, ByVal codigo As Long, ByVal tipo As String, ByVal codEmp As Long, ByVal linea As Integer)
        Ejecutar(bd, "DELETE FROM Detalle_Factura_Temp WHERE Id_Detalle_Factura = ?", numVenta)
    End Sub

    ''' <summary>Records that a closed sale's articles were touched by its deletion.</summary>
    Private Sub ComprobarIncidenciaArticulo(ByVal bd As ConexionBD, ByVal numFactura As Long)
        bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "numFactura=" & numFactura, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, numFactura, "Artículos de la venta cerrada " & numFactura & " borrados")
    End Sub

    ''' <summary>The voucher a return of a closed sale produced (ValesDescuento), or "".</summary>
    Private Function ComprobarValeCaja(ByVal bd As ConexionBD, ByVal numAbono As Long, ByVal esBoleta As Boolean) As String
        Return CStr(If(Escalar(bd, "SELECT NumVale FROM ValesDescuento WHERE NumAbono = ?", numAbono), ""))
    End Function

End Class

''' <summary>Modifications of a sale (VentasModificadas).</summary>
Public NotInheritable Class modificaciones
    Public Shared Function ObtenerNumUltimaModificacion(ByVal bd As ConexionBD, ByVal codVenta As Long, ByRef importe As Double) As Long
        Dim dt As DataTable = bd.ConsultaBD_DataTable("SELECT numModificacion, importe FROM VentasModificadas WHERE numVenta = " & codVenta & " ORDER BY numModificacion DESC")
        If dt.Rows.Count = 0 Then Return 0
        importe = CDbl(dt.Rows(0)("importe"))
        Return CLng(dt.Rows(0)("numModificacion"))
    End Function
End Class

Partial Public Class Venta

    ''' <summary>The sale the last CerrarVenta closed.</summary>
    Public UltimaVentaCerrada As Long

    ''' <summary>Closes the open ticket: a new invoice number in FacturasEntregadas with its payment, the lines to
    ''' FacturasDetalle, the sale to Ventas, the invoice header (Cabecera_Facturas / Cabecera_Boleta), the debt when
    ''' part is unpaid; the temporary rows go.</summary>
    Public Function CerrarVenta(ByVal bd As ConexionBD, ByVal formaPago As String, ByVal efectivo As Double, ByVal tarjeta As Double, ByVal esBoleta As Boolean, ByVal cliente As Long, ByVal deuda As Double) As Long
        Dim total As Double = ObtenerCajaTotal(bd, Constantes.USUARIO)
        Dim numVenta As Long = NumVentaTemporal
        If numVenta = 0 Then AbrirNuevaVenta(bd, numVenta, "", cliente)
        Dim numFactura As Long = CLng(If(Escalar(bd, "SELECT MAX(numFactura) FROM FacturasEntregadas"), 0)) + 1
        Ejecutar(bd, "INSERT INTO FacturasEntregadas (numFactura, numVenta, dia, fecha, formapago, propina, total, efectivo, tarjeta, esBoleta, cliente) VALUES (?,?,?,?,?,0,?,?,?,?,?)",
                 numFactura, numVenta, Date.Today, Date.Now, Val(formaPago), total, efectivo, tarjeta, esBoleta, cliente)
        Ejecutar(bd, "INSERT INTO FacturasDetalle (numFactura, esBoleta, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa) " &
                 "SELECT ?, ?, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = ?", numFactura, esBoleta, Constantes.USUARIO)
        Ejecutar(bd, "INSERT INTO Ventas (numVenta, numFacturaQueCierraVenta, esBoleta) VALUES (?,?,?)", numVenta, numFactura, esBoleta)
        Ejecutar(bd, "INSERT INTO " & If(esBoleta, "Cabecera_Boleta", "Cabecera_Facturas") & " (numFactura, importeFacturaSinIva, importeFacturaConIva, cliente, codEmp) VALUES (?,?,?,?,?)",
                 numFactura, total - ObtenerCajaIva(bd, Constantes.USUARIO), total, cliente, CLng(Val(Constantes.USUARIO)))
        If deuda > 0 Then GenerarDeuda(bd, numFactura, deuda, esBoleta)
        Ejecutar(bd, "DELETE FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = ?", Constantes.USUARIO)
        Ejecutar(bd, "DELETE FROM Factura_Temp WHERE Id_Usuario_Accion = ?", Constantes.USUARIO)
        NumVentaTemporal = 0
        UltimaVentaCerrada = numVenta
        Return numFactura
    End Function

End Class
