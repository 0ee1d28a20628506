' Handles navigation, edit-mode switching, saving and field colouring on a product form that lists
' products in a grid. Every navigation button and grid click moves the current cell to the
' "Nombre" column of the chosen row and then calls MostrarProducto. _editMode is shared state:
' AddProduct sets "BuscarId", ModoCambios sets "Modificar" only when it is empty, the delete
' button sets "Cancelar", and SaveProduct branches on it. _canModify and _flagTwo decide whether
' the TextChanged handlers may switch the form into change mode.
Imports Utilidades

Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

    'declaración de objetos

    Private Sub NavigateNext(sender As Object, e As EventArgs) Handles cmdSiguiente.Click
        ' With no current row the target is row 0; otherwise it is the next index, clamped to the
        ' last row. Example: with 5 rows and current index 4, fila becomes 5, which is not below
        ' 5, so it becomes 4 and the selection stays on the last row.
        If grid_Productos.RowCount > 0 Then
            Dim fila As Long
            If grid_Productos.CurrentRow Is Nothing Then
                fila = 0
            Else
                fila = grid_Productos.CurrentRow.Index + 1
            End If
            If (fila < grid_Productos.Rows.Count) = False Then fila = grid_Productos.Rows.Count - 1
            grid_Productos.ClearSelection()
            ' Each navigation method needs a column named "Nombre"; CInt converts the Long index
            ' for the Rows indexer.
            grid_Productos.CurrentCell = grid_Productos.Rows(CInt(fila)).Cells("Nombre")
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub NavigateLast(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        ' The RowCount guard keeps an empty grid from indexing row -1.
        If grid_Productos.RowCount > 0 Then
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(grid_Productos.RowCount - 1).Cells("Nombre")
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub NavigatePrevious(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        If grid_Productos.RowCount > 0 Then
            Dim fila As Long
            If grid_Productos.CurrentRow Is Nothing Then
                fila = 0
            Else
                ' Moving back from index 0 gives -1, which is clamped so the first row stays
                ' selected.
                fila = grid_Productos.CurrentRow.Index - 1
                If fila < 0 Then fila = 0
            End If
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(CInt(fila)).Cells("Nombre")
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub NavigateFirst(sender As Object, e As EventArgs) Handles cmdPrimero.Click
        If grid_Productos.RowCount > 0 Then
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(0).Cells("Nombre")
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub SelectGridRow(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Productos.CellClick
        If grid_Productos.Rows.Count = 0 Then Exit Sub
        Dim fila As Long = e.RowIndex
        ' CellClick reports RowIndex -1 for header clicks; such indexes fall back to row 0 instead
        ' of failing.
        If fila < 0 Or (fila < grid_Productos.Rows.Count) = False Then fila = 0
        grid_Productos.ClearSelection()
        grid_Productos.CurrentCell = grid_Productos.Rows(CInt(fila)).Cells("Nombre")
        grid_Productos.Refresh()
        MostrarProducto()
    End Sub

    Private Sub AddProduct(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' A new product is started only when the "Productos" item limit check returns True;
        ' otherwise the limit notice dialog is shown. Mode "BuscarId" makes SaveProduct check that
        ' the code is not already used.
        If _licenseChecker.ComprobarLimiteItems("Productos") = True Then
            _canModify = True
            lblMensajeEliminar.Visible = False
            ClearFields()
            _principal.darcodigo(_dbConnection, _productId, txtcodigo)
            txtCodigoBarras.Visible = True
            Label5.Visible = True
            Dim enfocado = txtnombre.Focus()
            _editMode = "BuscarId"
        Else
            Dim f As New Avisos.frmAvisoLimite(_connection, _currentUser, _companyName, _resizer, _appVersion, "Productos")
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Shows the save/cancel frame aligned with the first navigation button and the ingredients
    ''' frame. An existing mode such as "BuscarId" or "Cancelar" is kept; "Modificar" is set only
    ''' when no mode is set.
    ''' </summary>
    Public Sub ModoCambios()
        'posicionar botones de guardar y cancelar
        fm_boton.Top = 207
        fm_boton.Left = cmdPrimero.Left
        fm_boton.Visible = True
        'dejar ver el recaudo para escribir ingredientes
        frIngredientes.Visible = True
        lblMensajeEliminar.Visible = False
        frIngredientes.BackColor = frGrids.BackColor
        If _editMode = "" Then
            _editMode = "Modificar"
        End If

    End Sub
    ''' <summary>
    ''' Hides the edit-only controls, then calls MostrarProducto.
    ''' </summary>
    Private Sub ResetVisibility()
        fm_boton.Visible = False
        txtCodigoBarras.Visible = False
        Label5.Visible = False
        frIngredientes.Visible = False
        MostrarProducto()
    End Sub
    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ResetVisibility()
        ' AddProduct forces _canModify to True, so cancelling restores it from the restriction
        ' stored for this form's name.
        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)

    End Sub
    Private Sub SaveProduct(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        'ACTUALIZAR LA TABLA SINO EXISTE PRODUCTO O CREAR LA TABLA E INSERTAR 
        ' NUEVO DATO SINO HAY REGISTROS
        Dim _tExiste = _principal.ExisteCodigo(_dbConnection, txtcodigo.Text, _productId)

        ' _tExiste is 0 when the code is free; any other value is passed through Str to look up
        ' the owning product's name for the message.
        Select Case _editMode
            'verifica que no exista el cod de producto 
            Case "BuscarId"
                ' Controls are reset only when guardar_datos returns True, so a failed save leaves
                ' the form in edit mode.
                If _tExiste = 0 Then 'se pueden guardar los datos
                    If guardar_datos() Then
                        ResetVisibility()
                        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    'en caso de que ya haya un producto con ese codigo preguntar si se quiere modificar
                    Dim _tresp = MsgBox("El código ya está asignado a" & vbCrLf & _principal.obtenernomProdXCodigo(_dbConnection, Str(_tExiste)), MsgBoxStyle.Exclamation + vbYesNo, "Aviso")

                End If
                'Preguntar si se quere modificar 
            Case "Modificar"
                ' Unlike "BuscarId", a successful save here does not restore _canModify.
                If _tExiste = 0 Then 'Modificar siempre que si no existe el codigo
                    If guardar_datos() Then
                        ResetVisibility()
                    End If
                Else
                    MsgBox("El código ya está asignado a" & vbCrLf & _principal.obtenernomProdXCodigo(_dbConnection, Str(_tExiste)), MsgBoxStyle.Exclamation + vbYesNo, "Aviso")

                End If
            ' "Cancelar" is set by the delete button; it skips the code check and goes straight to
            ' SyncLocalProduct.
            Case "Cancelar"
                SyncLocalProduct()
                ResetVisibility()
        End Select
    End Sub
    Private Sub CheckLicenseExpiry(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' A "DEMO" licence shows the expired-module dialog and stops before any mode change.
        Dim tipolic As String = _licenseChecker.ObtenerTipoLic()

        If tipolic = "DEMO" Then
            Dim f = New Avisos.frmModCaducado(_connection, _currentUser, _companyName, _resizer, _appVersion)
            Dim r = f.ShowDialog
            Exit Sub
        End If
        ModoCambios()
        ' The order matters: ModoCambios hides lblMensajeEliminar and may set "Modificar", so both
        ' are overwritten afterwards.
        _editMode = "Cancelar"
        lblMensajeEliminar.Visible() = True


    End Sub

    Private Sub ApplyFocusColor(sender As Object, e As EventArgs) Handles _
            txtStockMinimo.GotFocus, txtSegundoImpuesto.GotFocus, txtImpuesto.GotFocus, txtPrecio.GotFocus,
            txtCoste.GotFocus, txtmargen.GotFocus, cbSeccion.GotFocus, txtCantidad.GotFocus,
            txtnombre.GotFocus, txtcodigo.GotFocus, txtBuscaNombre.GotFocus, txtBuscaCod.GotFocus

        ' sender is Object, so colorfondo is bound late at run time; every control in the Handles
        ' list must expose that member.
        sender.colorfondo = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyTextBoxColor(sender As Object, e As EventArgs) Handles _
            txtStockMinimo.LostFocus, txtSegundoImpuesto.LostFocus, txtImpuesto.LostFocus, txtPrecio.LostFocus,
            txtCoste.LostFocus, txtmargen.LostFocus, cbSeccion.LostFocus, txtCantidad.LostFocus,
            txtnombre.LostFocus, txtcodigo.LostFocus, txtBuscaNombre.LostFocus, txtBuscaCod.LostFocus

        sender.colorfondo = _colorizer.ObtenercolorTextBox
    End Sub

    Private Sub UpdatePriceVisibility(sender As Object, e As EventArgs) Handles txtnombre.TextChanged, txtcodigo.TextChanged
        ' With _flagTwo True, any typing enters change mode. The price frame needs a name, a code
        ' and a section index above 0, so the first cbSeccion entry does not count.
        If _canModify = False Then Exit Sub

        If _flagTwo = True Then ModoCambios()
        If txtnombre.Text.Length > 0 And txtcodigo.Text.Length > 0 And cbSeccion.SelectedIndex > 0 Then
            frPrecio.Visible = True

        Else
            frPrecio.Visible = False

        End If
    End Sub

    Private Sub RecalculateMargin(sender As Object, e As EventArgs) Handles txtSegundoImpuesto.TextChanged, txtImpuesto.TextChanged, txtPrecio.TextChanged, txtCoste.TextChanged, txtmargen.TextChanged
        ' The margin is recomputed before the _canModify check, so it updates even when edits are
        ' not allowed. With no leading digit or grouping, price 10.5 and cost 10 give ".50".
        ' Writing txtmargen re-enters this handler because its TextChanged is listed.
        If IsNumeric(txtCoste.Text) And IsNumeric(txtPrecio.Text) Then
            'calcular margen compara el coste con el precio
            txtmargen.Text = FormatNumber(CDbl(txtPrecio.Text) - CDbl(txtCoste.Text), 2, TriState.False, TriState.False, TriState.False)
        End If
        If _canModify = False Then Exit Sub
        If _flagTwo = True Then ModoCambios()
        ' The characteristics and grid frames appear only when both price and tax have text.
        If txtPrecio.Text.Length > 0 And txtImpuesto.Text.Length > 0 Then
            frCaracteristicas.Visible = True
            frGrids.Visible = True

        Else
            frCaracteristicas.Visible = False
            frGrids.Visible = False

        End If
    End Sub
End Class
