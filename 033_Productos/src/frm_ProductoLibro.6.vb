' Handles the editing side of a book-product form: resetting inputs, finding a product through a
' search dialog, saving or deleting it, and picking a color or image. Search and delete end by
' calling MostrarProducto after the shared product grid has been repositioned or reloaded. Color,
' image, cost and checkbox changes call ModoCambios only when both _canModify and _allowChangeMode
' are true. Deleting takes two steps: EditButtonClick sets _currentAction to "Eliminar", and the
' accept button then carries out the delete.
Imports System.Data.OleDb
Imports Utilidades.Redimensionar
Imports Utilidades.Utilidades1
Imports FacturacionElectronicaPV
Imports System.IO
Imports System.Data.OleDb.OleDbConnection


Partial Public Class frm_ProductoLibro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every input back to its default. Each combo box must hold at least one item, because
    ''' setting SelectedIndex to 0 on an empty list throws.
    ''' </summary>
    Private Sub ClearFields()
        txtnombre.Text = ""
        cbSeccion.SelectedIndex = 0
        cbTemporada.SelectedIndex = 0
        cbAutor.SelectedIndex = 0
        cbEditorial.SelectedIndex = 0
        cbGenero.SelectedIndex = 0
        cbLengua.SelectedIndex = 0

        txtIsbn.Text = ""
        ' Numeric boxes are reset to "0" rather than left empty, so IsNumeric checks such as the
        ' one in CalculateMargin still succeed.
        txtNroPag.Text = "0"
        txtUbicacion.Text = ""

        txtEncuadernacion.Text = ""
        txtSinopsis.Text = ""

        cbProveedor.SelectedIndex = 0
        txtCodProveedor.Text = ""


        txtCodigoBarras.Text = ""
        txtcodigo.Text = "0"
        txtmargen.Text = "0"
        txtPrecio.Text = "0"
        txtCoste.Text = "0"
        txtEntrada.Text = "0"
        txtSalida.Text = "0"

        txtStockMinimo.Text = "0"
        txtStock.Text = "0"
        txtImpuesto.Text = "0"
        txtSegundoImpuesto.Text = "0"

        ' The Tag of each picture box holds the chosen color code or image path. An empty Tag
        ' means nothing was chosen and is shown as a transparent color and the No resource image.
        picColor.BackColor = Color.Transparent
        picColor.Tag = ""
        picImagen.Image = My.Resources.No
        picImagen.Tag = ""

        chMostrarEnCaja.Checked = True
    End Sub


    Private Sub SearchButtonClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim resul_busq As String
        Dim buscar1 As New Buscar.ProductosTextilGenerico
        resul_busq = buscar1.Buscar(_connection)
        ' An empty result means nothing was chosen. Otherwise the result is split on "-" and parts
        ' 1 and 2 are used, so "a-12-3" selects product code 12 and flavor 3, and part 0 is
        ' ignored.
        If resul_busq <> "" Then
            ' Clears the grid filter first, so the product can be found even if an earlier filter
            ' hid its row.
            Dim res As Integer = _principal.Filtrar_DataGridView("", "", _productBindingSource, grid_Productos)
            Dim codigo_prod As String = Split(resul_busq, "-")(1)
            Dim codigo_sabor As String = Split(resul_busq, "-")(2)
            _principal.BuscarEnGrid(codigo_prod, codigo_sabor, "", "", grid_Productos)
            MostrarProducto()
        End If
    End Sub

    ''' <summary>
    ''' Although it is wired to cmdEliminar, this only switches the form into delete mode and shows
    ''' a warning label. The row is removed later, when SaveButtonClick runs with "Eliminar". Demo
    ''' licenses get a notice dialog instead.
    ''' </summary>
    Private Sub EditButtonClick(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        If CStr(_licenseHelper.ObtenerTipoLic()) = "Demo" Then
            Dim frm As New Avisos.frmModCaducado(Me._connection, _userName, _authCode, Me._resizer, _authToken)
            frm.ShowDialog()

        Else
            ModoCambios()
            Me._currentAction = "Eliminar"
            UpdateModeLabels("Eliminar")
            lblMensajeEliminar.Visible = True
        End If

    End Sub

    Private Sub SaveButtonClick(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim resul As Long
        ' A nonzero result identifies a product that already uses this code. Its name is then
        ' shown in the warning. The barcode is checked only when one was entered and the code is
        ' free, so a clash on either one blocks insert and modify.
        resul = _principal.ExisteCodigo(_database, txtcodigo.Text, Me._currentProductId)
        If txtCodigoBarras.Text.Length > 0 And resul = 0 Then
            resul = _principal.ComprobarCodBarras(_database, txtCodigoBarras.Text, CStr(Me._currentProductId))
        End If

        Select Case Me._currentAction
            Case "Insertar"
                If resul = 0 Then

                    If guardar_datos() Then
                        ApplyButtonVisibility()
                        ' After an insert, the modify restriction for this form is read again from
                        ' _colorer.
                        _canModify = _colorer.ObtenerRestriccionModificar(Me.Name)
                    End If

                Else
                    MsgBox(Idioma.RetDato("ExisteCodComp") & _principal.obtenernomProdXCodigo(_database, Str(resul)), MsgBoxStyle.Exclamation, Idioma.RetCap("WarningTitle"))

                End If
            Case "Modificar"
                If resul = 0 Then
                    If guardar_datos() Then
                        ApplyButtonVisibility()
                    End If

                Else
                    MsgBox(Idioma.RetDato("ExisteCodComp") & _principal.obtenernomProdXCodigo(_database, Str(resul)), MsgBoxStyle.Exclamation, Idioma.RetCap("WarningTitle"))

                End If

            ' Deleting skips the code checks above and runs whatever the code clash result was.
            Case "Eliminar"
                UpdateLocalDatabase()
                ApplyButtonVisibility()
        End Select
    End Sub
    Private Sub UpdateLocalDatabase()

        Dim IMGPROD As String = Idioma.RetDato("CarpImgProd") & "" & Idioma.RetDato("CarpImgProdMin")

        ' Calls Update_BD_Local and then deletes the producto_libro_textil row whose ID equals the
        ' current product. Afterwards the grid is reloaded and the product display is refreshed.
        _database.Update_BD_Local("prod_insert", IMGPROD, _nomTienda, Me._migracion, Idioma.RetDato("Imagen") & Me._currentProductId, Me._migracion, Utilidades.Constantes.terminoNO, "", "", _empleadoQueAbrioPrograma)

        ' The delete condition is built by joining the ID column name, " = " and the current
        ' product id.
        _database.Delete_BD_Local("producto_libro_textil", _nomTienda, Me._migracion, Idioma.RetDato("ID") & " = " & Me._currentProductId)
        _principal.cargarGridProductos(_connection, grid_Productos, _productBindingSource, True, True, True, True, True)
        MostrarProducto()
    End Sub


    Private Sub ColorButtonClick(sender As Object, e As EventArgs) Handles lblEjemploColor.Click, picColor.Click
        PickColor()
    End Sub
    Private Sub PickColor()
        Dim codigo_color As String
        Dim dialogo1 As New ColorDialog()
        If dialogo1.ShowDialog = DialogResult.OK Then

            ' ToArgb packs alpha and RGB into one signed Integer, and Tag keeps it as a decimal
            ' string. Opaque colors come out negative; for example, pure red gives -65536.
            codigo_color = CStr(dialogo1.Color.ToArgb)
            If codigo_color.Length > 0 Then
                picColor.Tag = codigo_color
                picColor.BackColor = dialogo1.Color
                lblEjemploColor.BackColor = dialogo1.Color
                If _canModify = True Then
                    If _allowChangeMode = True Then
                        ModoCambios()
                    End If
                End If
            End If
        Else

        End If
    End Sub

    Private Sub ImageButtonClick(sender As Object, e As EventArgs) Handles picImagen.Click
        PickImage()
    End Sub
    Private Sub PickImage()
        Dim cImagen As String

        Dim openFD As New OpenFileDialog()

        openFD.Title = Idioma.RetCap("BtnCargImage")

        openFD.InitialDirectory = Application.StartupPath
        openFD.Filter = "Images Files(*.jpg;*.gif;*.pcx;*.png;*.ico;*.bnp;*.tif)|*.jpg;*.gif;*.pcx;*.png;*.ico;*.bnp;*.tif|All files(*.*)|*.*"

        openFD.FilterIndex = 1
        openFD.RestoreDirectory = True

        If openFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            cImagen = openFD.FileName
            If cImagen.Length > 0 Then
                ' A file is accepted only if its size is at or below tamMaxImagenKB. Tag keeps the
                ' full path and the picture box loads the file.
                If IsImageSizeValid(cImagen) Then
                    picImagen.Tag = cImagen
                    picImagen.Load(cImagen)
                    If _canModify = True Then
                        If _allowChangeMode = True Then
                            ModoCambios()
                        End If

                    End If
                Else
                    Dim r As MsgBoxResult
                    r = MsgBox(Idioma.RetDato("ImgTamGrand"), MsgBoxStyle.OkOnly, Idioma.RetCap("MsgBoxInfoTitl"))
                End If

            End If
        Else

        End If
    End Sub
    Private Function IsImageSizeValid(ByVal sImagen As String) As Boolean
        Dim estaOK As Boolean = False
        Dim fileSize As Double = getTamFile(sImagen)

        If (fileSize <= (Utilidades.Constantes.tamMaxImagenKB)) = True Then
            estaOK = True
        End If

        Return estaOK
    End Function
    ''' <summary>
    ''' Divides the byte length by bytes2KB and rounds to two decimals; if bytes2KB were 1024, a
    ''' 1536-byte file would give 1.5. A missing file returns 0, which passes the size check.
    ''' </summary>
    Function getTamFile(ByVal path As String) As Double
        Dim myfile As New FileInfo(path)

        If myfile.Exists Then
            Return Math.Round(myfile.Length / Utilidades.Constantes.bytes2KB, 2)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Runs only when the cost changes. The margin is price minus cost, to two decimals: price 25
    ''' and cost 18.5 give 6.50. FormatNumber follows the current culture's separators.
    ''' </summary>
    Private Sub CalculateMargin(sender As Object, e As EventArgs) Handles txtCoste.TextChanged
        If IsNumeric(txtCoste.Text) And IsNumeric(txtPrecio.Text) Then
            txtmargen.Text = FormatNumber(CDbl(txtPrecio.Text) - CDbl(txtCoste.Text), 2)
        End If
        If _canModify = True Then
            If _allowChangeMode = True Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnFieldChanged(sender As Object, e As EventArgs) Handles chMostrarEnCaja.CheckedChanged
        If _canModify = True Then
            If _allowChangeMode = True Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' textoNumerico receives the key, the sending box and _numDecimales, and returns the character
    ''' to keep.
    ''' </summary>
    Private Sub NumericKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecio.KeyPress, txtImpuesto.KeyPress, txtCoste.KeyPress, _
        txtmargen.KeyPress, txtSegundoImpuesto.KeyPress
        Dim oC As New Utilidades.Comprobaciones
        e.KeyChar = oC.textoNumerico(e.KeyChar, sender, Me._numDecimales)
    End Sub

    ''' <summary>
    ''' Page count and minimum stock take whole numbers, so only the key returned by
    ''' textoSoloNumeros is kept.
    ''' </summary>
    Private Sub DigitsOnlyKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNroPag.KeyPress, txtStockMinimo.KeyPress
        Dim oC As New Utilidades.Comprobaciones
        e.KeyChar = oC.textoSoloNumeros(e.KeyChar)
    End Sub

End Class
