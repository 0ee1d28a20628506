' Manages the size and colour variants on the product form. The click handlers move the colour,
' size or price frame to Panel1's position, hide Panel1 and record a step number. LoadVariants
' fills _entries from the database for _productId. MuestraGridListaTallasColores lays the entries
' on a grid with one column per size item and one row per colour item, showing either cost or
' quantity. Clicking a cell opens the frProductoTC detail frame for the matching entry, and
' cmdCancelarPrecio closes it again. The grid only shows what _entries holds, so LoadVariants has
' to have run for the current product first.
Imports Utilidades
Imports PanelTactil
Imports BotonAyuda
Imports Buscar
Imports CodigoBarras
Imports Recuperar
Imports ConfRegional
Imports App.ResourceData
Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the colour frame in Panel1's place and records step 5. frColores is made visible again
    ''' after UpdatePanelVisibility runs, so it stays shown whatever that call leaves.
    ''' </summary>
    Private Sub OnShowColorsClick(sender As Object, e As EventArgs) Handles btcolores.Click
        frTallas.Visible = False
        frColores.Visible = True
        UpdatePanelVisibility(btCerrarPrecios, EventArgs.Empty)
        frColores.Location = Panel1.Location
        frColores.Visible = True
        Panel1.Visible = False
        SetCurrentStep(5)
    End Sub

    ''' <summary>
    ''' Same panel swap as the colours handler, but for the sizes frame and step 6.
    ''' </summary>
    Private Sub OnShowSizesClick(sender As Object, e As EventArgs) Handles btTallas.Click
        frTallas.Visible = False
        frColores.Visible = False
        UpdatePanelVisibility(btCerrarPrecios, EventArgs.Empty)
        frTallas.Location = Panel1.Location
        frTallas.Visible = True
        Panel1.Visible = False
        SetCurrentStep(6)
    End Sub

    Private Sub OnOpenPricesPanelClick(sender As Object, e As EventArgs) Handles btPrecios.Click
        frTallas.Visible = False
        frColores.Visible = False
        frPrecios.Visible = True
        ' The price frame always opens in cost mode, whatever _editingPrice was before.
        MuestraGridListaTallasColores(True)
        frPrecios.Location = Panel1.Location
        frPrecios.Visible = True
        Panel1.Visible = False
        SetCurrentStep(7)
    End Sub

    Private Sub LoadVariants()
        _entries.Clear()
        Dim reader As DataTableReader
        ' The product id is concatenated straight into the query text between two stored
        ' fragments.
        Dim Consulta As String = StringResourceReader.ReadString(18348) & CStr(_productId) & StringResourceReader.ReadString(18488)

        reader = _database.ConsultaBD_DataTableReader(Consulta)

        Do While reader.Read()
            ' Null numeric columns fall back to stored integer defaults and null Name or Code
            ' falls back to "". Description and Supplier are read without a null check, and
            ' Category comes from the brand combo rather than the row.
            Dim reg As New VariantEntry With {
                .Name = IIf(IsDBNull(reader(StringResourceReader.ReadString(18613))), "", reader(StringResourceReader.ReadString(18613))),
                .Code = IIf(IsDBNull(reader(StringResourceReader.ReadString(18634))), "", reader(StringResourceReader.ReadString(18634))),
                .Id = _productId,
                .Description = reader(StringResourceReader.ReadString(1510)),
                .Price = IIf(IsDBNull(reader(StringResourceReader.ReadString(1276))), BinaryResourceReader.ReadInt32(33336), reader(StringResourceReader.ReadString(1276))),
                .TaxRate = IIf(IsDBNull(reader(StringResourceReader.ReadString(18655))), BinaryResourceReader.ReadInt32(33340), reader(StringResourceReader.ReadString(18655))),
                .Category = cbMarca.SelectedValue,
                .Margin = IIf(IsDBNull(reader(StringResourceReader.ReadString(18672))), BinaryResourceReader.ReadInt32(33344), reader(StringResourceReader.ReadString(18672))),
                .Cost = IIf(IsDBNull(reader(StringResourceReader.ReadString(8528))), BinaryResourceReader.ReadInt32(33348), reader(StringResourceReader.ReadString(8528))),
                .Quantity = IIf(IsDBNull(reader(StringResourceReader.ReadString(8541))), BinaryResourceReader.ReadInt32(33352), reader(StringResourceReader.ReadString(8541))),
                .Supplier = reader(StringResourceReader.ReadString(18685))
                }
            _entries.Add(reg)

        Loop

    End Sub

    ''' <summary>
    ''' Precio picks the value put in each cell: True shows Cost and False shows Quantity. Grid rows
    ''' and columns are rebuilt on every call.
    ''' </summary>
    Public Sub MuestraGridListaTallasColores(Optional Precio As Boolean = True)
        gridPrecios.Rows.Clear()
        gridPrecios.Columns.Clear()
        ' With no items in _sizeItems there are no columns to place variants in, so the user is
        ' told and sent to the frTallas panel at step 2.
        If _sizeItems.Count > 0 Then
            Dim OC As ObjetoPanel

            For Each OT In _sizeItems
                OC = OT
                ' A column's Name is the size item's Valor, which obtenerPosicionGrid and
                ' SelectVariantCell later match against.
                gridPrecios.Columns.Add(OC.Valor, OC.TextoBoton)
                gridPrecios.Columns(gridPrecios.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                ' With every column in Fill mode at the same small weight, the columns share the
                ' grid width equally.
                gridPrecios.Columns(gridPrecios.Columns.Count - 1).FillWeight = 0.01
                gridPrecios.Columns(gridPrecios.Columns.Count - 1).DataPropertyName = StringResourceReader.ReadString(18685)
            Next
            For Each OC In _colorItems
                Dim idx As Integer = gridPrecios.Rows.Add()
                gridPrecios.Rows(gridPrecios.Rows.Count - 1).HeaderCell.Value = OC.TextoBoton
                gridPrecios.Rows(gridPrecios.Rows.Count - 1).HeaderCell.Style.BackColor = OC.ColorBoton
                ' The colour key is kept in the row header Tag, since the header text only holds
                ' the display label.
                gridPrecios.Rows(gridPrecios.Rows.Count - 1).HeaderCell.Tag = OC.Valor
            Next
            Dim fila, columna As Integer
            For Each OT In _entries
                ' Each entry's Supplier is treated as the size key and its Description as the
                ' colour key. Entries whose keys have no matching row or column get -1 and are
                ' skipped.
                obtenerPosicionGrid(fila, columna, OT.Supplier, OT.Description)

                If columna > -1 And fila > -1 Then
                    If Precio Then
                        gridPrecios.Item(columna, fila).Value = OT.Cost
                    Else
                        gridPrecios.Item(columna, fila).Value = OT.Quantity
                    End If

                End If
            Next
        Else
            Dim resp = MsgBox(StringResourceReader.ReadString(23407), MsgBoxStyle.OkOnly, ObjectSlot.Item)


            frTallas.Visible = False
            frColores.Visible = False
            UpdatePanelVisibility(btCerrarPrecios, EventArgs.Empty)
            frTallas.Location = Panel1.Location
            frTallas.Visible = True
            Panel1.Visible = False

            SetCurrentStep(2)
        End If

    End Sub

    ''' <summary>
    ''' Searches rows by header Tag, then columns by Name, and returns the first match. For example,
    ''' with rows tagged 3 and 7 and columns named 10 and 12, colour 7 and size 12 give fila 1 and
    ''' columna 1.
    ''' </summary>
    Public Sub obtenerPosicionGrid(ByRef fila As Integer, ByRef columna As Integer, ByVal talla As Long, ByVal color As Long)

        Dim r, c As Integer
        r = 0
        c = 0
        Dim enc As Boolean = False
        Do While r < gridPrecios.Rows.Count And Not enc
            If gridPrecios.Rows(r).HeaderCell.Tag = color Then
                c = 0
                Do While c < gridPrecios.Columns.Count And Not enc
                    If gridPrecios.Columns(c).Name = talla Then
                        enc = True
                    Else
                        c += 1
                    End If

                Loop
            End If
            ' If a row's colour matches but no column does, the inner loop ends without a match
            ' and the search moves on to the next row.
            If Not enc Then r += 1
        Loop
        If enc Then
            columna = c
            fila = r
        Else
            columna = -1
            fila = -1
        End If
    End Sub

    ''' <summary>
    ''' Highlights the stock button and redraws the grid with quantities.
    ''' </summary>
    Private Sub btMuestraStock_Click(sender As Object, e As EventArgs) Handles btMuestraStock.Click
        btMuestraStock.BackColor = _colorizer.ObtenerColor_Foco
        btMuestraPrecios.BackColor = Color.White
        _editingPrice = False
        MuestraGridListaTallasColores(_editingPrice)
    End Sub

    ''' <summary>
    ''' Highlights the prices button and redraws the grid with costs.
    ''' </summary>
    Private Sub OnPricesButtonClick(sender As Object, e As EventArgs) Handles btMuestraPrecios.Click
        btMuestraStock.BackColor = Color.White
        btMuestraPrecios.BackColor = _colorizer.ObtenerColor_Foco
        _editingPrice = True
        MuestraGridListaTallasColores(True)

    End Sub


    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPrecios.CellClick

        ' Header clicks have a negative row index and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        SelectVariantCell(gridPrecios.CurrentCell.RowIndex, gridPrecios.CurrentCell.ColumnIndex)
    End Sub

    Private Sub SelectVariantCell(rowIndex As Object, columnIndex As String)
        Dim color As String = gridPrecios.Rows(rowIndex).HeaderCell.Tag
        ' The column is taken from CurrentCell, not from the columnIndex argument. That argument
        ' only goes into the frame Tag.
        Dim talla As String = gridPrecios.Columns(gridPrecios.CurrentCell.ColumnIndex).Name

        For Each OT In _entries
            ' Only the first entry matching both keys is used. A cell with no entry opens nothing.
            If OT.Description = color And OT.Supplier = talla Then
                Select Case 1

                    Case 1
                        ' The frame Tag records the clicked row and column joined by a stored
                        ' separator.
                        frProductoTC.Tag = rowIndex & StringResourceReader.ReadString(2462) & columnIndex

                        frProductoTC.Visible = True
                        fr_botones.Visible = False

                        ' Labels show the looked-up descriptions, while their Tags keep the raw
                        ' keys.
                        lblTallaInfo.Text = GetSizeDescription(talla)
                        lblTallaInfo.Tag = talla
                        lblColorInfo.Text = GetColorDescription(color)
                        lblColorInfo.Tag = color
                        lblNomProd.Text = txtnombre.Text
                        txtCodBarrasTC.Text = OT.Name
                        ' The price box gets Cost and the cost box gets Price, which matches the
                        ' grid's price view showing Cost.
                        txtPrecioTC.Text = OT.Cost
                        txtStockTC.Text = OT.Quantity
                        txtCosteTC.Text = OT.Price
                        txtImpTC.Text = OT.TaxRate
                        txtmargen.Text = OT.Margin
                        txtPrecioTC.Focus()

                End Select
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the description from the first row of a size lookup. An empty key or no matching row
    ''' gives "".
    ''' </summary>
    Private Function GetSizeDescription(ancho As String) As String
        If ancho.Length > 0 Then
            Dim DTN_talla As DataTableReader
            Dim Consulta As String = StringResourceReader.ReadString(23553) & ancho


            DTN_talla = _database.ConsultaBD_DataTableReader(Consulta)
            'Busco si existe la talla
            If DTN_talla.Read() Then
                Return DTN_talla.Item(StringResourceReader.ReadString(22654))
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Same lookup pattern as GetSizeDescription, using the colour query and description column.
    ''' </summary>
    Private Function GetColorDescription(color As String) As String
        If color.Length > 0 Then
            Dim DTN_color As DataTableReader
            Dim Consulta As String = StringResourceReader.ReadString(23656) & color

            DTN_color = _database.ConsultaBD_DataTableReader(Consulta)
            'Busco si existe el color
            If DTN_color.Read() Then
                Return DTN_color.Item(StringResourceReader.ReadString(931))
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Undoes the frame swap made in SelectVariantCell, bringing back the button frame.
    ''' </summary>
    Private Sub OnCloseDetailClick(sender As Object, e As EventArgs) Handles cmdCancelarPrecio.Click
        frProductoTC.Visible = False
        fr_botones.Visible = True
    End Sub

End Class
