Imports System.Data.OleDb

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    Private Sub OnCodeKeyDown(sender As Object, e As KeyEventArgs) Handles txt_codigoproducto.KeyDown
        If e.KeyCode = Keys.Enter Then SearchProductOrLoadAll(sender, e)
    End Sub

    Private Sub OnConfirmQuantityClick(sender As Object, e As EventArgs) Handles bt_confirmarcantidad.Click
        ConfirmQuantity()
    End Sub

    Private Sub OnProductGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_productos.CellClick, grid_productos.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        _selectedRow = e.RowIndex
        lb_nombreproducto.Text = grid_productos.Rows(_selectedRow).Cells(1).Value
        txt_cantidadetiquetas.Focus()
        txt_cantidadetiquetas.BackColor = _colorizer.ObtenerColor_Foco
        txt_codigoproducto.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Loads every product and keeps the rows whose name (cell 1) holds the text typed.
    ''' </summary>
    Private Sub SearchProductByName(sender As Object, e As EventArgs) Handles bt_buscarnombre.Click
        grid_productos.Visible = True
        lb_titulogrid.Visible = True
        txt_codigoproducto.Text = ""
        While grid_productos.Rows.Count > 0
            grid_productos.Rows.RemoveAt(0)
        End While
        cargartodosproductos()
        For i As Integer = grid_productos.Rows.Count - 1 To 0 Step -1
            If Not UCase(CStr(grid_productos.Rows(i).Cells(1).Value)).Contains(UCase(txt_nombreproducto.Text)) Then grid_productos.Rows.RemoveAt(i)
        Next
    End Sub

    Private Sub OnNameKeyDown(sender As Object, e As KeyEventArgs) Handles txt_nombreproducto.KeyDown
        If e.KeyCode = Keys.Enter Then SearchProductByName(sender, e)
    End Sub

    ''' <summary>
    ''' The search box in use takes the focus colour, the other the plain text-box colour.
    ''' </summary>
    Private Sub OnSearchBoxFocus(sender As Object, e As EventArgs) Handles txt_codigoproducto.Click, txt_codigoproducto.Enter, txt_codigoproducto.TextChanged,
                                                                       txt_nombreproducto.Click, txt_nombreproducto.Enter, txt_nombreproducto.TextChanged
        If Not _isFirstLoad Then Exit Sub
        txt_codigoproducto.BackColor = If(sender Is txt_codigoproducto, _colorizer.ObtenerColor_Foco, _colorizer.ObtenercolorTextBox)
        txt_nombreproducto.BackColor = If(sender Is txt_nombreproducto, _colorizer.ObtenerColor_Foco, _colorizer.ObtenercolorTextBox)
        txt_cantidadetiquetas.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' First barcode row of the parent article (cell 5 of the product grid), or "" when it has none.
    ''' </summary>
    Private Function CargarCodigosBarras(codigo As Object) As String
        Dim cmd As New OleDbCommand("SELECT codigo FROM ArticulosPadresHijos WHERE idarticulopadre = ? ORDER BY codigo", _connection)
        cmd.Parameters.AddWithValue("@p1", codigo)
        Dim valor As Object = cmd.ExecuteScalar()
        Return If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor))
    End Function
End Class
