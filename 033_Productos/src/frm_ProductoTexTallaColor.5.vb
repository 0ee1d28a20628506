' Drives the textile product form with size and colour variants: blanking the editor, searching
' for and showing a product, saving it in the mode held in _selectedCodeText, and picking its
' colour and image. A search or save ends by reloading the grid and calling MostrarProducto. Every
' later edit enters change mode only while both _canModify and _changesEnabled are set. Flags,
' indexes, separators and SQL fragments are read through the resource readers, so their exact
' values live outside this code. The size and colour lists (_sizeItems, _colorItems) and the
' variant list (_entries) are shared with the panels that display them.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports App.ResourceData
Imports Utilidades

Partial Public Class frm_ProductoTexTallaColor
    Inherits Form

    ''' <summary>
    ''' Puts the form back into its blank new-product state and reads each panel's visibility from
    ''' configured flags. The step to show comes last, once everything else has been reset.
    ''' </summary>
    Private Sub ResetForm()
        txtnombre.Text = ""
        cbMarca.SelectedIndex = 0

        ' The code is upper-cased before the season words are searched for, so any casing matches.
        ' When none of the four words is found, cbTemporada keeps whatever index it already had.
        If _currentCode.ToUpper.Contains("PRIMAVERA") _
           Or _currentCode.ToUpper.Contains("VERANO") _
           Or _currentCode.ToUpper.Contains("OTOÑO") _
           Or _currentCode.ToUpper.Contains("INVIERNO") Then
            cbTemporada.SelectedIndex = 1
        End If

        txtCodProveedor.Text = ""
        txtCodigoBarras.Text = ""
        txtcodigo.Text = "Automático"
        picColor.BackColor = Color.Transparent
        picColor.Tag = ""
        picImagen.Image = My.Resources.camara64
        picImagen.Tag = ""
        chMostrarEnCaja.Checked = BinaryResourceReader.ReadInt32(32692) <> 0
        lblNomProveedor.Text = StringResourceReader.ReadString(22823)
        lblNomProveedor.Tag = StringResourceReader.ReadString(1224)
        lblNomSeccion.Text = StringResourceReader.ReadString(22870)
        lblNomSeccion.Tag = StringResourceReader.ReadString(1224)

        ' Each refresh empties its shared list before handing it to its panel, so the
        ' assigned-sizes and assigned-colours panels end up empty.
        RefreshColores()
        RefreshTallas()

        ' Variant rows left over from the previous product must be dropped, or
        ' guardar_TallaColores would write them under the next product.
        _entries.Clear()

        frTallas.Visible = BinaryResourceReader.ReadInt32(32696) <> 0
        frColores.Visible = BinaryResourceReader.ReadInt32(32700) <> 0
        frPrecios.Visible = BinaryResourceReader.ReadInt32(32704) <> 0

        Panel1.Visible = BinaryResourceReader.ReadInt32(32708) <> 0

        SetCurrentStep(BinaryResourceReader.ReadInt32(32712))
    End Sub

    Private Sub RefreshTallas()
        _sizeItems.Clear()
        panelTallasAsignadas.MostrarLista(_sizeItems)
    End Sub

    Private Sub RefreshColores()
        _colorItems.Clear()
        panelColoresAsignados.MostrarLista(_colorItems)
    End Sub

    ''' <summary>
    ''' Opens the product search dialog. When the returned value differs from the configured
    ''' no-selection value, the search clears the grid filter, splits the value on the shared
    ''' separator into a column and a value, moves the grid to that row, and shows the product.
    ''' </summary>
    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim ValorSeleccionado As String
        Dim ctlBuscar As New Buscar.ProductosTextil_TallaColor

        ValorSeleccionado = ctlBuscar.Buscar(_dbConnection)

        If ValorSeleccionado <> StringResourceReader.ReadString(1224) Then
            _mainForm.Filtrar_DataGridView(StringResourceReader.ReadString(1224), StringResourceReader.ReadString(1224), _bindingSource, grid_Productos)

            ' Split is given a configured limit and compare mode, and both parts come from
            ' configured indexes into the resulting array.
            Dim elemento As String = Split(ValorSeleccionado, StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(32724), CType(BinaryResourceReader.ReadInt32(32728), CompareMethod))(BinaryResourceReader.ReadInt32(32732))
            Dim valor As String = Split(ValorSeleccionado, StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(32736), CType(BinaryResourceReader.ReadInt32(32740), CompareMethod))(BinaryResourceReader.ReadInt32(32744))

            _mainForm.BuscarEnGrid(elemento, valor, StringResourceReader.ReadString(1128), StringResourceReader.ReadString(1549), grid_Productos)
            MostrarProducto()
        End If
    End Sub

    ''' <summary>
    ''' The licence is checked before anything else. For the matching licence type, only the
    ''' expired-licence dialog is shown, and the form stays out of change mode.
    ''' </summary>
    Private Sub OnEditClick(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        'Comprobar licencia no caducada
        Dim tipo As String = _licenseManager.ObtenerTipoLic()
        If tipo = StringResourceReader.ReadString(2444) Then
            Dim frmsincroB As New Avisos.frmModCaducado(_dbConnection, _diskId, _loginPassword, _resizer, _companyCode)
            Dim fr As DialogResult = frmsincroB.ShowDialog
            Exit Sub
        End If

        ' This mode value is the one that OnSaveClick's third branch matches, so the next accept
        ' goes through UpdateProductoAndReload.
        _selectedCodeText = StringResourceReader.ReadString(2281)
        ModoCambios()

        lblMensajeEliminar.Visible = BinaryResourceReader.ReadInt32(32756) <> 0
    End Sub

    ''' <summary>
    ''' ExisteCodigo reports whether the typed code is already used by another product. The first
    ''' two modes save only when the result equals the configured value. Any other result is treated
    ''' as the id of a clashing product, whose name is looked up and shown in the message.
    ''' </summary>
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim result As Long
        result = _mainForm.ExisteCodigo(_database, txtcodigo.Text, _productId)

        Select Case _selectedCodeText
            Case StringResourceReader.ReadString(2188)
                If result = BinaryResourceReader.ReadInt32(32772) Then
                    If guardar_datos() Then
                        ApplyInitialVisibility()

                        ' Only this branch recomputes _canModify after a successful save.
                        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    MsgBox(StringResourceReader.ReadString(2298) & _mainForm.obtenernomProdXCodigo(_database, Str(result)), CType(BinaryResourceReader.ReadInt32(32776), MsgBoxStyle), StringResourceReader.ReadString(2411))
                End If
            Case StringResourceReader.ReadString(2262)
                If result = BinaryResourceReader.ReadInt32(32780) Then
                    If guardar_datos() Then
                        ApplyInitialVisibility()
                    End If
                Else
                    Dim DialogResult As MsgBoxResult = MsgBox(StringResourceReader.ReadString(2298) & _mainForm.obtenernomProdXCodigo(_database, Str(result)), CType(BinaryResourceReader.ReadInt32(32784), MsgBoxStyle), StringResourceReader.ReadString(2411))
                End If
            ' In this mode the code check is skipped, so the update runs whatever ExisteCodigo
            ' returned.
            Case StringResourceReader.ReadString(2281)
                UpdateProductoAndReload()
                ApplyInitialVisibility()
        End Select
    End Sub

    ''' <summary>
    ''' Writes one row per entry in _entries for the current _productId. Each row is built as a
    ''' string of field/value pairs closed by the shared separator. Before the loop starts, one
    ''' GrabacionBD statement is run for the product.
    ''' </summary>
    Public Sub guardar_TallaColores()
        Dim Id_elemento As Integer = _database.GrabacionBD(StringResourceReader.ReadString(23047) & _productId)

        For Each s In _entries
            Dim combinac As String = StringResourceReader.ReadString(23148) & _productId & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(23173) & s.Code & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(23196) & s.Name & StringResourceReader.ReadString(2462)
            ' An empty Category is replaced by a configured number, so that field never goes out
            ' empty.
            combinac = combinac & StringResourceReader.ReadString(18962) & IIf(s.Category = "", BinaryResourceReader.ReadInt32(33072), s.Category) & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(23219) & s.Supplier & StringResourceReader.ReadString(2462)

            combinac = combinac & StringResourceReader.ReadString(2759) & s.Description & StringResourceReader.ReadString(2462)

            combinac = combinac & StringResourceReader.ReadString(23232) & s.Quantity & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(2593) & s.Cost & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(23245) & s.TaxRate & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(2547) & s.Price & StringResourceReader.ReadString(2462)
            combinac = combinac & StringResourceReader.ReadString(23264) & s.Margin & StringResourceReader.ReadString(2462)

            _database.Insert_BD_Local(StringResourceReader.ReadString(23279), combinac, _nomTienda, _migracion, "")
        Next
    End Sub

    ''' <summary>
    ''' The product record is updated first, then its old size/colour rows are deleted, and only
    ''' after that are the grid reloaded and the product shown again. This way the display reads the
    ''' saved state.
    ''' </summary>
    Private Sub UpdateProductoAndReload()
        Dim condicion As String = StringResourceReader.ReadString(3893) & BinaryResourceReader.ReadInt32(33076) & StringResourceReader.ReadString(2462)

        _database.Update_BD_Local(StringResourceReader.ReadString(2994), condicion, _nomTienda, _migracion, StringResourceReader.ReadString(3032) & _productId, BinaryResourceReader.ReadInt32(33080) <> 0, StringResourceReader.ReadString(3908), "", "", _empleadoQueAbrioPrograma)

        'Eliminar Antigua Talla/Color
        _database.Delete_BD_Local(StringResourceReader.ReadString(3911), _nomTienda, _migracion, StringResourceReader.ReadString(3956) & _productId)

        _mainForm.cargarGridProductos(_dbConnection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(33084) <> 0, BinaryResourceReader.ReadInt32(33088) <> 0, BinaryResourceReader.ReadInt32(33092) <> 0, BinaryResourceReader.ReadInt32(33096) <> 0, BinaryResourceReader.ReadInt32(33100) <> 0)
        MostrarProducto()
    End Sub

    Private Sub OnSelectColorClick(sender As Object, e As EventArgs) Handles lblEjemploColor.Click, picColor.Click
        ShowColorDialog()
    End Sub

    ''' <summary>
    ''' The chosen colour is stored in picColor.Tag as its ARGB integer in text form. It is kept
    ''' only when that text is longer than a configured length. Cancelling the dialog changes
    ''' nothing.
    ''' </summary>
    Private Sub ShowColorDialog()
        Dim ctlColorDialog As New ColorDialog
        Dim resultado As New DialogResult

        resultado = ctlColorDialog.ShowDialog()

        Select Case resultado
            Case Windows.Forms.DialogResult.OK
                Dim ArgbColor As String = ctlColorDialog.Color.ToArgb

                If ArgbColor.Length > BinaryResourceReader.ReadInt32(33204) Then
                    picColor.Tag = ArgbColor

                    picColor.BackColor = ctlColorDialog.Color
                    lblEjemploColor.BackColor = ctlColorDialog.Color

                    If _canModify AndAlso _changesEnabled Then ModoCambios()
                End If
            Case Else
        End Select
    End Sub

    Private Sub OnSelectImageClick(sender As Object, e As EventArgs) Handles picImagen.Click
        SelectImage()
    End Sub

    ''' <summary>
    ''' The picked file path goes into picImagen.Tag, and the picture is loaded from that path. It
    ''' is kept only when the path is longer than a configured length and IsImageSizeValid accepts
    ''' the file. A rejected file shows a message and leaves the previous image in place.
    ''' </summary>
    Private Sub SelectImage()
        Dim ctlExaminar As New OpenFileDialog()

        With ctlExaminar
            .Title = StringResourceReader.ReadString(18975)
            .InitialDirectory = Application.StartupPath
            .Filter = StringResourceReader.ReadString(5140)
            .FilterIndex = BinaryResourceReader.ReadInt32(33208)
            .RestoreDirectory = BinaryResourceReader.ReadInt32(33212) <> 0
        End With

        Dim resultado As New DialogResult
        resultado = ctlExaminar.ShowDialog

        Select Case resultado
            Case Windows.Forms.DialogResult.OK
                Dim fraImagen As String = ctlExaminar.FileName

                If fraImagen.Length > BinaryResourceReader.ReadInt32(33220) Then

                    If IsImageSizeValid(fraImagen) Then
                        picImagen.Tag = fraImagen
                        picImagen.Load(fraImagen)

                        If _canModify AndAlso _changesEnabled Then ModoCambios()
                    Else
                        Dim resp As MsgBoxResult = MsgBox(StringResourceReader.ReadString(3702), CType(BinaryResourceReader.ReadInt32(33224), MsgBoxStyle), StringResourceReader.ReadString(3848))
                        Exit Sub
                    End If
                End If
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The over-limit test is turned into 1 or 0 and compared with a configured integer. When they
    ''' are equal, the result switches from its configured default to a second configured value. A
    ''' NaN size also counts as over the limit, because Not (x &lt;= limit) is true for NaN.
    ''' </summary>
    Private Function IsImageSizeValid(filePath As String) As Boolean
        Dim result As Boolean = BinaryResourceReader.ReadInt32(33228) <> 0

        If If(Not (getTamFile(filePath) <= BinaryResourceReader.ReadDouble(33232)), 1, 0) = BinaryResourceReader.ReadInt32(33240) Then
            result = BinaryResourceReader.ReadInt32(33244) <> 0
        End If

        Return result
    End Function

    ''' <summary>
    ''' Divides the file length in bytes by a configured divisor and rounds it to a configured
    ''' number of decimals. For example, 2,097,152 bytes divided by 1024 gives 2048. A missing file
    ''' returns a configured fallback instead of throwing.
    ''' </summary>
    Function getTamFile(path As String) As Double
        Dim info As New IO.FileInfo(path)
        If info.Exists Then
            Return Math.Round((info.Length / BinaryResourceReader.ReadDouble(33248)), BinaryResourceReader.ReadInt32(33256))
        Else
            Return BinaryResourceReader.ReadDouble(33260)
        End If
    End Function

#Region " PANEL CALCULADORA TOUCH "
    ''' <summary>
    ''' Each key is replaced by whatever textoNumerico returns for it. That call is given the sender
    ''' and _numDecimales, so it can take the decimals already typed in that box into account.
    ''' </summary>
    Private Sub OnTextoNumericoKeyPress(sender As Object, e As KeyPressEventArgs)
        Dim clsComprob As New Utilidades.Comprobaciones

        'Solo se permiten caracteres numericos
        e.KeyChar = clsComprob.textoNumerico(e.KeyChar, sender, _numDecimales)
    End Sub
#End Region

#Region " PANEL NUMERICO SEL LINEAS "
    ''' <summary>
    ''' Same filtering, but through textoSoloNumeros, which is given neither the sender nor a
    ''' decimal count.
    ''' </summary>
    Private Sub OnSoloNumerosKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim clsComprob As New Utilidades.Comprobaciones

        'Solo se permiten caracteres numericos
        e.KeyChar = clsComprob.textoSoloNumeros(e.KeyChar)
    End Sub
#End Region

    ''' <summary>
    ''' Ticking or clearing the checkbox counts as an edit only when the form allows changes. This
    ''' keeps ResetForm's own assignment from starting change mode while _changesEnabled is off.
    ''' </summary>
    Private Sub OnFieldChanged(sender As Object, e As EventArgs) Handles chMostrarEnCaja.CheckedChanged
        If _canModify AndAlso _changesEnabled Then ModoCambios()
    End Sub
End Class
