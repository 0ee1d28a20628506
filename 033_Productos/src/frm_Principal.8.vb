Imports System.Data.OleDb

' The product file's show and save, which its handlers call: the fields of the current grid row
' (FMFamilia) and the new or changed product written back.
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Public Sub MostrarProducto()
        Dim cambios As Boolean = _cambiosPermitidos
        _cambiosPermitidos = False
        ClearProductFields()
        If grid_Productos.Rows.Count > 0 Then
            Dim p As Integer = If(grid_Productos.CurrentRow Is Nothing, 0, grid_Productos.CurrentRow.Index)
            Dim fila As DataGridViewRow = grid_Productos.Rows(p)
            _codeNumber = CLng(Valor(fila, c_ordenLista, 0))
            txtcodigo.Text = Valor(fila, c_codigo, "")
            txtnombre.Text = Valor(fila, c_nombre, "")
            txtCodigoBarras.Text = _mainForm.ObtenerCodigoExtra(_codeNumber, _dbConnection)
            cbSeccion.SelectedValue = Valor(fila, c_seccion, "")
            cbProveedor.SelectedValue = Valor(fila, "Proveedor", "")
            txtPrecio.Text = FormatNumber(Valor(fila, c_precio, 0), _numDecimales, TriState.True, TriState.False, TriState.False)
            txtCoste.Text = FormatNumber(Valor(fila, c_coste, 0), _numDecimales, TriState.True, TriState.False, TriState.False)
            txtmargen.Text = FormatNumber(Valor(fila, c_margen, 0), _numDecimales, TriState.True, TriState.False, TriState.False)
            txtImpuesto.Text = FormatNumber(Valor(fila, c_impuesto, 0), _numDecimales, TriState.True, TriState.False, TriState.False)
            txtSegundoImpuesto.Text = Valor(fila, c_impuesto2, 0)
            txtEntrada.Text = Valor(fila, c_entrada, 0)
            txtSalida.Text = Valor(fila, c_salida, 0)
            txtStockMinimo.Text = Valor(fila, c_stockMinimo, 0)
            txtStock.Text = Valor(fila, c_stock, 0)
            txtCI.Text = Valor(fila, c_ci, 0)
            chMostrarEnCaja.Checked = CBool(Valor(fila, c_comida, False))
            Dim tipoVenta As Integer = CInt(Valor(fila, c_tipo_iva, enumTipoVentaProductos.UnidadesProducto))
            optUnidades.Checked = tipoVenta = enumTipoVentaProductos.UnidadesProducto
            optPeso.Checked = tipoVenta = enumTipoVentaProductos.PesoProducto
            Dim color As String = Valor(fila, c_color, "")
            If color.Length > 0 Then
                picImagen.Tag = color
                picImagen.BackColor = System.Drawing.Color.FromArgb(CInt(color))
                picColorTPV.BackColor = picImagen.BackColor
                lblEjemploColor.BackColor = picImagen.BackColor
            End If
            Dim imagen As String = Valor(fila, c_imagen, "")
            picImagenTPV.Tag = imagen
            If imagen.Length > 0 AndAlso IO.File.Exists(imagen) Then
                picImagenTPV.Image = Image.FromFile(imagen)
            Else
                picImagenTPV.Image = My.Resources.noimage
            End If
            lblPos.Text = Valor(fila, c_posicion, "")
            If _isConfirmingDelete Then cmbUnidad.SelectedItem = Valor(fila, c_unidad, cmbUnidad.Items(0))
            _mainForm.CargarCodigosBarras(_oleDbConnection, grid_Codigos, _codeNumber)
        End If
        _currentAction = ""
        ShowActionLabels(_currentAction)
        _cambiosPermitidos = cambios
    End Sub

    Private Function Valor(fila As DataGridViewRow, columna As String, nulo As Object) As Object
        If Not fila.DataGridView.Columns.Contains(columna) OrElse IsDBNull(fila.Cells(columna).Value) OrElse fila.Cells(columna).Value Is Nothing Then Return nulo
        Return fila.Cells(columna).Value
    End Function

    Public Function guardar_datos() As Boolean
        If txtnombre.Text.Trim = "" Then
            MsgBox("El producto necesita un nombre.", MsgBoxStyle.Exclamation, "Aviso")
            Return False
        End If
        Dim campos As String() = {c_codigo, c_nombre, c_seccion, "Proveedor", c_precio, c_coste, c_margen, c_impuesto, c_impuesto2,
            c_stockMinimo, c_stock, c_ci, c_comida, c_tipo_iva, c_color, c_imagen, c_posicion, c_unidad, "FechaModificacion"}
        Dim valores As Object() = {txtcodigo.Text, txtnombre.Text, If(cbSeccion.SelectedValue, ""), If(cbProveedor.SelectedValue, ""),
            Numero(txtPrecio.Text), Numero(txtCoste.Text), Numero(txtPrecio.Text) - Numero(txtCoste.Text), Numero(txtImpuesto.Text),
            Numero(txtSegundoImpuesto.Text), Numero(txtStockMinimo.Text), Numero(txtStock.Text), Numero(txtCI.Text),
            If(chMostrarEnCaja.Checked, 1, 0), If(optPeso.Checked, enumTipoVentaProductos.PesoProducto, enumTipoVentaProductos.UnidadesProducto),
            CStr(If(picImagen.Tag, "")), CStr(If(picImagenTPV.Tag, "")), lblPos.Text, cmbUnidad.Text, Date.Now.ToString("yyyy-MM-dd HH:mm:ss")}
        Dim sql As String
        If _currentAction = "Anyadir" Then
            sql = "INSERT INTO FMFamilia (" & String.Join(", ", campos) & ", FechaCreacion, Inhibido, " & c_ordenLista & ") VALUES (" &
                String.Join(", ", Enumerable.Repeat("?", campos.Length)) & ", ?, 0, ?)"
        Else
            sql = "UPDATE FMFamilia SET " & String.Join(", ", campos.Select(Function(c) c & " = ?")) & " WHERE " & c_ordenLista & " = ?"
        End If
        Dim cmd As New OleDbCommand(sql, _oleDbConnection)
        For Each v As Object In valores
            cmd.Parameters.AddWithValue("?", v)
        Next
        If _currentAction = "Anyadir" Then cmd.Parameters.AddWithValue("?", valores(valores.Length - 1))
        cmd.Parameters.AddWithValue("?", _codeNumber)
        Dim abierta As Boolean = _oleDbConnection.State = ConnectionState.Open
        If Not abierta Then _oleDbConnection.Open()
        cmd.ExecuteNonQuery()
        If _currentAction = "Anyadir" Then
            ' The product id came from the GM3=3 counter (darcodigo): move it on.
            Dim contador As New OleDbCommand("UPDATE FMFICHA SET GM4 = ? WHERE GM3 = 3", _oleDbConnection)
            contador.Parameters.AddWithValue("?", _codeNumber)
            contador.ExecuteNonQuery()
        End If
        If Not abierta Then _oleDbConnection.Close()

        _mainForm.cargarGridProductos(_oleDbConnection, grid_Productos, _bindingSource, False, False, (_categoryFilter = "TELSAFEN" Or _categoryFilter = "POSTGRES" Or _categoryFilter = "LANNORIA"), False, False)
        _mainForm.BuscarEnGrid(txtcodigo.Text, "", c_campcodigo_productos, "", grid_Productos)
        MostrarProducto()
        Return True
    End Function

    Private Shared Function Numero(texto As String) As Double
        Dim n As Double
        If Double.TryParse(texto, n) Then Return n
        Return 0
    End Function

End Class
