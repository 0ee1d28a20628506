' Colours the input controls on focus and switches the form into add or modify mode, marked by the
' `_previousCode` flag and the info labels. It also runs a panel for adding barcodes, picks the
' product grid row, recovers products and clears the fields for a new product. Field edits only
' enter modify mode while both `_canModify` and `_isEditing` are true. `OnNewProductClick` clears
' the fields, gets a new code and sets mode "Aniadir". The cancel buttons go back through
' `MostrarProducto` to show the stored product again.
Imports System.Data.OleDb
Imports Utilidades
Imports System.ComponentModel
Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

    Private Sub ApplyFocusColor(sender As Object, e As EventArgs) Handles txtnombre.GotFocus, txtcodigo.GotFocus, txtCoste.GotFocus, txtImpuesto.GotFocus, txtPrecio.GotFocus, txtmargen.GotFocus, txtCodProveedor.GotFocus, txtStock.GotFocus, txtStockMinimo.GotFocus, cbSeccion.GotFocus, cbProveedor.GotFocus, cbTemporada.GotFocus, txtSegundoImpuesto.GotFocus, txtCodigoBarras.GotFocus
        sender.BackColor = _colorer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyTextBoxColor(sender As Object, e As EventArgs) Handles txtnombre.LostFocus, txtcodigo.LostFocus, txtCoste.LostFocus, txtImpuesto.LostFocus, txtPrecio.LostFocus, txtmargen.LostFocus, txtCodProveedor.LostFocus, txtStockMinimo.LostFocus, txtStock.LostFocus, cbSeccion.LostFocus, cbProveedor.LostFocus, cbTemporada.LostFocus, txtSegundoImpuesto.LostFocus, txtCodigoBarras.LostFocus
        sender.BackColor = _colorer.ObtenercolorTextBox
    End Sub

    Private Sub RefreshModeIfEditable(sender As Object, e As EventArgs) Handles txtnombre.TextChanged, txtcodigo.TextChanged, txtImpuesto.TextChanged, txtPrecio.TextChanged, txtmargen.TextChanged, txtCodProveedor.TextChanged, txtStockMinimo.TextChanged, txtSegundoImpuesto.TextChanged, txtCodigoBarras.TextChanged
        If _canModify Then
            If _isEditing Then
                ModoCambios()
            End If
        End If
    End Sub
    Public Sub ModoCambios()
        fm_boton.Top = 570
        fm_boton.Left = cmdPrimero.Left
        fm_boton.Visible = True
        lblMensajeEliminar.Visible = False
        ' The comparisons run left to right, so this is true only when `_previousCode` holds no
        ' text. Later edits therefore never overwrite a mode already set, such as "Aniadir".
        If _previousCode <> "" = False Then
            _previousCode = "Modificando"
            UpdateModeLabels("Modificando")
        End If
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ConfigureControlVisibility()
        ' `OnNewProductClick` forces `_canModify` to True, so cancelling reloads the form's real
        ' modify permission from `_colorer` by form name.
        _canModify = _colorer.ObtenerRestriccionModificar(Me.Name)
    End Sub

    Private Sub ConfigureControlVisibility()
        fm_boton.Visible = True
        txtCodigoBarras.Visible = True
        Label5.Visible = True
        MostrarProducto()
    End Sub


    Private Sub ShowNewCodePanel()
        ' `Panel1` is placed inside `frHijo`, so the two offsets are added to lay the panel over
        ' `Panel1` in form coordinates.
        fr_NuevoCodigo.Top = frHijo.Top + Panel1.Top
        fr_NuevoCodigo.Left = frHijo.Left + Panel1.Left
        fr_NuevoCodigo.Visible = True
        ' Disabling the product area and the button frame keeps the user in the barcode panel
        ' until `ResetNewCodePanel` enables them again.
        frHijo.Enabled = False
        fr_botones.Enabled = False
        txtNuevoCodigo.Text = ""
        lblProducto.Text = txtnombre.Text
        txtNuevoCodigo.Focus()
    End Sub

    Private Sub OnNewCodeClick(sender As Object, e As EventArgs) Handles cmdNuevoCodigo.Click
        ShowNewCodePanel()
    End Sub

    Private Sub ApplyNewCodeFocusColor(sender As Object, e As EventArgs) Handles cbMarca.GotFocus
        sender.BackColor = _colorer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyNewCodeTextBoxColor(sender As Object, e As EventArgs) Handles cbMarca.LostFocus
        sender.BackColor = _colorer.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' A change of selection in a combo box counts as an edit, the same as a text change in the
    ''' fields above.
    ''' </summary>
    Private Sub RefreshModeIfEditableOnShow(sender As Object, e As EventArgs) Handles cbSeccion.SelectedIndexChanged, cbTemporada.SelectedIndexChanged, cbProveedor.SelectedIndexChanged, cbMarca.SelectedIndexChanged
        If _canModify Then
            If _isEditing Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub ResetNewCodePanel(sender As Object, e As EventArgs) Handles cmdCancelarCod.Click
        fr_NuevoCodigo.Visible = False
        frHijo.Enabled = True
        fr_botones.Enabled = True
        MostrarProducto()
    End Sub

    Private Sub ApplyFocusColorToBarcode(sender As Object, e As EventArgs) Handles txtNuevoCodigo.GotFocus
        sender.BackColor = _colorer.ObtenerColor_Foco
    End Sub

    Private Sub OnNewCodeKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNuevoCodigo.KeyPress
        ' `Keys.Enter` is 13, the carriage return a keyboard or scanner sends after the code, so
        ' each code is taken when Enter is pressed.
        If Asc(e.KeyChar) = Keys.Enter Then
            'SE COMPRUEBA SI EXISTE EL Nº DE SERIE EN OTRO ARTICULO
            Dim articulo As Long
            ' A nonzero result is the article that already has this code, and it is used for the
            ' warning below.
            articulo = PrincipalLogic.ExisteCodigo(_conexionBD, txtNuevoCodigo.Text, _lastInsertId)
            If articulo = 0 Then
                ' The textbox is cleared after adding, so the next code can be typed or scanned at
                ' once.
                Call PrincipalLogic.AñadirCodigoBarras(_conexionBD, _connection, txtNuevoCodigo.Text, _lastInsertId, grid_Codigos, _nomTienda, _migracion)
                txtNuevoCodigo.Text = ""
            Else
                Dim rtn As MsgBoxResult = MsgBox("El codigo ya existe en el producto: " & PrincipalLogic.obtenernomProdXCodigo(_conexionBD, Str(articulo)), MsgBoxStyle.OkOnly, "Aviso")
            End If
        End If
    End Sub

    Private Sub ApplyBarcodeTextBoxColor(sender As Object, e As EventArgs) Handles txtNuevoCodigo.LostFocus
        sender.BackColor = _colorer.ObtenercolorTextBox
    End Sub

    Private Sub OnNoOpEvent2(sender As Object, e As EventArgs) Handles txtCodigoBarras.Click

    End Sub

    Private Sub OnProductGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Productos.CellClick
        Dim row As Long
        row = e.RowIndex
        If grid_Productos.Rows.Count = 0 Then Exit Sub
        ' A header click gives `RowIndex` -1, and any index outside the rows falls back to the
        ' first row.
        If row < 0 Or (row < grid_Productos.Rows.Count) = False Then
            row = 0
        End If
        grid_Productos.ClearSelection()
        ' Moving the current cell to the code column of the chosen row is what `MostrarProducto`
        ' then displays.
        grid_Productos.CurrentCell = grid_Productos.Rows(row).Cells(GRIDBUSQUEDAUTOCodigo)
        grid_Productos.Refresh()
        MostrarProducto()
    End Sub

    Private Sub OnFormLoadCheckLicense(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        Dim vgTipoLic As String
        vgTipoLic = _licenseUtils.ObtenerTipoLic
        ' Any license type other than "PREMIUM" gets the expired-license dialog instead of
        ' recovery.
        If vgTipoLic <> "PREMIUM" = True Then
            Dim fmModLicencia As New Avisos.frmModCaducado(_connection, Disk, Processor, _resizer, SelectedLanguage)
            fmModLicencia.ShowDialog()
        Else
            Dim a1 As String
            Dim recuperarnormal As New Recuperar.Productos
            a1 = recuperarnormal.Recuperar(_connection)
            ' "NADA" means nothing was recovered. Otherwise the result is split once at the first
            ' semicolon, so "A1;B;C" gives "A1" and "B;C".
            If a1 <> "NADA" Then
                Dim seccion, seccionBBDD As String
                ' The grid is reloaded first so the recovered product can be found by
                ' `BuscarEnGrid`.
                PrincipalLogic.cargarGridProductos(_connection, grid_Productos, _bindingSource, True, False, False, False, False)
                seccion = Split(a1, ";", 2)(0)
                seccionBBDD = Split(a1, ";", 2)(1)
                PrincipalLogic.BuscarEnGrid(seccion, seccionBBDD, "codigo", "prod", grid_Productos)
                MostrarProducto()
            End If
        End If
    End Sub

    Private Sub OnNewProductClick(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' False means the "productostext" item limit has not been reached, so adding is allowed.
        If _licenseUtils.ComprobarLimiteItems("productostext") = False Then
            _canModify = True
            lblMensajeEliminar.Visible = False
            ClearProductFields()
            ' `darcodigo` gives the new product its code in `txtcodigo`, using the connection and
            ' `_lastInsertId`.
            Call PrincipalLogic.darcodigo(_conexionBD, _lastInsertId, txtcodigo)
            ' 0 converts to False, so stock can be typed for a new product.
            txtStock.ReadOnly = 0
            txtnombre.Focus()
            _previousCode = "Aniadir"
            UpdateModeLabels("Aniadir")
        Else
            Dim fmModLicencia As New Avisos.frmAvisoLimite(_connection, Disk, Processor, _resizer, SelectedLanguage, "productostext")
            fmModLicencia.ShowDialog()
        End If
    End Sub
    Private Sub UpdateModeLabels(ByVal estadoF As String)
        lblInfoAlta.Visible = False
        lblInfoModificando.Visible = False
        lblInfoEliminando.Visible = False

        ' All three labels share the position of the add label, so the mode text always shows in
        ' one spot. A state that is not in the list leaves all three hidden.
        lblInfoModificando.Location = lblInfoAlta.Location
        lblInfoEliminando.Location = lblInfoAlta.Location

        Select Case estadoF
            Case "Modificando"
                lblInfoModificando.Visible = True
            Case "Eliminando"
                lblInfoEliminando.Visible = True
            Case "Aniadir"
                lblInfoAlta.Visible = True
        End Select
    End Sub

    Private Sub ClearProductFields()
        txtnombre.Text = ""
        cbSeccion.SelectedIndex = 0
        ' The season combo is reset only when the database name contains one of the season words.
        If DatabaseName.ToUpper().Contains("INVIERNO") Or DatabaseName.ToUpper().Contains("VERANO") Or DatabaseName.ToUpper().Contains("PRIMAVERA") Or DatabaseName.ToUpper().Contains("OTOÑO") Then
            cbTemporada.SelectedIndex = 0
        End If
        cbProveedor.SelectedIndex = 0
        cbMarca.SelectedIndex = 0
        txtCodProveedor.Text = ""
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
        picColor.BackColor = Color.Transparent
        ' The Tag values are cleared along with the colour and image, so nothing from the last
        ' product carries over.
        picColor.Tag = ""
        picImagen.Image = La_Imagen_Por_Defecto
        picImagen.Tag = ""
        ' New products default to being shown at the checkout.
        chMostrarEnCaja.Checked = True
    End Sub

End Class
