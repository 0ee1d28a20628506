' Handles the user events of a product form for items with size and colour: opening help, focus
' colouring, entering change mode, entering barcodes, selecting grid rows, recovering products and
' creating new ones. Text boxes and combos call ModoCambios only while both _canModify and
' _changesEnabled are true, so those two flags decide whether an edit enters change mode. Barcode
' entry happens in an overlay panel that ShowNewCodePanel opens and HideNewCodePanel closes.
' Checking and inserting barcodes is passed to _mainForm. Cancelling, picking a grid row and
' recovering all finish with MostrarProducto. License checks from _licenseManager gate both
' recovery and creation.
Imports System.Data.OleDb
Imports Utilidades.ConexionBD
Imports Utilidades.ConfiguracionHardware
Imports System.IO
Imports Buscar.cBuscar
Imports Utilidades.Funciones
Imports Utilidades.ConfiguracionUsuarios
Imports Utilidades.ConfiguracionInicial.Idioma
Imports ConfRegional

Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The help path is built from the title label, lowercased with spaces turned into underscores,
    ''' inside an Ayuda folder next to the executable. A title of "Ficha Producto" opens
    ''' Ayuda\ficha_producto.chm, and if the file is absent the click does nothing.
    ''' </summary>
    Private Sub OpenManualFile(sender As System.Object, e As System.EventArgs) Handles cmd_Ayuda.Click
        If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Ayuda", LCase(Replace(lblTitulo.Text, " ", "_")) & ".chm")) Then
            Process.Start(IO.Path.Combine(Application.StartupPath, "Ayuda", LCase(Replace(lblTitulo.Text, " ", "_")) & ".chm"))
        End If
    End Sub
    ''' <summary>
    ''' sender is used late-bound, so every control wired here must expose BackColor. The matching
    ''' LostFocus handler below restores the normal text box colour.
    ''' </summary>
    Private Sub ApplyFocusColorToForm(sender As System.Object, e As System.EventArgs) Handles txtCodProveedor.GotFocus, txtCodigoBarras.GotFocus, txtnombre.GotFocus, txtcodigo.GotFocus, txtBuscaNomSeccion.GotFocus, txtBuscaNombreProv.GotFocus
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyTextBoxColorToForm(sender As System.Object, e As System.EventArgs) Handles txtCodProveedor.LostFocus, txtCodigoBarras.LostFocus, txtnombre.LostFocus, txtcodigo.LostFocus, txtBuscaNomSeccion.LostFocus, txtBuscaNombreProv.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Both flags must be true. If either is false, typing here leaves the form's mode untouched.
    ''' </summary>
    Private Sub RefreshChangeMode(sender As System.Object, e As System.EventArgs) Handles txtCodProveedor.TextChanged, txtcodigo.TextChanged
        If _canModify AndAlso _changesEnabled Then
            ModoCambios()
        End If
    End Sub

    ''' <summary>
    ''' The colour and size captions are updated before the change-mode check, so they follow the
    ''' name even when change mode is blocked.
    ''' </summary>
    Private Sub UpdateProductNameLabels(sender As Object, e As System.EventArgs) Handles txtnombre.TextChanged

        lblNomProdColorInfo.Text = txtnombre.Text
        lblNomProdTallaInfo.Text = txtnombre.Text
        If _canModify AndAlso _changesEnabled Then
            ModoCambios()
        End If

    End Sub

    ''' <summary>
    ''' Hides the price, stock and button controls. The three info labels are hidden only when the
    ''' selection text is empty, NUEVO or ELIMINAR; any other value leaves them as they were.
    ''' </summary>
    Public Sub ModoCambios()
        'Preguntar si se quiere modificar un producto sin barras
        btMuestraPrecios.Visible = False
        btMuestraStock.Visible = False
        fm_boton.Top = 11400
        fm_boton.Left = cmdPrimero.Left
        fm_boton.Visible = False
        Panel1.Visible = False

        lblMensajeEliminar.Visible = False

        ' From here on an empty selection counts as a new product, so the NUEVO block below also
        ' runs for it.
        If _selectedCodeText = "" Then
            _selectedCodeText = "NUEVO"

            lblInfoEliminacion.Visible = False
            lblInfoModificacion.Visible = False
            lblInfoNuevo.Visible = False
        End If
        If _selectedCodeText = "NUEVO" Then
            lblInfoEliminacion.Visible = False
            lblInfoModificacion.Visible = False
            lblInfoNuevo.Visible = False
        End If
        If _selectedCodeText = "ELIMINAR" Then
            lblInfoEliminacion.Visible = False
            lblInfoModificacion.Visible = False
            lblInfoNuevo.Visible = False
        End If
    End Sub

    Private Sub OnCancelClick(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        ApplyInitialVisibility()
        ' The restriction result for this form's name is stored in _canModify. That decides whether
        ' later edits can enter change mode.
        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub

    ''' <summary>
    ''' Hides the edit-time controls and the barcode field, redisplays the product through
    ''' MostrarProducto and then stops the tmrPasos timer.
    ''' </summary>
    Private Sub ApplyInitialVisibility()
        btMuestraPrecios.Visible = False
        btMuestraStock.Visible = False
        fm_boton.Visible = False
        Panel1.Visible = False
        txtCodigoBarras.Visible = False
        Label5.Visible = False
        MostrarProducto()
        tmrPasos.Enabled = False


    End Sub

    ''' <summary>
    ''' Places the barcode panel at the combined offset of PanelChild and Panel1. It then disables
    ''' the form body and the button frame, so only this panel stays usable until HideNewCodePanel
    ''' re-enables them.
    ''' </summary>
    Private Sub ShowNewCodePanel()

        fr_NuevoCodigo.Top = PanelChild.Top + Panel1.Top
        fr_NuevoCodigo.Left = PanelChild.Left + Panel1.Left
        fr_NuevoCodigo.Visible = True
        PanelChild.Enabled = False
        fr_botones.Enabled = False
        txtNuevoCodigo.Text = ""
        lblProducto.Text = txtnombre.Text
        txtNuevoCodigo.Focus()

    End Sub

    Private Sub OnNewCodeClick(sender As System.Object, e As System.EventArgs) Handles cmdNuevoCodigo.Click
        ShowNewCodePanel()
    End Sub

    Private Sub ApplyFocusColorToLabel(sender As System.Object, e As System.EventArgs) Handles cbMarca.GotFocus, cbTemporada.GotFocus
        sender.backcolor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyTextBoxColorToLabel(sender As System.Object, e As System.EventArgs) Handles cbMarca.LostFocus, cbTemporada.LostFocus
        sender.backcolor = _colorizer.ObtenercolorTextBox
    End Sub

    Private Sub OnTextChangedRefresh(sender As System.Object, e As System.EventArgs) Handles cbMarca.SelectedIndexChanged, cbTemporada.SelectedIndexChanged
        If _canModify AndAlso _changesEnabled Then
            ModoCambios()
        End If
    End Sub

    ''' <summary>
    ''' Undoes the disabling done in ShowNewCodePanel, then calls MostrarProducto to refresh the
    ''' display.
    ''' </summary>
    Private Sub HideNewCodePanel(sender As System.Object, e As System.EventArgs) Handles cmdCancelarCod.Click
        fr_NuevoCodigo.Visible = False
        PanelChild.Enabled = True
        fr_botones.Enabled = True
        MostrarProducto()
    End Sub

    Private Sub ApplyFocusColorToButton(sender As System.Object, e As System.EventArgs) Handles txtNuevoCodigo.GotFocus
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub OnNewCodeKeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNuevoCodigo.KeyPress
        ' Only Enter, character code 13, submits the code. A result of 0 from ExisteCodigo means
        ' the code is free: it is added to this product and the box is cleared for the next entry.
        ' Any other value is treated as the owning product's id for the warning, and Str gives
        ' that id a leading space.
        If Asc(e.KeyChar) = 13 Then
            Dim cod As Long = _mainForm.ExisteCodigo(_database, txtNuevoCodigo.Text, _productId)
            If cod = 0 Then
                _mainForm.AñadirCodigoBarras(_database, _dbConnection, txtNuevoCodigo.Text, _productId, grid_Codigos, _nomTienda, _migracion)

                txtNuevoCodigo.Text = ""
            Else
                MsgBox("El código pertence al producto: " & _mainForm.obtenernomProdXCodigo(_database, Str(cod)), MsgBoxStyle.Exclamation, "Aviso")
            End If
        End If
    End Sub

    Private Sub ApplyTextBoxColorToInput(sender As System.Object, e As System.EventArgs) Handles txtNuevoCodigo.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

    Private Sub OnShowNewCodeClick(sender As System.Object, e As System.EventArgs) Handles txtCodigoBarras.Click
        ShowNewCodePanel()
    End Sub

    Private Sub OnProductGridCellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_Productos.CellClick
        Dim RowIndex As Long
        RowIndex = e.RowIndex
        ' Clicking a header gives RowIndex -1, and any such out-of-range value falls back to row
        ' 0. An empty grid exits before any row is touched.
        If grid_Productos.Rows.Count = 0 Then Exit Sub
        If RowIndex < 0 Or RowIndex >= grid_Productos.Rows.Count Then
            RowIndex = 0
        End If
        grid_Productos.ClearSelection()
        ' Setting CurrentCell to the CodProducto column makes the chosen row current before
        ' MostrarProducto runs.
        grid_Productos.CurrentCell = grid_Productos.Rows.Item(CInt(RowIndex)).Cells("CodProducto")
        grid_Productos.Refresh()
        MostrarProducto()
    End Sub

    Private Sub LoadProductsWithLicenseCheck(sender As System.Object, e As System.EventArgs) Handles cmdRecuperar.Click
        Dim licencia As String
        licencia = _licenseManager.ObtenerTipoLic()
        ' A demo license only shows the expired-module dialog and never reaches recovery.
        If licencia = LIC_DEMO Then
            Dim frmModCad As New Avisos.frmModCaducado(_dbConnection, _diskId, _loginPassword, _resizer, _companyCode)
            frmModCad.ShowDialog()
            Exit Sub
        End If
        Dim r As String
        Dim protrec As New Recuperar.Productos
        r = protrec.Recuperar(_dbConnection)
        ' Any result other than EXITO must contain two parts separated by |-|. The grid is
        ' reloaded, then searched with both parts against _NomTablaP and _CampoCodPto, and finally
        ' the product is shown.
        If r <> "EXITO" Then
            _mainForm.cargarGridProductos(_dbConnection, grid_Productos, _bindingSource, True, False)
            Dim sql1 As String = Split(r, "|-|")(0)
            Dim sql2 As String = Split(r, "|-|")(1)
            _mainForm.BuscarEnGrid(sql1, sql2, _NomTablaP, _CampoCodPto, grid_Productos)
            MostrarProducto()
        End If
    End Sub

    Private Sub OnAddProductClick(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
        'Si todo BIEN, vamos a ver si comprueba limite items sino a la mierda.
        Dim limite As String = "Productos"
        ' ComprobarLimiteItems decides whether another item of kind Productos may be added. When
        ' it returns False, only the limit warning appears and the form stays as it was.
        If _licenseManager.ComprobarLimiteItems(limite) = True Then
            'todo right
            _selectedCodeText = "NUEVO"
            ' Setting _canModify lets edits to the new product trigger ModoCambios.
            _canModify = True
            lblMensajeEliminar.Visible = False
            ' ResetForm runs after the mode has been set to NUEVO. Then darcodigo fills txtcodigo
            ' using _productId, and the barcode field and its label stay hidden.
            ResetForm()
            _mainForm.darcodigo(_database, _productId, txtcodigo)
            txtCodigoBarras.Visible = False
            Label5.Visible = False
            txtnombre.Focus()
        Else
            Dim frmAvisoLimite As New Avisos.frmAvisoLimite(_dbConnection, _diskId, _loginPassword, _resizer, _companyCode, limite)
            frmAvisoLimite.ShowDialog()
            Exit Sub
        End If
    End Sub

'Fin de la clase
End Class
