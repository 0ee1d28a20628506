' The textile window's show and save: the product's fields in FMFamilia, season and brand included.
Partial Public Class frm_ProductoTexGenerico

    Private Function CamposFicha() As Dictionary(Of String, Control)
        Return New Dictionary(Of String, Control) From {
            {c_codigo, txtcodigo}, {c_nombre, txtnombre}, {c_precio, txtPrecio}, {c_coste, txtCoste}, {c_margen, txtmargen},
            {c_impuesto, txtImpuesto}, {c_impuesto2, txtSegundoImpuesto}, {c_entrada, txtEntrada}, {c_salida, txtSalida},
            {c_stockMinimo, txtStockMinimo}, {c_stock, txtStock}, {c_ci, txtCI}, {c_seccion, cbSeccion}, {"Proveedor", cbProveedor},
            {"ReferenciaProveedor", txtCodProveedor}, {"Temporada", cbTemporada}, {"Marca", cbMarca}, {c_comida, chMostrarEnCaja}}
    End Function

    Public Sub MostrarProducto()
        Dim fila As DataGridViewRow = FichaProducto.Mostrar(grid_Productos, CamposFicha())
        _lastInsertId = CLng(FichaProducto.Celda(fila, c_ordenLista, 0))
        PrincipalLogic.CargarCodigosBarras(_connection, grid_Codigos, _lastInsertId)
    End Sub

    Public Function guardar_datos() As Boolean
        FichaProducto.Guardar(_connection, "FMFamilia", c_ordenLista, _lastInsertId, CamposFicha())
        PrincipalLogic.cargarGridProductos(_connection, grid_Productos, _bindingSource, True, False, False, False, False)
        PrincipalLogic.BuscarEnGrid(txtcodigo.Text, "", c_campcodigo_productos, "", grid_Productos)
        MostrarProducto()
        Return True
    End Function

End Class
