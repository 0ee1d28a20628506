' Sets up a book-product form and lets the user filter and browse its product grid.
' PantallaInicial loads startup data, builds the supplier and editorial touch panels, fills the
' combo boxes and product grid, and shows the current product. Each panel button holds a Proveedor
' or Editorial in Valor, or Nothing for the header button. Its click handler turns that value into
' a code for FiltrarLibro_DataGridView, with "%" as the wildcard for the other field. The
' navigation buttons move the grid's current cell first and then call MostrarProducto, so the
' detail view follows the new row.
Partial Public Class frm_ProductoLibro
    Inherits System.Windows.Forms.Form

    Public Sub PantallaInicial()
        ' The migration and initial-data loads come before everything else, and the second-tax
        ' controls further down are shown or hidden from _segundoImpuesto as it stands after these
        ' calls.
        _principal.CargarDatosMigracion(_database, _nomTienda, _migracion)
        _principal.CargarDatosIniciales(_database, _initialDataKey, _numDecimales, _segundoImpuesto, _nomPrimerImpuesto, _empleadoQueAbrioPrograma)

        CargarProveedores()
        CargarEditoriales()
        _principal.CargarComboSecciones(_connection, cbSeccion, _allowChangeMode)
        _principal.CargarComboProveedores(_connection, cbProveedor, _allowChangeMode)

        _principal.cargarGridProductos(_connection, grid_Productos, _productBindingSource, True, True, True, True, True)

        ' The season label and combo are made visible here before the combo is filled.
        lblTemporada.Visible = True
        cbTemporada.Visible = True
        _principal.CargarComboTemporadas(_connection, cbTemporada, _allowChangeMode)

        _principal.CargarComboAutores(_connection, cbAutor, _allowChangeMode)
        _principal.CargarComboGeneros(_connection, cbGenero, _allowChangeMode)
        _principal.CargarComboLenguas(_connection, cbLengua, _allowChangeMode)
        _principal.CargarComboEditoriales(_connection, cbEditorial, _allowChangeMode)

        ' This runs after the grid is loaded, so the first product shown comes from the freshly
        ' bound grid.
        MostrarProducto()

        If _segundoImpuesto Then
            lblImpuesto2.Visible = True
            txtSegundoImpuesto.Visible = True
            lblPorcentajeImpuesto2.Visible = True
        Else
            lblImpuesto2.Visible = False
            txtSegundoImpuesto.Visible = False
            lblPorcentajeImpuesto2.Visible = False
        End If

        ' The modify permission is looked up by this form's Name.
        _canModify = _colorer.ObtenerRestriccionModificar(Name)

        _principal.QuitarBotonesConfiguracion(_buttonConfigKey, Frame4)


    End Sub
    ''' <summary>
    ''' Because objetoPanel is ByRef, each call puts a brand-new ObjetoPanel into the caller's
    ''' variable. The loaders can therefore reuse one field and still add a separate object to their
    ''' list on every pass. The label colour is copied from lblTitulo so panel text matches the form
    ''' title.
    ''' </summary>
    Private Sub ConfigurarBotonPanel(ByRef objetoPanel As PanelTactil.ObjetoPanel, colorBoton As Color, NombreEntrada As String, NombreSalida As String, valor As Object)
        objetoPanel = New PanelTactil.ObjetoPanel With {
            .VisibleLabel = True,
            .ColorBoton = colorBoton,
            .AlineacionTextoLabel = ContentAlignment.MiddleCenter,
            .ColorLetraLabel = lblTitulo.ForeColor,
            .ModoTamañoImagenPictureBox = PictureBoxSizeMode.Zoom,
            .FuenteTextoBoton = New Font("Arial", 8, FontStyle.Bold),
            .TextoBoton = NombreEntrada,
            .ColorMarcoBoton = _colorer.ObtenerColor_MarcoBoton,
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right,
            .Valor = valor
        }
    End Sub
    Sub CargarProveedores()
        Dim i As Integer = 0
        Dim c_Color As Color
        Dim ds As DataTableReader = _database.ConsultaBD_DataTableReader("Select * from " & PROVEEDORES)
        ' The first button has Valor Nothing. ProveedorClick treats that as "show all", so this
        ' button clears the supplier filter.
        ConfigurarBotonPanel(objpanel_Prov, ObtenerColorCategoria(ETIQUETA_COLOR_LIBRE), PROVEEDORES, "", Nothing)
        AddHandler objpanel_Prov.ClickBoton, AddressOf ProveedorClick

        Dim objListSecciones As New List(Of Object)
        objListSecciones.Add(objpanel_Prov)
        While ds.Read = True
            ' A stored colour code longer than LONGITUD_COD_COLOR_ETIQUETAS is read as an ARGB
            ' integer and given the fixed alpha ARGB_VALOR_ON_COD_COLOR_ETIQUETAS. A shorter one
            ' falls back to the palette, indexed by the running counter i.
            If ds(COLOR_PROVEEDORES).ToString.Length > Principal.LONGITUD_COD_COLOR_ETIQUETAS Then
                c_Color = Color.FromArgb(Principal.ARGB_VALOR_ON_COD_COLOR_ETIQUETAS, Color.FromArgb(ds(COLOR_PROVEEDORES)))
            Else
                c_Color = ObtenerColorCategoria(i Mod Principal.RANGO_COLORES_ETIQUETAS)
            End If
            ConfigurarBotonPanel(objpanel_Prov, c_Color, ds(NOMBRE_PROVEEDORES), "", New Principal.Proveedor(ds(COD_PROVEEDORES).ToString, ds(NOMBRE_PROVEEDORES).ToString, ds(TIPO_IVA_PROVEEDORES).ToString, ds(N_FACTURA_PROVEEDORES).ToString, ds(ORDEN_PROVEEDORES).ToString))
            ' The handler is attached to the object just created. Each button gets its own
            ' subscription, and the list keeps the reference.
            AddHandler objpanel_Prov.ClickBoton, AddressOf ProveedorClick
            objListSecciones.Add(objpanel_Prov)
            ' i steps by OPERANDO_COLORES and is reduced Mod RANGO_COLORES_ETIQUETAS above, so
            ' buttons without a stored colour walk through the palette.
            i += Principal.OPERANDO_COLORES
        End While
        panelProveedores.MostrarLista(objListSecciones)

    End Sub
    Sub CargarSecciones()
        Dim objListSeccion As New List(Of Object)
        Dim objPanel_Secc_Anterior As Integer
        Dim c_Color As Color
        ' The counter starts at 10 and grows by 12, and is reduced Mod 12. For example, 10, 22 and
        ' 34 all give 10, which is Coral. So every section without a stored colour gets Coral.
        objPanel_Secc_Anterior = 10
        Dim ds As DataTableReader = _database.ConsultaBD_DataTableReader("Select * from " & SECCION)
        ' Palette index 15 makes the header button Beige.
        ConfigurarBotonPanel(objpanel_Secc, ObtenerColorCategoria(15), SECCION, "", Nothing)
        AddHandler objpanel_Secc.ClickBoton, AddressOf ProveedorClick
        objListSeccion.Add(objpanel_Secc)
        While ds.Read
            ' Sections are read through the supplier column constants and wrapped in
            ' Principal.Seccion.
            If ds(COLOR_PROVEEDORES).ToString.Length > Principal.LONGITUD_COD_COLOR_ETIQUETAS Then
                c_Color = Color.FromArgb(Principal.ARGB_VALOR_ON_COD_COLOR_ETIQUETAS, Color.FromArgb(ds(COLOR_PROVEEDORES)))
            Else
                c_Color = ObtenerColorCategoria(objPanel_Secc_Anterior Mod 12)
            End If
            ConfigurarBotonPanel(objpanel_Secc, c_Color, ds(NOMBRE_PROVEEDORES), "", New Principal.Seccion(ds(COD_PROVEEDORES).ToString, ds(NOMBRE_PROVEEDORES).ToString, ds(TIPO_IVA_PROVEEDORES).ToString, ds(N_FACTURA_PROVEEDORES).ToString, ds(ORDEN_PROVEEDORES).ToString))
            AddHandler objpanel_Secc.ClickBoton, AddressOf EditorialClick
            objListSeccion.Add(objpanel_Secc)
            objPanel_Secc_Anterior += 12
        End While
        panelSecciones.MostrarLista(objListSeccion)
    End Sub
    Sub CargarEditoriales()
        Dim objListSeccion As New List(Of Object)
        Dim objPanel_Secc_Anterior As Integer
        objPanel_Secc_Anterior = 10
        Dim ds As DataTableReader = _database.ConsultaBD_DataTableReader("Select * from " & EDITORIALES)
        ' Palette index 1 makes the header button Khaki. Its Valor is Nothing, and ProveedorClick
        ' then filters with "%" for both codes, so it shows every book.
        ConfigurarBotonPanel(objpanel_Secc, ObtenerColorCategoria(1), SECCION, "", Nothing)
        AddHandler objpanel_Secc.ClickBoton, AddressOf ProveedorClick
        objListSeccion.Add(objpanel_Secc)
        While ds.Read
            ' Only the code and name columns are read for an editorial. The colour always comes
            ' from the palette, starting at counter 10.
            ConfigurarBotonPanel(objpanel_Secc, ObtenerColorCategoria(objPanel_Secc_Anterior Mod Principal.RANGO_COLORES_ETIQUETAS), ds(NOMBRE_PROVEEDORES), "", New Principal.Editorial(ds(COD_PROVEEDORES).ToString, ds(NOMBRE_PROVEEDORES).ToString))
            AddHandler objpanel_Secc.ClickBoton, AddressOf EditorialClick
            objListSeccion.Add(objpanel_Secc)
            objPanel_Secc_Anterior += Principal.OPERANDO_COLORES
        End While
        ' This writes into panelSecciones, the same panel CargarSecciones fills, so whichever
        ' loader runs last decides its contents.
        panelSecciones.MostrarLista(objListSeccion)
    End Sub
    ''' <summary>
    ''' 0 to 18 cycle through the four colours. Any other value returns the default Color.
    ''' </summary>
    Private Function ObtenerColorCategoria(valor As Object) As Color
        ' Within 0 to 18 the colour follows valor Mod 4: 0 is Aquamarine, 1 Khaki, 2 Coral and 3
        ' Beige. For example, 13 gives Khaki. Nothing here becomes the empty default Color.
        Select Case valor
            Case 0, 4, 8, 12, 16
                Return Color.Aquamarine
            Case 1, 5, 9, 13, 17
                Return Color.Khaki
            Case 2, 6, 10, 14, 18
                Return Color.Coral
            Case 3, 7, 11, 15
                Return Color.Beige
        End Select
        Return Nothing
    End Function
    Private Sub ProveedorClick(sender As Object, e As Object)
        Dim objetopanel As New PanelTactil.ObjetoPanel
        ' The touch panel passes the clicked button's ObjetoPanel as the event argument, so Valor
        ' is the object set in ConfigurarBotonPanel.
        objetopanel = CType(e, PanelTactil.ObjetoPanel)
        Dim cod_proveedor As String
        If objetopanel.Valor Is Nothing Then
            cod_proveedor = "%"
            lblFiltro.Text = ""
        Else
            Dim prov As Principal.Proveedor = objetopanel.Valor
            cod_proveedor = prov.codigo
            lblFiltro.Text = prov.nombre
        End If

        ' The editorial code goes first and the supplier code second. EditorialClick passes them
        ' the other way round, and "%" leaves the other field unfiltered.
        _principal.FiltrarLibro_DataGridView("%", cod_proveedor, _productBindingSource, Me.grid_Productos)

    End Sub
    Private Sub EditorialClick(sender As Object, e As Object)
        Dim objetopanel As New PanelTactil.ObjetoPanel
        objetopanel = CType(e, PanelTactil.ObjetoPanel)
        Dim codigoeditorial As String
        If objetopanel.Valor Is Nothing Then
            codigoeditorial = "%"
            lblFiltro.Text = ""
        Else
            Dim editorial As Principal.Editorial = objetopanel.Valor
            codigoeditorial = editorial.codigo
            lblFiltro.Text = editorial.nombre
        End If
        Dim a As Integer

        ' Filters by editorial only, with "%" for the supplier.
        a = _principal.FiltrarLibro_DataGridView(codigoeditorial, "%", _productBindingSource, Me.grid_Productos)

    End Sub
    Private Sub SelectNextRow(sender As System.Object, e As System.EventArgs) Handles cmdSiguiente.Click

        ' With no current row, the move starts at Valor_Inicial. Otherwise it goes one row down.
        If Me.grid_Productos.RowCount > Principal.ValorFilaMinimoProductos Then
            Dim c_fila As Long
            If grid_Productos.CurrentRow Is Nothing Then
                c_fila = Valor_Inicial
            Else
                c_fila = grid_Productos.CurrentRow.Index + 1
            End If
            ' The target is clamped to the last row. For example, with 5 rows and current index 4,
            ' c_fila becomes 5, which is not below 5, so it is set back to 4.
            If c_fila < Me.grid_Productos.Rows.Count = True Then
            Else
                c_fila = Me.grid_Productos.Rows.Count - 1
            End If

            Me.grid_Productos.ClearSelection()
            ' Setting CurrentCell on the ID_WEB column moves the grid's current row.
            ' MostrarProducto runs after it, so the display matches the selected row.
            Me.grid_Productos.CurrentCell = Me.grid_Productos.Rows(c_fila).Cells(ID_WEB)
            Me.grid_Productos.Refresh()
            Call MostrarProducto()

        End If

    End Sub
    Private Sub SelectLastRow(sender As System.Object, e As System.EventArgs) Handles cmdUltimo.Click
        ' The RowCount > 0 check keeps the index RowCount - 1 from being -1 on an empty grid.
        If Me.grid_Productos.RowCount > 0 Then
            Me.grid_Productos.ClearSelection()
            Me.grid_Productos.CurrentCell = Me.grid_Productos.Rows(Me.grid_Productos.RowCount - 1).Cells(ID_WEB)
            Me.grid_Productos.Refresh()
            Call MostrarProducto()

        End If
    End Sub
    Private Sub SelectPreviousRow(sender As System.Object, e As System.EventArgs) Handles cmdAnterior.Click
        If Me.grid_Productos.RowCount > Principal.Valor_minimo_Control Then
            Dim c_fila As Long
            If grid_Productos.CurrentRow Is Nothing Then
                c_fila = Valor_Inicial
            Else
                ' Moving up from the first row gives an index below Valor_Inicial, which is
                ' clamped back, so the selection stays put.
                c_fila = grid_Productos.CurrentRow.Index - 1
                If c_fila < Valor_Inicial Then
                    c_fila = Valor_Inicial
                End If
            End If
            Me.grid_Productos.ClearSelection()
            Me.grid_Productos.CurrentCell = Me.grid_Productos.Rows(c_fila).Cells(ID_WEB)
            Me.grid_Productos.Refresh()
            Call MostrarProducto()
        End If
    End Sub

    Private Sub SelectFirstRow(sender As System.Object, e As System.EventArgs) Handles cmdPrimero.Click
        If Me.grid_Productos.RowCount > Principal.Valor_minimo_Control Then
            Me.grid_Productos.ClearSelection()
            ' Jumps straight to row Principal.Valor_Inicial, whatever the current row is.
            Me.grid_Productos.CurrentCell = Me.grid_Productos.Rows(Principal.Valor_Inicial).Cells(ID_WEB)
            Me.grid_Productos.Refresh()
            Call MostrarProducto()
        End If
    End Sub
End Class
