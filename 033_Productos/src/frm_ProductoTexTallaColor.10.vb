' The size and colour window's show and save of the product's own fields (FMFamilia); its variants are
' kept by guardar_TallaColores.
Partial Public Class frm_ProductoTexTallaColor

    Private Function CamposFicha() As Dictionary(Of String, Control)
        Return New Dictionary(Of String, Control) From {
            {c_codigo, txtcodigo}, {c_nombre, txtnombre}, {c_margen, txtmargen}, {"ReferenciaProveedor", txtCodProveedor},
            {"Temporada", cbTemporada}, {"Marca", cbMarca}, {c_comida, chMostrarEnCaja}}
    End Function

    Public Sub MostrarProducto()
        Dim fila As DataGridViewRow = FichaProducto.Mostrar(grid_Productos, CamposFicha())
        _productId = CLng(FichaProducto.Celda(fila, c_ordenLista, 0))
        _mainForm.CargarCodigosBarras(_dbConnection, grid_Codigos, _productId)
    End Sub

    Public Function guardar_datos() As Boolean
        FichaProducto.Guardar(_dbConnection, "FMFamilia", c_ordenLista, _productId, CamposFicha())
        guardar_TallaColores()
        _mainForm.cargarGridProductos(_dbConnection, grid_Productos, _bindingSource, True, False)
        _mainForm.BuscarEnGrid(txtcodigo.Text, "", c_campcodigo_productos, "", grid_Productos)
        MostrarProducto()
        Return True
    End Function

End Class
