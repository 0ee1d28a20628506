Imports System.Data.OleDb
Imports App.ResourceData

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one value string from the form and passes it to Insert_BD_Local with a table name
    ''' from the resources. Each entry is a resource prefix, the value, and the separator from
    ''' resource 2462. The entries are appended in this order: code, name, a fixed stored integer,
    ''' cost, today's date, employee code, CI, stock.
    ''' </summary>
    Private Sub InsertProduct()
        ' CI and cost start from stored defaults. Each is replaced only when its text box holds
        ' more characters than a stored length. CDbl reads the text with the current culture and
        ' throws on text that is not numeric.
        Dim dblCI As Double = BinaryResourceReader.ReadDouble(2164)
        ' ObtenerCodEmpleado returns its Long as a String, so CLng converts it back here.
        Dim lngCodEmpleado As Long = CLng(ObtenerCodEmpleado())
        Dim strValores As String = ""
        Dim dblCoste As Double = BinaryResourceReader.ReadDouble(2180)
        If txtCoste.Text.Length > BinaryResourceReader.ReadInt32(2188) Then dblCoste = CDbl(txtCoste.Text)
        If txtCI.Text.Length > BinaryResourceReader.ReadInt32(2192) Then dblCI = CDbl(txtCI.Text)
        strValores &= StringResourceReader.ReadString(2447) & CStr(_codeNumber) & StringResourceReader.ReadString(2462)
        strValores &= StringResourceReader.ReadString(2494) & txtnombre.Text & StringResourceReader.ReadString(2462)
        strValores &= StringResourceReader.ReadString(3424) & CStr(BinaryResourceReader.ReadInt32(2196)) & StringResourceReader.ReadString(2462)
        strValores &= StringResourceReader.ReadString(3435) & CStr(dblCoste) & StringResourceReader.ReadString(2462)
        ' ToShortDateString follows the current culture's short date pattern, so the stored text
        ' depends on the machine's regional settings.
        strValores &= StringResourceReader.ReadString(3448) & Date.Now.ToShortDateString() & StringResourceReader.ReadString(2462)
        strValores &= StringResourceReader.ReadString(3461) & CStr(lngCodEmpleado) & StringResourceReader.ReadString(2462)
        ' The test on _categoryFilter uses Or, so all four comparisons are always evaluated. Two
        ' are exact matches and two are substring matches. Contains throws if _categoryFilter is
        ' Nothing, so the field must be set before an insert.
        If _categoryFilter = StringResourceReader.ReadString(1000) Or _categoryFilter = StringResourceReader.ReadString(976) Or _categoryFilter.Contains(StringResourceReader.ReadString(1021)) Or _categoryFilter.Contains(StringResourceReader.ReadString(777)) Then
            strValores &= StringResourceReader.ReadString(3480) & CStr(dblCI) & StringResourceReader.ReadString(2462)
        Else
            strValores &= StringResourceReader.ReadString(3480) & CStr(Val(dblCI)) & StringResourceReader.ReadString(2462)
        End If
        If _categoryFilter = StringResourceReader.ReadString(1000) Or _categoryFilter = StringResourceReader.ReadString(976) Or _categoryFilter.Contains(StringResourceReader.ReadString(1021)) Or _categoryFilter.Contains(StringResourceReader.ReadString(777)) Then
            ' In the matching case the stock is parsed with culture-aware CDbl, which throws on
            ' empty or non-numeric text. Otherwise Val reads only leading digits with a period
            ' decimal and returns 0 for empty or non-numeric text. For example, under a
            ' comma-decimal culture "12,5" gives 12.5 through CDbl but 12 through Val.
            strValores &= StringResourceReader.ReadString(3509) & CStr(CDbl(txtStock.Text)) & StringResourceReader.ReadString(2462)
        Else
            strValores &= StringResourceReader.ReadString(3509) & CStr(Val(txtStock.Text)) & StringResourceReader.ReadString(2462)
        End If
        ' The last argument is passed as an empty string.
        _dbConnection.Insert_BD_Local(StringResourceReader.ReadString(3528), strValores, _nomTienda, _migracion, "")
    End Sub

    ''' <summary>
    ''' Looks up an employee code with a query built from a resource prefix, _diskPath, _editCode
    ''' and a resource suffix. Only the first row is read. With no row the result is one stored
    ''' default, and a DBNull field gives a second stored default.
    ''' </summary>
    Public Function ObtenerCodEmpleado() As String
        Dim lngCodEmpleado As Long = BinaryResourceReader.ReadInt32(2232)
        Dim dtrCodEmpleado As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringResourceReader.ReadString(3557) & _diskPath & _editCode & StringResourceReader.ReadString(3082))
        If dtrCodEmpleado.Read Then lngCodEmpleado = IIf(IsDBNull(dtrCodEmpleado.Item(StringResourceReader.ReadString(3678))), BinaryResourceReader.ReadInt32(2236), dtrCodEmpleado.Item(StringResourceReader.ReadString(3678)))
        ' The reader is closed before returning, on both the found and not-found paths.
        dtrCodEmpleado.Close()
        Return lngCodEmpleado
    End Function

    ''' <summary>
    ''' Shared by picImagen and picColorTPV. The chosen colour's ARGB value is kept as decimal text
    ''' in picImagen.Tag and in the clicked control's Tag, so picking through picColorTPV also
    ''' overwrites picImagen.Tag. For example, Color.Red gives ToArgb -65536, stored as "-65536".
    ''' </summary>
    Private Sub OnPickColorClick(sender As Object, e As EventArgs) Handles picImagen.Click, picColorTPV.Click
        Dim dlgColor As New ColorDialog
        Dim intEleccionColor As Integer = dlgColor.ShowDialog()
        If intEleccionColor = BinaryResourceReader.ReadInt32(2240) Then
            Dim strColor As String = dlgColor.Color.ToArgb
            ' The colour text must pass the stored length check and IsFileSizeValid before any
            ' control changes. If IsFileSizeValid rejects it, a message box is shown and the
            ' previous colour stays.
            If strColor.Length > BinaryResourceReader.ReadInt32(2244) Then
                If IsFileSizeValid(strColor) Then
                    picImagen.Tag = strColor
                    sender.Tag = strColor
                    sender.BackColor = dlgColor.Color
                    lblEjemploColor.BackColor = dlgColor.Color
                    ' The form enters change mode only when both _canModify and _cambiosPermitidos
                    ' are true.
                    If _canModify Then
                        If _cambiosPermitidos Then
                            ModoCambios()
                        End If
                    End If
                Else
                    Dim intBoton As MsgBoxResult = MsgBox(StringResourceReader.ReadString(3702), CType(BinaryResourceReader.ReadInt32(2264), MsgBoxStyle), StringResourceReader.ReadString(3848))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order. The product row matching _codeNumber is updated, rows in a
    ''' second table with the same code filter are deleted, the product grid is reloaded, and then
    ''' MostrarProducto runs.
    ''' </summary>
    Private Sub UpdateAndReloadProduct()
        Dim strValores As String = StringResourceReader.ReadString(3893) & CStr(BinaryResourceReader.ReadInt32(2268)) & StringResourceReader.ReadString(2462)
        _dbConnection.Update_BD_Local(StringResourceReader.ReadString(2994), strValores, _nomTienda, _migracion, StringResourceReader.ReadString(3032) & CStr(_codeNumber), BinaryResourceReader.ReadInt32(2272) <> 0, StringResourceReader.ReadString(3908), "", "", _empleadoQueAbrioPrograma)
        _dbConnection.Delete_BD_Local(StringResourceReader.ReadString(3911), _nomTienda, _migracion, StringResourceReader.ReadString(3956) & CStr(_codeNumber))
        _mainForm.cargarGridProductos(_oleDbConnection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(2276) <> 0, BinaryResourceReader.ReadInt32(2280) <> 0, BinaryResourceReader.ReadInt32(2284) <> 0, BinaryResourceReader.ReadInt32(2288) <> 0, BinaryResourceReader.ReadInt32(2292) <> 0)
        MostrarProducto()
    End Sub

    ''' <summary>
    ''' Buscar.Productos.Buscar returns one string. A result equal to the stored value from resource
    ''' 1224 leaves the grid untouched.
    ''' </summary>
    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim strBusqueda As String
        Dim clase As New Buscar.Productos
        strBusqueda = clase.Buscar(_oleDbConnection)
        If strBusqueda <> StringResourceReader.ReadString(1224) Then
            ' The grid filter is cleared by passing the same resource string for both filter
            ' arguments before the search.
            _mainForm.Filtrar_DataGridView(StringResourceReader.ReadString(1224), StringResourceReader.ReadString(1224), _bindingSource, grid_Productos)
            ' The result is split on the same separator used when building inserts, with a stored
            ' piece limit. Value and table are taken from stored indexes, so a result with too few
            ' pieces throws IndexOutOfRangeException.
            Dim strValor As String = Split(strBusqueda, StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(2304), CType(BinaryResourceReader.ReadInt32(2308), CompareMethod))(BinaryResourceReader.ReadInt32(2312))
            Dim strTabla As String = Split(strBusqueda, StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(2316), CType(BinaryResourceReader.ReadInt32(2320), CompareMethod))(BinaryResourceReader.ReadInt32(2324))
            _mainForm.BuscarEnGrid(strValor, strTabla, StringResourceReader.ReadString(1128), StringResourceReader.ReadString(1549), grid_Productos)
            MostrarProducto()
        End If
    End Sub

    ''' <summary>
    ''' Builds the list shown in panelProveedores. It starts with a fixed entry whose Valor is
    ''' ObjectSlot.Item, then adds one entry per supplier row. Each entry's click runs
    ''' FiltrarPorProveedor. When the loop ends, objpanel_Prov is left holding the last panel
    ''' created.
    ''' </summary>
    Private Sub LoadProductPanels()
        Dim intContador As Integer = BinaryResourceReader.ReadInt32(2328)
        Dim listaProveedores As New List(Of Object)
        Dim dtrProveedores As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringResourceReader.ReadString(3975))
        objpanel_Prov = New PanelTactil.ObjetoPanel
        ' intContador advances after every entry, so each fallback colour is picked by the entry's
        ' position modulo a stored count.
        Dim intColores As Integer = intContador Mod BinaryResourceReader.ReadInt32(2332)
        objpanel_Prov.VisibleLabel = BinaryResourceReader.ReadInt32(2336) <> 0
        objpanel_Prov.ColorBoton = GetColorByCode(intColores)
        objpanel_Prov.AlineacionTextoLabel = CType(BinaryResourceReader.ReadInt32(2340), ContentAlignment)
        objpanel_Prov.ColorLetraLabel = lblTitulo.ForeColor
        objpanel_Prov.ColorMarcoBoton = _borderColor
        objpanel_Prov.ModoTamañoImagenPictureBox = CType(BinaryResourceReader.ReadInt32(2344), PictureBoxSizeMode)
        objpanel_Prov.FuenteTextoBoton = New Font(StringResourceReader.ReadString(212), BinaryResourceReader.ReadSingle(2348), CType(BinaryResourceReader.ReadInt32(2352), FontStyle))
        objpanel_Prov.TextoBoton = StringResourceReader.ReadString(4187)
        objpanel_Prov.Anchor = CType(BinaryResourceReader.ReadInt32(2356), AnchorStyles)
        objpanel_Prov.Valor = ObjectSlot.Item
        AddHandler objpanel_Prov.ClickBoton, AddressOf FiltrarPorProveedor
        listaProveedores.Add(objpanel_Prov)
        intContador += BinaryResourceReader.ReadInt32(2360)
        While dtrProveedores.Read()
            objpanel_Prov = New PanelTactil.ObjetoPanel
            objpanel_Prov.VisibleLabel = BinaryResourceReader.ReadInt32(2364) <> 0
            ' A row with a non-empty colour value uses that stored ARGB integer. Otherwise it
            ' falls back to the rotating colour.
            If dtrProveedores.Item(StringResourceReader.ReadString(1521)).ToString.Length > BinaryResourceReader.ReadInt32(2368) Then
                ' FromArgb(alpha, colour) keeps the stored RGB and replaces its alpha with a
                ' stored value. CInt throws if the column text is not an integer.
                objpanel_Prov.ColorBoton = Color.FromArgb(BinaryResourceReader.ReadInt32(2372), Color.FromArgb(CInt(dtrProveedores.Item(StringResourceReader.ReadString(1521)))))
            Else
                intColores = intContador Mod BinaryResourceReader.ReadInt32(2376)
                objpanel_Prov.ColorBoton = GetColorByCode(intColores)
            End If
            objpanel_Prov.AlineacionTextoLabel = CType(BinaryResourceReader.ReadInt32(2380), ContentAlignment)
            objpanel_Prov.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Prov.ColorMarcoBoton = _borderColor
            objpanel_Prov.ModoTamañoImagenPictureBox = CType(BinaryResourceReader.ReadInt32(2384), PictureBoxSizeMode)
            objpanel_Prov.FuenteTextoBoton = New Font(StringResourceReader.ReadString(212), BinaryResourceReader.ReadSingle(2388), CType(BinaryResourceReader.ReadInt32(2392), FontStyle))
            ' CStr throws on a DBNull name, so the name column must be filled for every row.
            objpanel_Prov.TextoBoton = CStr(dtrProveedores.Item(StringResourceReader.ReadString(931)))
            objpanel_Prov.Anchor = CType(BinaryResourceReader.ReadInt32(2396), AnchorStyles)
            ' The Proveedor fields use ToString, so a DBNull column becomes an empty string
            ' instead of throwing.
            Dim objDatos As New Proveedor(dtrProveedores.Item(StringResourceReader.ReadString(1128)).ToString, dtrProveedores.Item(StringResourceReader.ReadString(931)).ToString, dtrProveedores.Item(StringResourceReader.ReadString(1446)).ToString, dtrProveedores.Item(StringResourceReader.ReadString(1510)).ToString, dtrProveedores.Item(StringResourceReader.ReadString(1141)).ToString)
            objpanel_Prov.Valor = objDatos
            AddHandler objpanel_Prov.ClickBoton, AddressOf FiltrarPorProveedor
            listaProveedores.Add(objpanel_Prov)
            intContador += BinaryResourceReader.ReadInt32(2400)
        End While
        ' The whole list is handed over at once, after the reader has been fully consumed.
        panelProveedores.MostrarLista(listaProveedores)
    End Sub

End Class
