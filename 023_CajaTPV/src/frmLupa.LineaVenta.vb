' frmLupa: its language and translator, and the filling of its boxes from the chosen sale line.
Partial Public Class frmLupa

    Private idioma As String = _idiomaTrad
    Private idiomas As Utilidades.Idiomas

    ''' <summary>Shows the chosen line of the sale: article, employee, units, unit price, discount and amount.</summary>
    Private Sub inicializarDataTables(ByVal fila As DataGridViewRow)
        filaActual = fila
        Dim celda = Function(nombre As String) If(fila.DataGridView.Columns.Contains(nombre), CStr(fila.Cells(nombre).Value), "")
        txtnombre_item.Text = celda("gc_ProductoDesc_Det")
        txtnomempleado_item.Text = celda("gcCodigoAdicional")
        txtunidades_item.Text = celda("gc_Unidades_Det")
        txtprecio_unit_item.Text = celda("gc_Precio_Det")
        txtdescuento_item.Text = celda("gcPorcPC")
        txtPrecio.Text = celda("gc_Total_Det")
    End Sub

End Class
