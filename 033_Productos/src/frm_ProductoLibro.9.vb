' The book window's show and save: the product's fields in FMFamilia, the book's own in producto_libro_textil.
Partial Public Class frm_ProductoLibro

    Private Function CamposFicha() As Dictionary(Of String, Control)
        Return New Dictionary(Of String, Control) From {
            {c_codigo, txtcodigo}, {c_nombre, txtnombre}, {c_precio, txtPrecio}, {c_coste, txtCoste}, {c_margen, txtmargen},
            {c_impuesto, txtImpuesto}, {c_impuesto2, txtSegundoImpuesto}, {c_entrada, txtEntrada}, {c_salida, txtSalida},
            {c_stockMinimo, txtStockMinimo}, {c_stock, txtStock}, {c_ci, txtCI}, {c_seccion, cbSeccion}, {"Proveedor", cbProveedor},
            {"ReferenciaProveedor", txtCodProveedor}, {"Temporada", cbTemporada}, {c_comida, chMostrarEnCaja},
            {"Editorial", cbEditorial}, {"Autor", cbAutor}, {"Isbn2007", txtIsbn}}
    End Function

    Private Function CamposLibro() As Dictionary(Of String, Control)
        Return New Dictionary(Of String, Control) From {
            {"Genero", cbGenero}, {"Lengua", cbLengua}, {"Paginas", txtNroPag}, {"Encuadernacion", txtEncuadernacion},
            {"Ubicacion", txtUbicacion}, {"Sinopsis", txtSinopsis}}
    End Function

    Public Sub MostrarProducto()
        Dim fila As DataGridViewRow = FichaProducto.Mostrar(grid_Productos, CamposFicha())
        _currentProductId = CLng(FichaProducto.Celda(fila, c_ordenLista, 0))
        _principal.CargarCodigosBarras(_connection, grid_Codigos, _currentProductId)
        _currentAction = ""
    End Sub

    Public Function guardar_datos() As Boolean
        FichaProducto.Guardar(_connection, "FMFamilia", c_ordenLista, _currentProductId, CamposFicha())
        FichaProducto.Guardar(_connection, "producto_libro_textil", "ID", _currentProductId, CamposLibro())
        _principal.cargarGridProductos(_connection, grid_Productos, _productBindingSource, True, True, True, True, True)
        _principal.BuscarEnGrid(txtcodigo.Text, "", c_campcodigo_productos, "", grid_Productos)
        MostrarProducto()
        Return True
    End Function

End Class
