' Handles the secondary actions of the prepared-product form: recovering a product record,
' entering barcodes in an overlay panel, filtering numeric keys and recomputing the margin,
' building an ingredient list from a grid of available items, and stepping a position counter.
' Most edits take effect only when _canModify and _flagTwo are both True, and then call
' ModoCambios to flag pending changes. The overlay panels fr_NuevoCodigo_2 and frCantidad are
' positioned relative to ChildPanel. While an overlay is open, ChildPanel and the button frame are
' disabled or hidden, and the matching accept or cancel handler restores them. Ingredient rows
' collected in gridIngredientes reach the database only when GuardarIngredientes is called.
Imports Utilidades.Funciones
Imports Utilidades
Imports Recuperar


Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Despite its name, this runs on the recover button click. An expired licence type opens the
    ''' expired-licence dialog instead of recovering. Otherwise the product grid is reloaded before
    ''' the search, so a recovered product can be found in it.
    ''' </summary>
    Private Sub CheckLicenseOnLoad2(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        Dim ValorVariable As String = _licenseChecker.ObtenerTipoLic()
        If ValorVariable = "Caducado" Then
            Dim caducado As New Avisos.frmModCaducado(_connection, _currentUser, _companyName, _resizer, _appVersion)
            caducado.ShowDialog()
        Else
            Dim productos As New Recuperar.Productos
            Dim infoRecuperada As String

            infoRecuperada = productos.Recuperar(_connection)
            ' Recovery returns the literal text "False" when nothing was recovered. Otherwise the
            ' result is expected to hold two fields separated by gc_delimitador_largo: the value
            ' to search for, then the field to search it in.
            If infoRecuperada <> "False" Then
                _principal.cargarGridProductosElaboradosPanaderia(_connection, grid_Productos, _bindingSourceMain)

                Dim codigoBuscar As String = Split(infoRecuperada, gc_delimitador_largo)(0) ' Número que es el código del elaborado
                Dim campoBuscar As String = Split(infoRecuperada, gc_delimitador_largo)(1)

                _principal.BuscarEnGrid(codigoBuscar, campoBuscar, "", "", grid_Productos)
                MostrarProducto()
            End If
        End If
    End Sub


#Region "Cargar Código de barras"
    Private Sub OnNuevoCodigoClick(sender As Object, e As EventArgs) Handles cmdNuevoCodigo.Click
        ShowNuevoCodigo()
    End Sub

    ''' <summary>
    ''' Places the barcode overlay just below the separator at the top of ChildPanel. It locks the
    ''' main panel and the button frame until CancelNuevoCodigo unlocks them, and copies txtnombre
    ''' into the label so the user sees which product receives the code.
    ''' </summary>
    Private Sub ShowNuevoCodigo()
        fr_NuevoCodigo_2.Top = ChildPanel.Top + fr_SeparacionH1.Height
        fr_NuevoCodigo_2.Left = ChildPanel.Left
        fr_NuevoCodigo_2.Visible = True
        ChildPanel.Enabled = False
        fr_botones.Enabled = False
        txtNuevoCodigo.Text = ""
        lblProducto.Text = txtnombre.Text
        txtNuevoCodigo.Focus()
    End Sub
    Private Sub OnNuevoCodigoRefresh(sender As Object, e As EventArgs) Handles txtCodigoBarras.Click
        ShowNuevoCodigo()
    End Sub

    ''' <summary>
    ''' Reverses every lock set by ShowNuevoCodigo, then redisplays the current product through
    ''' MostrarProducto.
    ''' </summary>
    Private Sub CancelNuevoCodigo(sender As Object, e As EventArgs) Handles cmdCancelarCod.Click
        fr_NuevoCodigo_2.Visible = False
        ChildPanel.Enabled = True
        fr_botones.Enabled = True
        MostrarProducto()

    End Sub

    ''' <summary>
    ''' sender is late-bound, so BackColor is resolved at run time; SetTextBoxColor restores the
    ''' normal colour when focus leaves.
    ''' </summary>
    Private Sub SetFocusColor(sender As Object, e As EventArgs) Handles txtNuevoCodigo.GotFocus
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub AddCodigoBarrasOnEnter(sender As Object, e As KeyPressEventArgs) Handles txtNuevoCodigo.KeyPress
        ' Only Enter (character code 13) triggers the check. A positive result from ExisteCodigo
        ' means the code is already registered, and that number, passed as text, looks up the
        ' owning product's name for the error. Otherwise the code is added for _productId and the
        ' box is cleared for the next scan.
        If Asc(e.KeyChar) = 13 Then
            Dim productoExiste As Long
            productoExiste = _principal.ExisteCodigo(_dbConnection, txtNuevoCodigo.Text, _productId)
            If productoExiste > 0 Then ' Comprobamos si el codigo ya está dado de alta
                MsgBox(ExisteCodigoBarras & _principal.obtenernomProdXCodigo(_dbConnection, Str(productoExiste)), MsgBoxStyle.Critical, Mensaje)
            Else
                _principal.AñadirCodigoBarras(_dbConnection, _connection, txtNuevoCodigo.Text, _productId, grid_Codigos, _nomTienda, _migracion)
                txtNuevoCodigo.Text = ""
            End If
        End If
    End Sub

    Private Sub SetTextBoxColor(sender As Object, e As EventArgs) Handles txtNuevoCodigo.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub
#End Region


#Region "Cargar Precio"


    Private Sub FilterNumericKey(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles txtPrecio.KeyPress, txtImpuesto.KeyPress, txtCoste.KeyPress, txtmargen.KeyPress, txtCantidad.KeyPress, txtSegundoImpuesto.KeyPress
        ' Enter in the quantity box acts like the accept button. Any other key goes through
        ' textoNumerico, which may replace the typed character; the quantity box passes True as
        ' the last argument, while the price fields pass _numDecimales.
        If sender.Name = txtCantidad.Name And Asc(e.KeyChar) = 13 Then
            AddIngrediente(cmdAceptarCantidad, EventArgs.Empty)
        Else
            Dim fc As New Utilidades.Comprobaciones
            If sender.Name = txtCantidad.Name Then 'si estoy editando la cantidad del ingrediente
                e.KeyChar = fc.textoNumerico(e.KeyChar, sender, True)
            Else
                e.KeyChar = fc.textoNumerico(e.KeyChar, sender, _numDecimales)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The margin is price minus cost, using implicit text-to-number conversion. For example, price
    ''' 5.50 and cost 3.20 give 2.30, shown with bd_decimales places. There is no Handles clause, so
    ''' this runs only if attached with AddHandler.
    ''' </summary>
    Private Sub UpdateMargen(sender As Object, e As EventArgs)
        If txtCoste.Text <> "" And txtPrecio.Text <> "" Then
            txtmargen.Text = FormatNumber(txtPrecio.Text - txtCoste.Text, bd_decimales, TriState.True, TriState.True, TriState.False)
        End If

        If _canModify = True Then
            If _flagTwo = True Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the section marks the form as changed. The price panel appears only when a name, a
    ''' code and a section past index 0 are all present.
    ''' </summary>
    Private Sub ShowPrecioPanel(sender As Object, e As EventArgs) Handles cbSeccion.SelectedIndexChanged
        If _canModify = True Then
            If _flagTwo = True Then
                ModoCambios()
                If txtnombre.Text.Length > 0 And txtcodigo.Text.Length > 0 And cbSeccion.SelectedIndex > 0 Then
                    frPrecio.Visible = True

                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A click on an available-ingredient row whose index is above str_SinDatos opens the quantity
    ''' panel, but only in modifiable editing mode.
    ''' </summary>
    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridIngDisponibles.CellClick
        Dim elimina As Boolean

        If e.RowIndex > str_SinDatos Then
            elimina = True
            If _canModify = True Then
                elimina = True


                If _flagTwo = True Then
                    ShowCantidadPanel()
                End If

            End If


        End If
    End Sub
    ''' <summary>
    ''' Hides the buttons and lays frCantidad along the bottom edge of grid_Productos, aligned with
    ''' gridIngredientes. Units come from the current available row and show blank when DBNull.
    ''' Quantity resets to 0, so nothing is added unless the user types a positive amount.
    ''' </summary>
    Private Sub ShowCantidadPanel()
        lblMensajeEliminar.Visible = False
        ChildPanel.Enabled = False
        fr_botones.Visible = False
        frCantidad.Top = ChildPanel.Top + frGrids.Top + grid_Productos.Top + grid_Productos.Height - frCantidad.Height
        frCantidad.Left = ChildPanel.Left + frGrids.Left + gridIngredientes.Left
        frCantidad.Visible = True
        lblUnidades.Text = IIf(IsDBNull(gridIngDisponibles.Rows(gridIngDisponibles.CurrentRow.Index).Cells(colIngUnidades).Value), "", gridIngDisponibles.Rows(gridIngDisponibles.CurrentRow.Index).Cells(colIngUnidades).Value)

        txtCantidad.Text = "0"
        txtBuscaNombre.Text = ""
        txtBuscaCod.Text = ""
        txtCantidad.Focus()

    End Sub


    ''' <summary>
    ''' Closes the panel and restores the main panel first, so an empty or zero quantity still
    ''' returns the form to normal. A positive quantity appends one row that copies name, id and
    ''' unit cost from the selected available ingredient. Entries are not merged, so picking the
    ''' same item twice gives two rows.
    ''' </summary>
    Private Sub AddIngrediente(sender As Object, e As EventArgs) Handles cmdAceptarCantidad.Click


        lblMensajeEliminar.Visible = False
        ChildPanel.Enabled = True
        fr_botones.Visible = True
        frCantidad.Visible = False
        If txtCantidad.Text.Length > 0 Then

            If txtCantidad.Text > 0 Then
                gridIngredientes.Rows.Add()
                'ponemos los datos
                gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(ColIngNombre).Value = gridIngDisponibles.Rows(gridIngDisponibles.CurrentRow.Index).Cells(ColIngProdNombre).Value
                gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(colIngProd_id).Value = gridIngDisponibles.Rows(gridIngDisponibles.CurrentRow.Index).Cells(colIngProd_id).Value
                gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(colIngCoste_unit).Value = gridIngDisponibles.Rows(gridIngDisponibles.CurrentRow.Index).Cells(colIngCoste_unit).Value
                gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(ColIngCantidad).Value = txtCantidad.Text
            End If
        End If
    End Sub


    ''' <summary>
    ''' A first statement built from _productId runs before the loop. Then each grid row contributes
    ''' the product id, its ingredient id and its quantity through CDbl, which throws on a
    ''' non-numeric quantity.
    ''' </summary>
    Public Sub GuardarIngredientes()
        Dim ssql As String

        ssql = "" & CStr(_productId)

        Dim row_afectadas As Integer
        row_afectadas = _dbConnection.GrabacionBD(ssql)


        Dim i As Integer

        For i = 0 To gridIngredientes.Rows.Count - 1 'reconstruimos la BD con los ingredientes asignados
            ssql = "" & CStr(_productId) & "" & gridIngredientes.Rows(i).Cells(colIngProd_id).Value & "" & CDbl(gridIngredientes.Rows(i).Cells(ColIngCantidad).Value) & ""
            row_afectadas = _dbConnection.GrabacionBD(ssql)
        Next

    End Sub


    ''' <summary>
    ''' Any click on a data row removes that row immediately, without confirmation, and flags
    ''' changes. Header clicks (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub RemoveIngrediente(sender As Object, e As DataGridViewCellEventArgs) Handles gridIngredientes.CellClick
        Dim elimina As Boolean

        elimina = False
        If _canModify = True Then
            elimina = True


            If _flagTwo = True Then
                If e.RowIndex >= 0 AndAlso gridIngredientes.CurrentRow IsNot Nothing Then
                    gridIngredientes.Rows.Remove(gridIngredientes.CurrentRow)
                    ModoCambios()
                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' Button1 only flags pending changes, and only in modifiable editing mode.
    ''' </summary>
    Private Sub OnIngredientesChanged(sender As Object, e As EventArgs) Handles Button1.Click

        If _canModify = True Then
            If _flagTwo = True Then
                ModoCambios()
            End If
        End If
    End Sub
#Region "Movimientos a otros registros"


    Private Sub NextPage(sender As Object, e As EventArgs) Handles bt_botonSig.Click
        lblPos.Text = Val(lblPos.Text) + 1
        bt_botonAnt.Visible = True
    End Sub

    ''' <summary>
    ''' Val turns empty or non-numeric text into 0. Stepping back from 1 therefore gives 0 and hides
    ''' the previous button, which NextPage shows again.
    ''' </summary>
    Private Sub PreviousPage(sender As Object, e As EventArgs) Handles bt_botonAnt.Click
        lblPos.Text = Val(lblPos.Text) - 1

        If Val(lblPos.Text) < 1 Then
            bt_botonAnt.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Fires on every change to lblPos, including the ones NextPage and PreviousPage make, so
    ''' paging also marks the form as changed in editing mode.
    ''' </summary>
    Private Sub OnGridChanged(sender As Object, e As EventArgs) Handles lblPos.TextChanged

        If _canModify = True Then
            If _flagTwo = True Then
                ModoCambios()

            End If
        End If


    End Sub


#End Region

End Class
