' Drives the product form's record navigation and its add, edit and delete modes. The first,
' previous and last buttons and grid clicks each move the current cell to column 0 of a row and
' then call MostrarProducto to show it. The add and delete buttons pass license checks and then
' set _currentAction. ShowActionLabels turns _currentAction into one visible status label, and
' SaveProduct reads it to choose between saving and the delete path. Text edits recompute the
' margin and may call ModoCambios to show fm_boton; accepting or cancelling hides it and
' redisplays the product.
Imports System.Data.OleDb
Imports Utilidades

Partial Public Class frm_Principal
    Inherits Form

    Private Sub SelectLastRow(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        ' Targets the second-to-last row rather than the last one. With RowCount 5 the current
        ' cell moves to row index 3; with two rows or fewer nothing happens.
        If grid_Productos.RowCount > 2 Then
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(grid_Productos.RowCount - 2).Cells(0)
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub
    Private Sub MoveToPreviousRow(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        If grid_Productos.RowCount > 1 Then
            Dim y As Long
            ' With no current row, the first row is selected. Otherwise the previous index is
            ' clamped at 0, so pressing this on row 0 stays on row 0.
            If grid_Productos.CurrentRow Is Nothing Then
                y = 0
            Else
                y = grid_Productos.CurrentRow.Index - 1
                If y < 0 Then y = 0
            End If
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(y).Cells(0)
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub
    Private Sub SelectFirstRow(sender As Object, e As EventArgs) Handles cmdPrimero.Click

        If grid_Productos.RowCount > 0 Then
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(0).Cells(0)
            grid_Productos.Refresh()
            MostrarProducto()

        End If
    End Sub

    Private Sub GridCellClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Productos.CellClick
        Dim y As Long
        y = e.RowIndex
        If grid_Productos.Rows.Count = 0 Then Exit Sub
        ' A click on the column header gives RowIndex -1, which falls back to the first row here.
        If y < 0 Or y >= grid_Productos.Rows.Count Then
            y = 0
        End If
        grid_Productos.ClearSelection()
        grid_Productos.CurrentCell = grid_Productos.Rows(y).Cells(0)
        grid_Productos.Refresh()
        MostrarProducto()
    End Sub
    Private Sub TryEnterNewProduct(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        ' Only past the item-limit check does the form enter add mode; otherwise the limit notice
        ' is shown modally and nothing changes.
        If _licenseChecker.ComprobarLimiteItems("0") = True Then
            ' Set before the fields are cleared, so those clears can already bring up the change
            ' buttons when changes are permitted.
            _canModify = True
            lblMensajeEliminar.Visible = False
            ClearProductFields()
            ' Runs after the fields are cleared, so it is not wiped by the clear of txtcodigo.
            _mainForm.darcodigo(_dbConnection, _codeNumber, txtcodigo)
            txtCodigoBarras.Visible = False
            Label5.Visible = False
            txtnombre.Focus()
            txtStock.ReadOnly = False
            ' Set after the clears: their TextChanged events may already have set "Modificar"
            ' through ModoCambios, and this overwrites it.
            _currentAction = "Anyadir"
            ShowActionLabels(_currentAction)

        Else
            Dim avanlim As New Avisos.frmAvisoLimite(_oleDbConnection, _diskPath, _editCode, _resizer, _databaseName, "0")
            avanlim.ShowDialog()
        End If
    End Sub
    Private Sub ShowActionLabels(ByVal tipo As String)
        lblInfoAlta.Visible = False
        lblInfoModificando.Visible = False
        lblInfoEliminando.Visible = False
        ' The other two labels are moved onto lblInfoAlta's spot so all three share one position.
        ' A tipo outside the three cases leaves every label hidden.
        lblInfoModificando.Location = lblInfoAlta.Location
        lblInfoEliminando.Location = lblInfoAlta.Location
        Select Case tipo
            Case "Anyadir"
                lblInfoAlta.Visible = True
            Case "Modificar"
                lblInfoModificando.Visible = True
            Case "Eliminar"
                lblInfoEliminando.Visible = True
        End Select

    End Sub
    Private Sub ClearProductFields()
        txtnombre.Text = ""
        ' Setting SelectedIndex to 0 needs each combo to hold at least one item, or an
        ' ArgumentOutOfRangeException is raised.
        cbSeccion.SelectedIndex = 0
        cbProveedor.SelectedIndex = 0
        txtCodigoBarras.Text = ""
        txtcodigo.Text = ""
        txtmargen.Text = ""
        txtPrecio.Text = ""
        txtCoste.Text = ""
        txtEntrada.Text = ""
        txtSalida.Text = ""
        txtStockMinimo.Text = ""
        txtStock.Text = ""
        txtImpuesto.Text = ""
        txtSegundoImpuesto.Text = ""
        optI.Checked = False
        optV.Checked = False
        optA.Checked = False
        picImagen.BackColor = Color.Transparent
        picImagen.Tag = ""
        chMostrarEnCaja.Checked = False
        optUnidades.Checked = False
        lblPos.Text = 0
        ' The unit combo and price-per-measure field are reset only while _isConfirmingDelete is
        ' set.
        If _isConfirmingDelete = True Then
            cmbUnidad.SelectedIndex = 0
            txtPrecioXMedida.Text = ""
        End If
    End Sub

    Private Sub ApplyFocusColor2(sender As Object, e As EventArgs) Handles txtStockMinimo.GotFocus, txtStock.GotFocus, txtSegundoImpuesto.GotFocus, txtPrecioXMedida.GotFocus, txtPrecio.GotFocus, txtmargen.GotFocus, txtImpuesto.GotFocus, txtcodigo.GotFocus, txtCoste.GotFocus, cbSeccion.GotFocus, cbProveedor.GotFocus, txtnombre.GotFocus
        ' The handler reads BackColor late-bound through sender, which relies on every listed
        ' control exposing BackColor.
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub
    Private Sub ApplyTextBoxColor2(sender As Object, e As EventArgs) Handles txtStockMinimo.LostFocus, txtStock.LostFocus, txtSegundoImpuesto.LostFocus, txtPrecioXMedida.LostFocus, txtPrecio.LostFocus, txtmargen.LostFocus, txtImpuesto.LostFocus, txtcodigo.LostFocus, txtCoste.LostFocus, cbSeccion.LostFocus, cbProveedor.LostFocus, txtnombre.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub
    Private Sub UpdateMargin(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockMinimo.TextChanged, txtSegundoImpuesto.TextChanged, txtPrecio.TextChanged, txtnombre.TextChanged, txtmargen.TextChanged, txtImpuesto.TextChanged, txtcodigo.TextChanged, txtPrecioXMedida.TextChanged
        ' Left as is while either field holds no number, so an old margin stays until both do.
        If IsNumeric(txtCoste.Text) And IsNumeric(txtPrecio.Text) Then
            ' Margin is price minus cost, rounded to two decimals; price 12.50 and cost 8.20 give
            ' 4.30.
            txtmargen.Text = FormatNumber(txtPrecio.Text - txtCoste.Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If
        ' Change mode is entered only when both flags are set, so loading a product while
        ' _canModify is False leaves fm_boton hidden.
        If _canModify = True Then
            If _cambiosPermitidos = True Then
                ModoCambios()
            End If
        End If
    End Sub
    Public Sub ModoCambios()
        fm_boton.Top = 0
        fm_boton.Left = cmdPrimero.Left
        fm_boton.Visible = True
        lblMensajeEliminar.Visible = True
        ' Only an idle form switches to "Modificar". An add or delete already in progress keeps
        ' its action and label.
        If _currentAction = "" Then
            _currentAction = "Modificar"
            ShowActionLabels(_currentAction)
        End If
    End Sub
    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ShowReadOnlyState()
        ' Edit permission is reloaded from _colorizer for this form's name after the product is
        ' redisplayed.
        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)

    End Sub

    Private Sub ShowReadOnlyState()
        fm_boton.Visible = False
        txtCodigoBarras.Visible = False
        Label5.Visible = False
        ' Reloads the current product into the fields, which discards any unsaved edits.
        MostrarProducto()
    End Sub
    Private Sub SaveProduct(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' A nonzero result identifies the product that already holds the typed code; 0 means the
        ' code is free.
        Dim existe As Long = _mainForm.ExisteCodigo(_dbConnection, txtcodigo.Text, _codeNumber)
        Select Case _currentAction
            Case "Anyadir"
                If existe = 0 Then
                    ' The form only returns to read-only state when guardar_datos reports success,
                    ' so a failed save keeps the edits on screen.
                    If guardar_datos() Then
                        txtStock.ReadOnly = True
                        ShowReadOnlyState()
                        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    MsgBox("El código ya está asignado al producto: " & _mainForm.obtenernomProdXCodigo(_dbConnection, Str(existe)), MsgBoxStyle.Exclamation, "Aviso")
                End If
            Case "Modificar"
                If existe = 0 Then
                    If guardar_datos() Then ShowReadOnlyState()
                Else
                    MsgBox("El código ya está asignado al producto: " & _mainForm.obtenernomProdXCodigo(_dbConnection, Str(existe)), MsgBoxStyle.Exclamation, "Aviso")
                End If
            Case "Eliminar"
                ' The delete path does not use the code check above. Any _currentAction other than
                ' these three cases does nothing.
                UpdateAndReloadProduct()
                ShowReadOnlyState()
        End Select
    End Sub
    Private Sub CheckLicenseExpiry(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        Dim Permitido As String = (_licenseChecker.ObtenerTipoLic)
        ' A "Demo" license shows the expired notice modally and never enters delete mode.
        If Permitido = "Demo" Then
            Dim avandem As New Avisos.frmModCaducado(_oleDbConnection, _diskPath, _editCode, _resizer, _databaseName)
            avandem.ShowDialog()
        Else
            ' ModoCambios runs first and may set "Modificar" on an idle form, which the next line
            ' replaces. It also shows lblMensajeEliminar, which is hidden again at the end.
            ModoCambios()
            _currentAction = "Eliminar"
            ShowActionLabels(_currentAction)
            lblMensajeEliminar.Visible = False
        End If

    End Sub
End Class
