' Code-behind for a textile product form. It searches the product grid, switches into delete mode
' and saves new, changed or deleted products after checking the product code and barcode against
' other products. It picks a colour and an image, restricts keyboard input, recalculates the
' margin and loads a product's image rows into _productItems. Any edit made while both _canModify
' and _isEditing are set calls ModoCambios. _previousCode holds the pending action ("Sumar",
' "Insertar" or "Borrar"), and the save handler uses it to choose what to run.
Imports System.Data.OleDb
Imports Utilidades.Comprobaciones

Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim Texto As String
        Dim Bus_Producto As New Buscar.ProductosTextilGenerico

        ' Buscar returns an empty string when nothing was chosen; otherwise the text holds the
        ' searched value and the product code joined by "#", so "ABC#102" gives "ABC" and "102".
        Texto = Bus_Producto.Buscar(_connection)

        If (Texto <> "") Then

            ' Clears any grid filter first so that BuscarEnGrid can reach rows the filter had
            ' hidden.
            Call PrincipalLogic.Filtrar_DataGridView("", "", _bindingSource, grid_Productos)
            Dim Dato_buscado As String = Split(Texto, "#")(0)
            Dim Codprod As String = Split(Texto, "#")(1)
            Call PrincipalLogic.BuscarEnGrid(Dato_buscado, Codprod, "", "True", grid_Productos)
            Call MostrarProducto()
        End If

    End Sub

    Private Sub OnNewClick(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' An empty licence type shows the expired-licence dialog and leaves the form unchanged.
        Dim Tipolicencia As String = _licenseUtils.ObtenerTipoLic()
        If Tipolicencia = "" Then
            Dim Act As New Avisos.frmModCaducado(_connection, Disk, Processor, _resizer, SelectedLanguage)
            Act.ShowDialog()

        Else
            ModoCambios()
            ' Setting "Borrar" makes the next save click run SaveLocalChanges instead of saving
            ' the fields.
            _previousCode = "Borrar"
            UpdateModeLabels("Eliminar")

            lblMensajeEliminar.Visible = True
        End If

    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim conter As Long
        ' conter holds the result of the code check, and the barcode is checked only when a
        ' barcode is entered and the code check returned 0.
        conter = PrincipalLogic.ExisteCodigo(_conexionBD, txtcodigo.Text, _lastInsertId)
        If (txtCodigoBarras.Text.Length > 0 And conter = 0) Then
            conter = PrincipalLogic.ComprobarCodBarras(_conexionBD, txtCodigoBarras.Text, _lastInsertId)
        End If

        Select Case _previousCode
            Case "Sumar"
                ' For "Sumar" only a result of -2 lets the save go ahead; any other value is
                ' passed to obtenernomProdXCodigo to name the product that already has the code.
                If (conter = -2) Then
                    If guardar_datos() Then
                        ConfigureControlVisibility()
                        _canModify = _colorer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    'NO DEJAR PASAR
                    MsgBox("El código del artículo ya pertenece a: " & PrincipalLogic.obtenernomProdXCodigo(_conexionBD, Str(conter)), MsgBoxStyle.Exclamation, "Existe")
                End If

            Case "Insertar"
                ' For "Insertar" the save goes ahead only on 0.
                If (conter = 0) Then
                    If guardar_datos() Then
                        ConfigureControlVisibility()
                    End If

                Else
                    Dim resul As MsgBoxResult
                    resul = MsgBox("El código del artículo ya pertenece a: " & PrincipalLogic.obtenernomProdXCodigo(_conexionBD, Str(conter)), MsgBoxStyle.Exclamation + vbYesNo, "Existe")
                End If

            Case "Borrar"
                SaveLocalChanges()
                ConfigureControlVisibility()
        End Select
    End Sub

    Private Sub SaveLocalChanges()
        ' The field list uses name=value pairs, each closed by "#".
        Dim Campos As String = "estado=" & 1 & "#"
        ' The product row is kept and its estado set to 1, while its productos_textil rows are
        ' deleted.
        _conexionBD.Update_BD_Local("productos", Campos, _nomTienda, _migracion, "id_prod = " & _lastInsertId, True, "U", "", "", _empleadoQueAbrioPrograma)
        _conexionBD.Delete_BD_Local("productos_textil", _nomTienda, _migracion, "id_prod = " & _lastInsertId)
        ' Reloads the grid after both changes so the updated product state shows, then refreshes
        ' the displayed product.
        Call PrincipalLogic.cargarGridProductos(_connection, grid_Productos, _bindingSource, True, False, False, False, False)
        Call MostrarProducto()
    End Sub

    Private Sub OnPickColorClick(sender As Object, e As EventArgs) Handles picColor.Click, lblEjemploColor.Click
        PickColor()

    End Sub
    Private Sub PickColor()
        Dim mostrarcolor As New ColorDialog

        If mostrarcolor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The ARGB integer is stored as text, so opaque red is kept as "-65536" in
            ' picColor.Tag.
            Dim IDColor As String = mostrarcolor.Color.ToArgb()

            If IDColor.Length > 0 Then
                picColor.Tag = IDColor
                picColor.BackColor = mostrarcolor.Color
                lblEjemploColor.BackColor = mostrarcolor.Color

                ' Change mode starts only when both _canModify and _isEditing are set; the same
                ' check follows every field edit.
                If _canModify Then
                    'COMPROBRAR SI TIENE MODOS PARA MODIFICAR
                    If _isEditing Then
                        'ESTÁ DISPONIBLE EL MODO
                        Call ModoCambios()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub OnPickImageClick(sender As Object, e As EventArgs) Handles picImagen.Click
        PickImage()
    End Sub
    Private Sub PickImage()
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String
        fd.Title = "Selecciona Archivo"
        fd.InitialDirectory = Application.StartupPath
        ' The filter order makes index 1 the JPG filter.
        fd.Filter = "Jpg Files (*.jpg)|*.jpg|Bmp Files (*.bmp)|*.bmp|Gif Files (*.gif)|*.gif|Png Files (*.png)|*.png"
        fd.FilterIndex = 1
        fd.RestoreDirectory = True
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            strFileName = fd.FileName

            If strFileName.Length > 0 Then
                If IsFileSizeValid(strFileName) Then
                    ' Tag keeps the chosen path, and picImagen.Load shows the file.
                    picImagen.Tag = strFileName
                    picImagen.Load(strFileName)
                    If _canModify Then
                        'COMPROBRAR SI TIENE MODOS PARA MODIFICAR
                        If _isEditing Then
                            'ESTÁ DISPONIBLE EL MODO
                            Call ModoCambios()
                        End If
                    End If
                Else
                    Dim r As MsgBoxResult = MsgBox("El archivo seleccionado supera el tamaño máximo de 250KB.", MsgBoxStyle.Information, "Advertencia")
                End If

            End If

        End If

    End Sub
    Private Function IsFileSizeValid(ByVal ficheroImagen As String) As Boolean
        Dim r As Boolean = True
        ' The limit is checked after rounding to 0.1 KB: 256000 bytes is 250.0 KB and passes,
        ' while 256100 bytes is 250.1 KB and is rejected.
        If getTamFile(ficheroImagen) > 250 Then
            'NO SE PUEDE SUBIR
            r = False
        End If
        Return r
    End Function
    Public Function getTamFile(ByVal path As String) As Double
        ' A missing file gives a size of 0.
        Dim fi As New System.IO.FileInfo(path)
        If fi.Exists = True Then
            ' Mostramos el tamaño del fichero expresado en KB
            Return Math.Round(fi.Length / 1024, 1)
        Else
            Return 0
        End If
    End Function

    Private Sub OnNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImpuesto.KeyPress, _
        txtPrecio.KeyPress, txtmargen.KeyPress, txtSegundoImpuesto.KeyPress, txtCoste.KeyPress
        Dim Comprobar As New Utilidades.Comprobaciones
        ' The typed character is replaced by whatever textoNumerico returns, based on the sender
        ' box and _numDecimales.
        e.KeyChar = Comprobar.textoNumerico(e.KeyChar, sender, _numDecimales)
    End Sub

    Private Sub OnDigitsOnlyKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStockMinimo.KeyPress
        Dim Comprobar As New Utilidades.Comprobaciones
        ' Same replacement as the numeric handler, but it uses textoSoloNumeros and takes no
        ' decimal setting.
        e.KeyChar = Comprobar.textoSoloNumeros(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Runs only when the cost text changes, so a price edit does not recalculate the margin here.
    ''' </summary>
    Private Sub OnPriceOrCostChanged(sender As Object, e As EventArgs) Handles txtCoste.TextChanged
        If (IsNumeric(txtCoste.Text) And IsNumeric(txtPrecio.Text)) Then

            ' The margin is price minus cost with two decimals and digit grouping, so price 12.5
            ' and cost 8 give 4.50. If either field is not numeric, the old margin stays.
            txtmargen.Text = FormatNumber(CDbl(txtPrecio.Text) - CDbl(txtCoste.Text), 2, False, False, True)
        End If

        If _canModify Then
            'COMPROBRAR SI TIENE MODOS PARA MODIFICAR
            If _isEditing Then
                'ESTÁ DISPONIBLE EL MODO
                Call ModoCambios()
            End If
        End If
    End Sub


    Private Sub OnFieldChanged(sender As Object, e As EventArgs) Handles chMostrarEnCaja.CheckedChanged
        If _canModify Then
            'COMPROBRAR SI TIENE MODOS PARA MODIFICAR
            If _isEditing Then
                'ESTÁ DISPONIBLE EL MODO
                Call ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds _productItems from scratch with one ProductItem per image row linked to the product
    ''' in _lastInsertId.
    ''' </summary>
    Private Sub LoadProductRows()
        Me._productItems.Clear()
        Dim Dtareaderimagenes As DataTableReader
        ' The LEFT JOIN keeps image rows that have no matching Imagenes_Tienda entry, so url and
        ' url_miniatura can be null.
        Dim queryimagenes As String = "SELECT * FROM CV7_IMAGENES_PRODUCTO LEFT JOIN Imagenes_Tienda " &
                                      "ON Imagenes_Tienda.idImg = CV7_IMAGENES_PRODUCTO.idImagen " &
                                      "WHERE CV7_IMAGENES_PRODUCTO.id_producto = " & _lastInsertId & ""
        Dtareaderimagenes = _conexionBD.ConsultaBD_DataTableReader(queryimagenes)
        Dim RegImagen As frm_ProductoTexGenerico.ProductItem
        While Dtareaderimagenes.Read
            RegImagen = New frm_ProductoTexGenerico.ProductItem

            ' Null text columns become "" and null amounts or quantity become 0.
            RegImagen.Url = (IIf(IsDBNull(Dtareaderimagenes.Item("url")), "", Dtareaderimagenes.Item("url")))
            RegImagen.ThumbnailUrl = (IIf(IsDBNull(Dtareaderimagenes.Item("url_miniatura")), "", Dtareaderimagenes.Item("url_miniatura")))
            RegImagen.ProductId = _lastInsertId
            ' ItemId and Code are read without a null check, unlike the other columns.
            RegImagen.ItemId = Dtareaderimagenes.Item("idCV7_IMAGENES_PRODUCTO")
            RegImagen.Amount1 = (IIf(IsDBNull(Dtareaderimagenes.Item("importe1")), 0, Dtareaderimagenes.Item("importe1")))
            RegImagen.Amount2 = (IIf(IsDBNull(Dtareaderimagenes.Item("importe2")), 0, Dtareaderimagenes.Item("importe2")))
            ' BrandId comes from the brand currently selected on the form, not from the query row.
            RegImagen.BrandId = cbMarca.SelectedValue
            RegImagen.Amount3 = (IIf(IsDBNull(Dtareaderimagenes.Item("importe3")), 0, Dtareaderimagenes.Item("importe3")))
            RegImagen.Amount4 = (IIf(IsDBNull(Dtareaderimagenes.Item("importe4")), 0, Dtareaderimagenes.Item("importe4")))
            RegImagen.Quantity = (IIf(IsDBNull(Dtareaderimagenes.Item("cantidad")), 0, Dtareaderimagenes.Item("cantidad")))
            RegImagen.Code = Dtareaderimagenes.Item("codigo")

            Me._productItems.Add(RegImagen)

        End While


    End Sub

    Private Sub OnControlEvent(sender As Object, e As ControlEventArgs) Handles cmdBuscar.ControlRemoved

    End Sub

    Private Sub OnOpenRegionalConfigClick(sender As Object, e As EventArgs) Handles Bandera.Click
        ' Opened with Show, so the regional settings window is not modal and this form stays
        ' usable.
        Dim ConfReg As New ConfRegional.frm_Principal(_connection, Disk, Processor, _resizer, SelectedLanguage)
        ConfReg.Show()
    End Sub

    ''' <summary>
    ''' Runs when the form is first shown. When CheckLicense returns True, the modal expired-licence
    ''' dialog is shown, _closingResult is set to formularios.Ventas and the form closes.
    ''' </summary>
    Private Sub OnExitClick(ByVal sender As Object, e As EventArgs) Handles Me.Shown
        'COMPROBAR QUE TIENE LICENCIAS

        If (CheckLicense() = True) Then
            Dim Act As New Avisos.frmModCaducado(_connection, Disk, Processor, _resizer, SelectedLanguage)
            Dim r As DialogResult = Act.ShowDialog() 'MODAL OPEM
            _closingResult = formularios.Ventas
            'Otros formularios abiertos deben CERRARSE
            Me.Close()

        End If


    End Sub
End Class
