' Handles the book product form's on-screen behaviour: focus colouring, switching into edit mode
' when a field changes, the overlay for adding barcodes, picking a product from the grid,
' restoring deleted products and starting a new entry. Edit mode is entered only while _canModify
' and _allowChangeMode are both true, and _currentAction records the operation under way. Many
' paths end in MostrarProducto to redisplay the selected product. The barcode overlay toggles the
' enabled state of frHijo and fr_botones, so each opening must be matched by one closing.
Imports System.Data.OleDb
Imports Utilidades
Imports System.IO
Partial Public Class frm_ProductoLibro
  Inherits System.Windows.Forms.Form

  Private Sub OpenHelpFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click
    ' The help path is the startup folder, a resource string, the lowercased title with another
    ' resource string removed, and a trailing resource string. The file is opened with its
    ' associated program only if it exists; otherwise the click does nothing.
    If File.Exists(Application.StartupPath & App.ResourceData.StringResourceReader.ReadString(2111) & LCase(Replace(lblTitulo.Text, App.ResourceData.StringResourceReader.ReadString(2128), "")) & App.ResourceData.StringResourceReader.ReadString(2131)) Then Process.Start(Application.StartupPath & App.ResourceData.StringResourceReader.ReadString(2111) & LCase(Replace(lblTitulo.Text, App.ResourceData.StringResourceReader.ReadString(2128), "")) & App.ResourceData.StringResourceReader.ReadString(2131))
  End Sub

  Private Sub ApplyFocusColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemporada.GotFocus, txtPrecio.GotFocus, txtImpuesto.GotFocus, txtCoste.GotFocus, txtmargen.GotFocus, txtCodProveedor.GotFocus, txtStock.GotFocus, cbProveedor.GotFocus, cbSeccion.GotFocus, txtCodigoBarras.GotFocus, txtStockMinimo.GotFocus, txtSegundoImpuesto.GotFocus, txtnombre.GotFocus, txtcodigo.GotFocus, cbEditorial.GotFocus, cbGenero.GotFocus, cbAutor.GotFocus, txtEncuadernacion.GotFocus, txtNroPag.GotFocus, txtUbicacion.GotFocus, txtIsbn.GotFocus, cbLengua.GotFocus, txtSinopsis.GotFocus
    ' sender is typed as Object, so BackColor is resolved late, at run time, on whichever listed
    ' control raised the event.
    sender.BackColor = _colorer.ObtenerColor_Foco()
  End Sub

  Private Sub ApplyTextBoxColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemporada.LostFocus, txtPrecio.LostFocus, txtImpuesto.LostFocus, txtCoste.LostFocus, txtmargen.LostFocus, txtCodProveedor.LostFocus, txtStock.LostFocus, cbProveedor.LostFocus, cbSeccion.LostFocus, txtCodigoBarras.LostFocus, txtStockMinimo.LostFocus, txtSegundoImpuesto.LostFocus, txtnombre.LostFocus, txtcodigo.LostFocus, cbEditorial.LostFocus, cbGenero.LostFocus, cbAutor.LostFocus, txtEncuadernacion.LostFocus, txtNroPag.LostFocus, txtUbicacion.LostFocus, txtIsbn.LostFocus, cbLengua.LostFocus, txtSinopsis.LostFocus
    sender.BackColor = _colorer.ObtenercolorTextBox()
  End Sub

  Private Sub HandleModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecio.TextChanged, txtImpuesto.TextChanged, txtmargen.TextChanged, txtCodProveedor.TextChanged, txtCodigoBarras.TextChanged, txtStockMinimo.TextChanged, txtSegundoImpuesto.TextChanged, txtnombre.TextChanged, txtcodigo.TextChanged, txtEncuadernacion.TextChanged, txtNroPag.TextChanged, txtUbicacion.TextChanged, txtIsbn.TextChanged, txtSinopsis.TextChanged
    ' Both flags must be true. txtStock is not in this handler's list, so typing in the stock box
    ' never starts edit mode on its own.
    If _canModify Then
      If _allowChangeMode Then
        ModoCambios()
      End If
    End If
  End Sub

  Public Sub ModoCambios()
    ' The button frame goes to a vertical position read from a binary resource and lines up with
    ' the left edge of cmdPrimero.
    fm_boton.Top = App.ResourceData.BinaryResourceReader.ReadInt32(18064)
    fm_boton.Left = cmdPrimero.Left
    fm_boton.Visible = True
    lblMensajeEliminar.Visible = False
    ' The action is set only when none is under way, so an operation already recorded keeps its
    ' label. The stored value comes from a resource, but the label is chosen with the literal
    ' "Modificando".
    If _currentAction = "" Then
      _currentAction = App.ResourceData.StringResourceReader.ReadString(2262)
      UpdateModeLabels("Modificando")
    End If
  End Sub

#Region "Cancelar Formulario"
  Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
    ApplyButtonVisibility()
    ' Re-reads this form's modify restriction by name. This restores _canModify after
    ' OnAddProductClick cleared it.
    _canModify = _colorer.ObtenerRestriccionModificar(Me.Name)
  End Sub

  Private Sub ApplyButtonVisibility()
    ' Each call sets these controls to their browsing state: the button frame hidden and the
    ' barcode box and its label shown.
    fm_boton.Visible = False
    txtCodigoBarras.Visible = True
    Label5.Visible = True
    MostrarProducto()
  End Sub
#End Region
#Region "Nuevo Codigo Barras"
  Private Sub ShowNewCodePanel()
    fr_NuevoCodigo.Top = frHijo.Top + Panel1.Top
    fr_NuevoCodigo.Left = frHijo.Left + Panel1.Left
    fr_NuevoCodigo.Visible = True
    ' Enabled is toggled rather than set, so ResetNewCodePanel's matching toggles restore it.
    ' Opening the overlay twice without closing it would re-enable both frames.
    frHijo.Enabled = Not frHijo.Enabled
    fr_botones.Enabled = Not fr_botones.Enabled
    txtNuevoCodigo.Text = ""
    lblProducto.Text = txtnombre.Text
    txtNuevoCodigo.Focus()

  End Sub

  Private Sub OnNewCodeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoCodigo.Click
    ShowNewCodePanel()
  End Sub

  Private Sub HandleCodeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemporada.SelectedIndexChanged, cbProveedor.SelectedIndexChanged, cbSeccion.SelectedIndexChanged, cbEditorial.SelectedIndexChanged, cbGenero.SelectedIndexChanged, cbAutor.SelectedIndexChanged, cbLengua.SelectedIndexChanged
    If _canModify Then
      If _allowChangeMode Then
        ModoCambios()
      End If
    End If
  End Sub

  Private Sub ResetNewCodePanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarCod.Click
    ' Visible is toggled too. Called while the overlay is shown, this hides it and re-enables the
    ' two frames disabled on opening.
    fr_NuevoCodigo.Visible = Not fr_NuevoCodigo.Visible
    frHijo.Enabled = Not frHijo.Enabled
    fr_botones.Enabled = Not fr_botones.Enabled
    MostrarProducto()
  End Sub

#End Region
#Region "Texbox nuevo codigo"
  Private Sub ApplyFocusColorToCodeFields(ByVal sender As Object, ByVal e As System.EventArgs)
    sender.BackColor = _colorer.ObtenerColor_Foco()
  End Sub

  Private Sub ApplyTextBoxColorToCodeFields(ByVal sender As Object, ByVal e As System.EventArgs)
    sender.BackColor = _colorer.ObtenercolorTextBox()
  End Sub

  Private Sub ApplyFocusColorToGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNuevoCodigo.GotFocus
    txtNuevoCodigo.BackColor = _colorer.ObtenerColor_Foco()
  End Sub

  Private Sub OnNewCodeKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNuevoCodigo.KeyPress
    Dim i As Long
    ' Character 13 is Enter, so only Enter submits the typed code.
    If Asc(e.KeyChar) = 13 Then
      ' A non-zero result is treated as the id of the product that already owns the code; zero
      ' means the code is free.
      i = _principal.ExisteCodigo(_database, txtNuevoCodigo.Text, _currentProductId)
      If i = 0 Then
        _principal.AñadirCodigoBarras(_database, _connection, txtNuevoCodigo.Text, _currentProductId, grid_Codigos, _nomTienda, _migracion)
        ' The box is cleared only after a successful add. On a conflict the text stays so it can
        ' be corrected.
        txtNuevoCodigo.Text = ""
      Else
        ' Str puts a leading space before a positive number, so the id is passed as text such as "
        ' 42".
        Dim _respuesta As MsgBoxResult = MsgBox("El codigo que intenta introducir pertenece al producto " & _principal.obtenernomProdXCodigo(_database, Str(i)), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Mensaje del sistema")
      End If
    End If
  End Sub

  Private Sub ApplyTextBoxColorToGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNuevoCodigo.LostFocus
    txtNuevoCodigo.BackColor = _colorer.ObtenercolorTextBox
  End Sub

#End Region

#Region "Codigo Codigos"

  Private Sub OnNoOpEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBarras.Click

  End Sub


  Private Sub OnProductCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Productos.CellClick
    Dim indiceactivo As Long = e.RowIndex
    ' A header click gives -1. Any out-of-range index falls back to the first row.
    If indiceactivo < 0 Or indiceactivo >= grid_Productos.Rows.Count Then
      'Si es -1, significa que hizo click en la cabecera DataGridView
      indiceactivo = 0
    End If
    ' The empty-grid check runs before Rows(0) is touched, so an empty grid exits without error.
    If grid_Productos.Rows.Count = 0 Then Exit Sub

    grid_Productos.ClearSelection()
    ' Making the Codigo cell of the clicked row current selects that row before the product is
    ' redisplayed.
    grid_Productos.CurrentCell = grid_Productos.Rows(indiceactivo).Cells("Codigo")

    grid_Productos.Refresh()
    MostrarProducto()

  End Sub

#End Region
#Region "Recuperar borrados"
  Private Sub OnProductsLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecuperar.Click
    Dim strTipoLic As String
    strTipoLic = _licenseHelper.ObtenerTipoLic()
    ' Licence type "B" shows the expired-module dialog and blocks recovery altogether.
    If strTipoLic = "B" Then
      Dim frm As New Avisos.frmModCaducado(_connection, _userName, _authCode, _resizer, _authToken)
      Dim _Result As DialogResult = frm.ShowDialog()
      Exit Sub
    End If
    Dim Que As String
    Dim oRecup As New Recuperar.Productos
    Que = oRecup.Recuperar(_connection)
    ' An empty result means nothing was recovered. Otherwise the grid is reloaded with its last
    ' argument True and the result is split on ";". The result needs at least two parts: "a;b"
    ' gives Finicio "a" and Fcierre "b", which are passed to BuscarEnGrid to search the
    ' FechaCierre column.
    If Que <> "" Then

      _principal.cargarGridProductos(_connection, grid_Productos, _productBindingSource, chkconsumicion.Checked, chkbaja.Checked, chkstock10.Checked, chkstockA.Checked, True)

      Dim Finicio As String = Split(Que, ";")(0)
      Dim Fcierre As String = Split(Que, ";")(1)
      _principal.BuscarEnGrid(Finicio, Fcierre, "FechaCierre", "Shelltu1.dat", grid_Productos)
      MostrarProducto()
    End If
  End Sub
#End Region

#Region "Nuevo Codigo"
  Private Sub OnAddProductClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
    ' The item limit is checked against the button's parent container name. If the limit is
    ' reached, the limit notice is shown instead.
    If _licenseHelper.ComprobarLimiteItems(cmdNuevo.Parent.Name) = True Then
      ' Clearing _canModify first stops the TextChanged handlers from calling ModoCambios while
      ' ClearFields and darcodigo fill the boxes.
      Me._canModify = False
      Me.lblMensajeEliminar.Visible = False
      Me.ClearFields()
      _principal.darcodigo(_database, Me._currentProductId, txtcodigo)
      ' Stock is made editable here, when starting a new entry.
      txtStock.ReadOnly = False
      Me.txtnombre.Focus()
      _currentAction = "Alta"
      UpdateModeLabels(_currentAction)
    Else
      Dim frm As New Avisos.frmAvisoLimite(_connection, _userName, _authCode, _resizer, _authToken, cmdNuevo.Parent.Name)
      Dim _Result As DialogResult = frm.ShowDialog()
    End If
  End Sub

#End Region

#Region "mostraroculta"

  Private Sub UpdateModeLabels(ByVal OperacionRealizando As String)
    ' All three labels are hidden and stacked at the same spot, then only the matching one is
    ' shown. An unrecognised operation leaves all three hidden.
    lblInfoAlta.Visible = False
    lblInfoModificando.Visible = False
    lblInfoEliminando.Visible = False
    lblInfoModificando.Location = lblInfoAlta.Location
    lblInfoEliminando.Location = lblInfoAlta.Location
    Select Case OperacionRealizando
      Case "Alta"
        lblInfoAlta.Visible = True
      Case "Modificando"
        lblInfoModificando.Visible = True
      Case "Eliminando"
        lblInfoEliminando.Visible = True
    End Select

  End Sub
#End Region

End Class
