' Builds the label-printing screen and fills its product grid. On load it creates the database
' helper before anything queries through it, sizes both grids' columns as shares of their width,
' and shows or hides the two category columns by testing the active database name. It then reads a
' currency symbol and turns each label-format row into a clickable panel whose click loads that
' label. Product rows reach grid_productos either from a full load or from a code search, and both
' clear the grid first. Shared fields such as _database, _databaseName and _printedCount carry
' state between these steps.
Imports BarcodeApp

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' _database must be assigned first because pantallainicial, called further down, queries
    ''' through it. Widths are computed as Double and stored in Integer properties, so they are
    ''' rounded: a 500-pixel grid gives column 1 a width of 199.5, which becomes 200.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        _database = New ConexionBD(_connection)
        ' The five grid_productos shares (20, 39.9, 10, 10, 20) add up to 99.9 percent of the grid
        ' width.
        grid_productos.Columns(0).Width = (grid_productos.Width * 20) / 100
        grid_productos.Columns(1).Width = (grid_productos.Width * 39.9) / 100

        grid_productos.Columns(2).Width = (grid_productos.Width * 10) / 100
        grid_productos.Columns(3).Width = (grid_productos.Width * 10) / 100
        grid_productos.Columns(4).Width = (grid_productos.Width * 20) / 100

        grid_seleccion.Columns(0).Width = (grid_seleccion.Width * 15) / 100
        grid_seleccion.Columns(1).Width = (grid_seleccion.Width * 35) / 100
        grid_seleccion.Columns(2).Width = (grid_seleccion.Width * 10) / 100
        grid_seleccion.Columns(3).Width = (grid_seleccion.Width * 10) / 100
        grid_seleccion.Columns(4).Width = (grid_seleccion.Width * 20) / 100
        grid_seleccion.Columns(5).Width = (grid_seleccion.Width * 10) / 100
        ' Column 6 gets a hundredth of a percent, so on a 1000-pixel grid it is asked for a width
        ' of 0.1.
        grid_seleccion.Columns(6).Width = (grid_seleccion.Width * 0.01) / 100

        ' Or evaluates all four Contains calls. The same four-name test in cargartodosproductos
        ' decides whether columns 2 and 3 get subcategory and category values, so the two tests
        ' have to stay in step.
        If _databaseName.Contains(StringTable.ReadString(4532)) Or
           _databaseName.Contains(StringTable.ReadString(4560)) Or
           _databaseName.Contains(StringTable.ReadString(12728)) Or
           _databaseName.Contains(StringTable.ReadString(4579)) Then
            grid_productos.Columns(2).Visible = True
            grid_productos.Columns(3).Visible = True
            grid_seleccion.Columns(2).Visible = True
            grid_seleccion.Columns(3).Visible = True
        Else
            'Grid producto 
            grid_productos.Columns(2).Visible = False
            grid_productos.Columns(3).Visible = False
            'Grid selccion
            grid_seleccion.Columns(2).Visible = False
            grid_seleccion.Columns(3).Visible = False
            ' Columns 2 and 3 still hold the widths set above while hidden, so folding them into
            ' column 1 keeps the row spanning the grid. For a 500-pixel grid this gives 200 + 50 +
            ' 50 = 300.
            grid_productos.Columns(1).Width = (grid_productos.Columns(1).Width +
                                               grid_productos.Columns(2).Width +
                                               grid_productos.Columns(3).Width)

            grid_seleccion.Columns(1).Width = (grid_seleccion.Columns(1).Width +
                                               grid_seleccion.Columns(2).Width +
                                               grid_seleccion.Columns(3).Width)
        End If

        ' Colors are applied after pantallainicial has finished rebuilding the label panels.
        pantallainicial()
        fr_horizontal.BackColor = _colorizer.ObtenerColor_Barras
        GroupBox1.ForeColor = _colorizer.Obtenercolorletra
        GroupBox2.ForeColor = _colorizer.Obtenercolorletra
    End Sub

    ''' <summary>
    ''' Reloads the currency and the label panels, then places the quantity controls relative to
    ''' Button1. Calling it again builds a fresh set of panels, each with its own click handler.
    ''' </summary>
    Public Sub pantallainicial()
        ObtenerMoneda()
        LoadLabelPanels()
        lb_nombreproducto.Text = ""
        txt_codigoproducto.Focus()

        txt_codigoproducto.BackColor = _colorizer.ObtenerColor_Foco
        txt_cantidadetiquetas.Top = Button1.Top

        ' Places the label's right edge against the quantity box's left edge.
        lb_cantidad.Left = txt_cantidadetiquetas.Left - lb_cantidad.Width
        ' The label's top goes to the box's vertical midpoint: a box at Top 100 with Height 20
        ' puts the label at 110.
        lb_cantidad.Top = txt_cantidadetiquetas.Top + txt_cantidadetiquetas.Height / 2

        bt_confirmarcantidad.Height = txt_cantidadetiquetas.Height
        bt_confirmarcantidad.Top = txt_cantidadetiquetas.Top

        lb_nombreproducto.Left = txt_cantidadetiquetas.Left
    End Sub

    ''' <summary>
    ''' Uses a default query, swapped for another one when the database name matches any of three
    ''' strings. Only the first row is read, and a null or missing row leaves _currencySymbol at its
    ''' previous value.
    ''' </summary>
    Public Sub ObtenerMoneda()
        Dim sql As String = StringTable.ReadString(29832)
        If _databaseName.Contains(StringTable.ReadString(28713)) Or
            _databaseName.Contains(StringTable.ReadString(28728)) Or
            _databaseName.Contains(StringTable.ReadString(28741)) Then
            sql = StringTable.ReadString(29903)
        End If

        Dim tr As DataTableReader
        tr = _database.ConsultaBD_DataTableReader(sql)
        If tr.Read Then
            If Not (IsDBNull(tr(StringTable.ReadString(29948)))) Then
                _currencySymbol = tr(StringTable.ReadString(29948))
            End If
        End If
        tr.Close()
    End Sub

    ''' <summary>
    ''' Each row from the label query becomes one ObjetoPanel. Null columns default to 0 for the
    ''' code and to an empty string for the text fields.
    ''' </summary>
    Private Sub LoadLabelPanels()
        Dim contador As Integer = 0
        Dim listadepaneles As New List(Of Object)

        Dim tr As DataTableReader
        tr = _database.ConsultaBD_DataTableReader(StringTable.ReadString(20010))
        While tr.Read
            Dim codigo As Integer = IIf(IsDBNull(tr(StringTable.ReadString(27771))), 0, tr(StringTable.ReadString(27771)))
            Dim nombre As String = IIf(IsDBNull(tr(StringTable.ReadString(19474))), "", tr(StringTable.ReadString(19474)))

            Dim tipo As String = IIf(IsDBNull(tr(StringTable.ReadString(30391))), "", tr(StringTable.ReadString(30391)))
            Dim alto As String = IIf(IsDBNull(tr(StringTable.ReadString(19793))), "", tr(StringTable.ReadString(19793)))
            Dim anchi As String = IIf(IsDBNull(tr(StringTable.ReadString(20242))), "", tr(StringTable.ReadString(20242)))

            Dim txt_tipo As String = ""
            ' The type code is mapped to button text. For one type, a matching height/width pair
            ' appends a suffix, and a pair that matches nothing keeps the base text. An unmatched
            ' type gives an empty button caption.
            If tipo.Length > 0 Then
                If tipo = StringTable.ReadString(4383) Then
                    txt_tipo = StringTable.ReadString(34413)
                ElseIf tipo = StringTable.ReadString(9031) Then
                    txt_tipo = StringTable.ReadString(34430)
                ElseIf tipo = StringTable.ReadString(26525) Then
                    txt_tipo = StringTable.ReadString(34445)
                ElseIf tipo = StringTable.ReadString(9011) Then
                    txt_tipo = StringTable.ReadString(34476)

                    If alto = StringTable.ReadString(4398) And anchi = StringTable.ReadString(4426) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34487)
                    ElseIf alto = StringTable.ReadString(4401) And anchi = StringTable.ReadString(4426) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34494)
                    ElseIf alto = StringTable.ReadString(4404) And anchi = StringTable.ReadString(26156) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34501)
                    ElseIf alto = StringTable.ReadString(4395) And anchi = StringTable.ReadString(4413) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34510)
                    ElseIf alto = StringTable.ReadString(4395) And anchi = StringTable.ReadString(4421) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34517)
                    ElseIf alto = StringTable.ReadString(4398) And anchi = StringTable.ReadString(4421) Then
                        txt_tipo = txt_tipo + StringTable.ReadString(34524)
                    End If

                End If
            End If

            'Agregamos Elemantos a la Lista
            objpanel_Imp = New ObjetoPanel
            ' contador Mod 4 cycles through 0 to 3, so the fifth row (contador 4) gets residue 0
            ' again.
            Dim Residuo = contador Mod 4
            objpanel_Imp.ColorBoton = GetPanelColor(Residuo)
            objpanel_Imp.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Imp.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Imp.VisibleLabel = True
            objpanel_Imp.MostrarImagen = False
            objpanel_Imp.TextoLabel = nombre

            objpanel_Imp.TextoBoton = txt_tipo
            objpanel_Imp.FuenteTextoBoton = New Font(StringTable.ReadString(20941), 9, FontStyle.Bold)
            objpanel_Imp.Anchor = (AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right)
            objpanel_Imp.ColorMarcoBoton = _colorizer.ObtenerColor_MarcoBoton

            ' Valor carries the label code that OnPanelClicked reads back when the panel is
            ' clicked.
            objpanel_Imp.Valor = codigo
            AddHandler objpanel_Imp.ClickBoton, AddressOf OnPanelClicked
            listadepaneles.Add(objpanel_Imp)
            contador = contador + 1
            ' This runs after every row with the list built so far, so the last call shows every
            ' panel. With no rows it never runs.
            panelEtiquetas.MostrarLista(listadepaneles)
        End While
        tr.Close()
    End Sub


    ''' <summary>
    ''' The clicked panel's Valor, the label code stored by LoadLabelPanels, goes into _imagePath
    ''' and is passed to LoadLabelData. The button caption becomes the label name shown on screen.
    ''' </summary>
    Private Sub OnPanelClicked(sender As Object, obj As ObjetoPanel)
        Dim objetoLocal As New ObjetoPanel
        objetoLocal = obj

        Dim codigo_etiqueta As Integer = objetoLocal.Valor
        _imagePath = codigo_etiqueta
        lblNomEtiqueta.Text = objetoLocal.TextoBoton
        LoadLabelData(codigo_etiqueta)
    End Sub

    ''' <summary>
    ''' Residues 0 to 3 all return the same focus color. Any other value falls to Case Else, which
    ''' assigns nothing, so the function returns the default Color value.
    ''' </summary>
    Private Function GetPanelColor(ByVal pValor As Object) As Color
        Select Case pValor
            Case 0
                GetPanelColor = _colorizer.ObtenerColor_Foco
            Case 1
                GetPanelColor = _colorizer.ObtenerColor_Foco
            Case 2
                GetPanelColor = _colorizer.ObtenerColor_Foco
            Case 3
                GetPanelColor = _colorizer.ObtenerColor_Foco

            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Clears the shared active-form reference and page counter before closing.
    ''' </summary>
    Private Sub OnCancelClicked(sender As Object, e As EventArgs) Handles bt_salir_imprimir.Click
        _activeForm = Nothing
        _currentPage = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when the query built by appending the code returns at least one row. Only the
    ''' first row is checked, and the reader is closed before returning.
    ''' </summary>
    Friend Function ProductExists(codigo As Long) As Boolean
        Dim existe As Boolean = False
        Dim subproducto As DataTableReader
        subproducto = _database.ConsultaBD_DataTableReader(StringTable.ReadString(34531) & codigo)
        existe = False
        If subproducto.Read Then
            existe = True
        End If
        subproducto.Close()
        Return existe
    End Function

    ''' <summary>
    ''' Picks one of three product queries by database name. For each product row, _printedCount
    ''' holds that row's code column. For the four-name databases, a product that passes
    ''' ProductExists expands into one grid row per row of the second query. Every other product
    ''' gets a single row with blank category cells.
    ''' </summary>
    Sub cargartodosproductos()
        _printedCount = 0
        Dim nombre As String
        Dim codigo_interno As String
        Dim codigo_barra As String
        Dim cateogira As String
        Dim subcategoria As String
        Dim fila As Integer

        Dim sql As String
        sql = StringTable.ReadString(34632)
        If _databaseName.Contains(StringTable.ReadString(28713)) Or
            _databaseName.Contains(StringTable.ReadString(28728)) Or
            _databaseName.Contains(StringTable.ReadString(28741)) Then
            sql = StringTable.ReadString(35128)
        ElseIf _databaseName.Contains(StringTable.ReadString(29252)) Or
            _databaseName.Contains(StringTable.ReadString(29273)) Or
            _databaseName.Contains(StringTable.ReadString(29290)) Then
            sql = StringTable.ReadString(35570)

        End If

        Dim productos As DataTableReader
        productos = _database.ConsultaBD_DataTableReader(sql)
        While productos.Read
            _printedCount = productos(StringTable.ReadString(27771))
            If _databaseName.Contains(StringTable.ReadString(4532)) Or
               _databaseName.Contains(StringTable.ReadString(4560)) Or
               _databaseName.Contains(StringTable.ReadString(12728)) Or
               _databaseName.Contains(StringTable.ReadString(4579)) Then
                ' A product with sub-rows costs two extra queries: the existence check and then
                ' the detail query.
                If ProductExists(_printedCount) Then
                    Dim sql_subproductos As String
                    sql_subproductos = StringTable.ReadString(35988) & _printedCount

                    Dim subproductos As DataTableReader
                    subproductos = _database.ConsultaBD_DataTableReader(sql_subproductos)
                    While subproductos.Read
                        nombre = subproductos(StringTable.ReadString(36982))
                        cateogira = subproductos(StringTable.ReadString(19597))
                        subcategoria = subproductos(StringTable.ReadString(19545))
                        codigo_barra = subproductos(StringTable.ReadString(36997))
                        codigo_interno = subproductos(StringTable.ReadString(37012))

                        ' fila is read before Rows.Add, and the new row's cells are written
                        ' through that index.
                        fila = grid_productos.RowCount

                        grid_productos.Rows.Add()
                        grid_productos.Rows(fila).Cells(0).Value = codigo_interno
                        grid_productos.Rows(fila).Cells(1).Value = nombre
                        grid_productos.Rows(fila).Cells(2).Value = subcategoria
                        grid_productos.Rows(fila).Cells(3).Value = cateogira
                        grid_productos.Rows(fila).Cells(4).Value = codigo_barra
                        ' Cell 5 takes the product code, so grid_productos needs a sixth column
                        ' beyond the five sized on load.
                        grid_productos.Rows(fila).Cells(5).Value = _printedCount
                    End While

                    subproductos.Close()
                Else
                    nombre = productos(StringTable.ReadString(29763))
                    codigo_interno = productos(StringTable.ReadString(29792))
                    codigo_barra = productos(StringTable.ReadString(29819))


                    fila = grid_productos.RowCount
                    grid_productos.Rows.Add()
                    grid_productos.Rows(fila).Cells(0).Value = codigo_interno
                    grid_productos.Rows(fila).Cells(1).Value = nombre
                    grid_productos.Rows(fila).Cells(2).Value = ""
                    grid_productos.Rows(fila).Cells(3).Value = ""
                    grid_productos.Rows(fila).Cells(4).Value = codigo_barra
                    grid_productos.Rows(fila).Cells(5).Value = _printedCount
                End If
            Else
                nombre = productos(StringTable.ReadString(29763))
                ' In this branch a null internal code becomes an empty string.
                codigo_interno = IIf(IsDBNull(productos(StringTable.ReadString(29792))), "", productos(StringTable.ReadString(29792)))
                codigo_barra = productos(StringTable.ReadString(29819))
                fila = grid_productos.RowCount
                grid_productos.Rows.Add()
                grid_productos.Rows(fila).Cells(0).Value = codigo_interno
                grid_productos.Rows(fila).Cells(1).Value = nombre
                grid_productos.Rows(fila).Cells(2).Value = ""
                grid_productos.Rows(fila).Cells(3).Value = ""
                grid_productos.Rows(fila).Cells(4).Value = codigo_barra
                grid_productos.Rows(fila).Cells(5).Value = _printedCount
            End If
        End While
        productos.Close()
    End Sub

    Private Sub ShowProductGrid(sender As Object, e As EventArgs) Handles bt_ver_todos.Click
        ' Stores a screen position offset from the grid (a form Left of 100 and a grid Left of 10
        ' give X = 113) and the size of the quantity box, for use by other members.
        _labelOrigin = New Point(Me.Left + grid_productos.Left + 3, Me.Top + grid_productos.Top + 23)
        _labelSize = txt_cantidadetiquetas.Size
        grid_productos.Visible = True
        lb_titulogrid.Visible = True

        ' Removes rows from index 0 until the grid is empty.
        While grid_productos.Rows.Count > 0
            grid_productos.Rows.RemoveAt(0)
        End While

        ' cargartodosproductos also sets _printedCount to 0 when it starts.
        _printedCount = 0
        cargartodosproductos()
    End Sub

    Private Sub SearchProductOrLoadAll(sender As Object, e As EventArgs) Handles bt_buscarcodigo.Click
        ' The name box is cleared whichever path runs below.
        grid_productos.Visible = True
        lb_titulogrid.Visible = True
        txt_nombreproducto.Text = ""
        ' An empty code box loads every product instead of searching. A non-empty code is stored
        ' as the last scanned code. The grid is cleared before the search or the full load.
        While grid_productos.Rows.Count > 0
            grid_productos.Rows.RemoveAt(0)
        End While

        ' Buscarproductoporcodigo runs after _lastScannedCode has been set to the box text.
        If txt_codigoproducto.Text <> "" Then
            _lastScannedCode = txt_codigoproducto.Text
            Buscarproductoporcodigo()
        Else
            cargartodosproductos()
        End If
    End Sub
End Class
