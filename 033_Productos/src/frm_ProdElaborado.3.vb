Imports System.IO
Imports System.Data.OleDb
Imports Utilidades.Moneda
Imports App.ResourceData

Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

    Public Sub MostrarProducto()
        ' _flagTwo stays False for the whole load and is set only at the end, so anything
        ' that runs while the fields are being filled can tell a load from a user edit.
        _flagTwo = False
        ClearFields()
        Dim P As Integer = 0
        ' With no current row the first row is used. An empty grid fills nothing and leaves
        ' the cleared fields.
        If grid_Productos.CurrentRow Is Nothing Then
            P = 0
        Else
            P = grid_Productos.CurrentRow.Index
        End If
        ' Si hay registros en el recordset
        If grid_Productos.Rows.Count > 0 Then
            _productId = CInt(grid_Productos.Rows(P).Cells(c_ordenLista).Value)
            txtcodigo.Text = grid_Productos.Rows(P).Cells(c_codigo).Value
            txtnombre.Text = IIf(IsDBNull(grid_Productos.Rows(P).Cells(c_nombre).Value), "", grid_Productos.Rows(P).Cells(c_nombre).Value)
            txtCodigoBarras.Text = _principal.ObtenerCodigoExtra(_productId, _dbConnection)

            ' For example, 0.5 with _numDecimales = 2 shows as ".50", because the leading zero is
            ' dropped, and 1234.5 shows as "1,234.50".
            txtPrecio.Text = FormatNumber(IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_precio).Value), 0, grid_Productos.Rows(p).Cells(c_precio).Value), _numDecimales, vbFalse, vbFalse, vbTrue)
            cbSeccion.SelectedValue = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_seccion).Value), 0, grid_Productos.Rows(p).Cells(c_seccion).Value)
            txtImpuesto.Text = FormatNumber(IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_impuesto).Value), 0, grid_Productos.Rows(p).Cells(c_impuesto).Value), _numDecimales, vbFalse, vbFalse, vbTrue)
            ' The second tax, the stock movements, the stock values and CI are shown
            ' unformatted.
            txtSegundoImpuesto.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_impuesto2).Value), 0, grid_Productos.Rows(p).Cells(c_impuesto2).Value)
            txtCoste.Text = FormatNumber(IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_coste).Value), 0, grid_Productos.Rows(p).Cells(c_coste).Value), _numDecimales, vbFalse, vbFalse, vbTrue)
            txtmargen.Text = FormatNumber(IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_margen).Value), 0, grid_Productos.Rows(p).Cells(c_margen).Value), _numDecimales, vbFalse, vbFalse, vbTrue)
            txtEntrada.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_entrada).Value), 0, grid_Productos.Rows(p).Cells(c_entrada).Value)
            txtSalida.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_salida).Value), 0, grid_Productos.Rows(p).Cells(c_salida).Value)
            txtStockMinimo.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_stockMinimo).Value), 0, grid_Productos.Rows(p).Cells(c_stockMinimo).Value)
            txtStock.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_stock).Value), 0, grid_Productos.Rows(p).Cells(c_stock).Value)
            txtCI.Text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_ci).Value), 0, grid_Productos.Rows(p).Cells(c_ci).Value)
            chMostrarEnCaja.Checked = grid_Productos.Rows(p).Cells(c_comida).Value
            Dim Si As Integer = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_tipo_iva).Value), 0, grid_Productos.Rows(p).Cells(c_tipo_iva).Value)

            ' If the stored sale type matches neither value, both options stay unchecked.
            optUnidades.Checked = Si = enumTipoVentaProductos.UnidadesProducto ' Los productos se venden por unidad
            optPeso.Checked = Si = enumTipoVentaProductos.PesoProducto         ' Los productos se venden por peso

            lblEjemploColor.Visible = (vTipoLetraProductos = 1) ' Manejmos un TPV de 1 color
            lblEjemploColor.BackColor = picImagen.BackColor ' Lo pone con el color de fondo para que lo coja
            picImagen.BackColor = Color.Transparent
            lblEjemploColor.BackColor = Color.Transparent
            picImagen.Tag = ""
            Dim vcolor As System.Drawing.Color = Color.White ' Variable con la configuracion del color
            If IsDBNull(grid_Productos.Rows(p).Cells(c_imagen).Value) = False Then
                ' An image counts as present only when the field holds more than five
                ' characters; shorter text is treated like no image.
                If grid_Productos.Rows(p).Cells(c_imagen).Value.ToString.Length > 5 Then ' mira si esta en BD el campo imagen
                    ' The stored colour keeps its RGB but takes GrisClaro as its alpha;
                    ' without an image the background stays white.
                    vcolor = Color.FromArgb(GrisClaro, Color.FromArgb(CInt(grid_Productos.Rows(p).Cells(c_color).Value)))

                    lblEjemploColor.Visible = False     ' Si hay una imagen esconde las letras y pone el color
                    picImagen.Tag = grid_Productos.Rows(p).Cells(c_imagen).Value
                End If
            End If
            picImagen.BackColor = vcolor ' Pone el color de fondo como lo guarda el Recordset
            lblPos.text = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_posicion).Value), "", grid_Productos.Rows(p).Cells(c_posicion).Value)

            bt_botonAnt.Visible = True
            bt_botonSig.Visible = True
            ' The previous button is hidden when the product has no position, while the next
            ' button is always shown.
            If lblPos.text = "" Then bt_botonAnt.Visible = False
            ' A null unit falls back to "UNIDAD(ES)".
            cmbUnidad.SelectedItem = IIf(IsDBNull(grid_Productos.Rows(p).Cells(c_unidad).Value), "UNIDAD(ES)", grid_Productos.Rows(p).Cells(c_unidad).Value)

            _principal.CargarCodigosBarras(_connection, grid_Codigos, _productId)

            CargarIngredientes()

            frPrecio.visible = True
            frCaracteristicas.visible = True
            frGrids.visible = True
        End If
        _flagTwo = True
        _editMode = ""

    End Sub

    Public Sub CargarIngredientes()
        Dim vSql As String
        vSql = c_ConsultarIngredientes & _productId

        ' Rows from the previously shown product are dropped before the new product's
        ' ingredients are added.
        gridIngredientes.Rows.Clear()

        Dim rdr As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(vSql)
        While rdr.Read()
            gridIngredientes.Rows.Add()

            ' Rows.Count - 1 is the row just added only while the grid has no placeholder row
            ' for new entries.
            gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(c_ing_codigoIngrediente).Value = rdr(c_cod_ingrediente)
            gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(c_ing_LOTE).Value = rdr(c_lote)
            gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(c_ing_fechaCaducidad).Value = rdr(c_ing_fechaCaducidad)
            gridIngredientes.Rows(gridIngredientes.Rows.Count - 1).Cells(c_ing_cantidad).Value = rdr(c_cantidad)

        End While

    End Sub

    Public Sub CargarIngredientesDisponibles()
        Dim dataSet1 As New DataSet
        Dim sqlComand As String
        Dim oleDataAdapter1 As OleDbDataAdapter

        sqlComand = c_ingredientesDisponibles

        oleDataAdapter1 = New OleDbDataAdapter(sqlComand, _connection)
        dataSet1.Reset()

        oleDataAdapter1.Fill(dataSet1, "tabla")

        gridIngDisponibles.DataSource = dataSet1.Tables("tabla")
        ' The binding source shares the grid's table, so its filter acts on the rows the grid
        ' shows.
        _bindingSourceAux.DataSource = gridIngDisponibles.DataSource

    End Sub

    '******************************************************************************
    'FILTRAR DATA GRID VIEW
    ''' <summary>
    ''' Filtra datos en un data grid view segun el contenido del texto
    ''' </summary>
    ''' <param name="texto">cadena a buscar</param>
    ''' <param name="campo">campo a buscar</param>
    ''' <param name="DataGridView">DataGridView (Es el objeto que se va a filtrar</param>
    ''' <returns>Devuele el total de los registros filtrados</returns>
    Public Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As DataGridView) As Integer
        ' Nothing to filter until the available ingredients have been loaded.
        If _bindingSourceAux.DataSource Is Nothing Then Return c_NO

        Try
            Dim _Filtro As String = String.Empty
            ' Empty text leaves the filter empty, which shows every row.
            If texto.Length > 0 Then
                _Filtro = String.Format(c_formatoSQLFiltro, campo, texto)
            End If

            _bindingSourceAux.Filter = _Filtro
            DataGridView.DataSource = _bindingSourceAux.DataSource
            ' Count is the number of rows that pass the filter.
            Return _bindingSourceAux.Count
        Catch _Ex As Exception
            MsgBox(_Ex.Message.ToString, MsgBoxStyle.Critical)
        End Try

        Return c_todoNormal
    End Function

    Private Sub OpenDocumentation(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Ayuda.Click
        ' The help file name comes from the form title, lower-cased and with a fixed substring
        ' removed. If the file is missing, nothing happens.
        If File.Exists(Application.StartupPath & StringResourceReader.ReadString(2111) & LCase(Replace(lblTitulo.Text, StringResourceReader.ReadString(2128), "")) & StringResourceReader.ReadString(2131)) Then
            Process.Start(Application.StartupPath & StringResourceReader.ReadString(2111) & LCase(Replace(lblTitulo.Text, StringResourceReader.ReadString(2128), "")) & StringResourceReader.ReadString(2131))
        End If
    End Sub

    Private Sub OnRegionalConfigClick(ByVal sender As Object, ByVal e As EventArgs) Handles Bandera.Click
        ' Each click opens another non-modal instance.
        Dim frm As New ConfRegional.frm_Principal(_connection, _currentUser, _companyName, _resizer, _appVersion)
        frm.Show()
    End Sub
End Class
