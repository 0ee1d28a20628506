' Adds a chosen product to the label print lists and loads the label settings for a product.
' Pressing Enter in the quantity box runs ConfirmQuantity. It stores the typed count in
' _labelCountText, then calls cargaretiquetasseleccionada, which copies the grid_productos row at
' _selectedRow into one summary row of grid_seleccion and into one grid_seleccion_2 row per label.
' LoadLabelData reads one product with its line, color, season and family. From it, it sets
' _cutMode, the visibility of frImprimirAPartir and _fontName, then builds an Etiqueta into
' _labelFormat.
Imports BarcodeApp

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form


    ' ======================================================================================================================
    Public Sub cargaretiquetasseleccionada()

        ' Filas ends up as the index of the new grid_seleccion row, and FilasDestino as the index
        ' of each new grid_seleccion_2 row.
        Dim Filas As Integer
        Dim FilasDestino As Integer
        Dim Fila As Integer
        Dim codigo As String
        Dim limite As Double

        Filas = 0
        FilasDestino = 0
        ' The default code is cell 0 of the selected product row, so _selectedRow must be a valid
        ' row index of grid_productos before this runs.
        codigo = grid_productos.Rows(_selectedRow).Cells(0).Value()

        ' For databases whose name contains any of these words, the code comes from
        ' CargarCodigosBarras using cell 5. An empty result keeps the cell 0 code.
        If _databaseName.Contains("DIFUSOR") Or _databaseName.Contains("CONJUNTO") Or _databaseName.Contains("SERVICIO") Then

            Dim cod As String
            cod = CargarCodigosBarras(grid_productos.Rows(_selectedRow).Cells(5).Value())
            If cod.Length > 0 Then
                codigo = cod
            End If

        End If

        ' RowCount is read before Rows.Add, and that count is then used as the index of the row
        ' just appended.
        Filas = Me.grid_seleccion.RowCount
        Fila = grid_seleccion.Rows.Add
        ' Cell 5 holds the quantity text as typed, and cell 6 takes product cell 5, the same value
        ' passed to CargarCodigosBarras.
        grid_seleccion.Rows(Filas).Cells(0).Value = codigo
        grid_seleccion.Rows(Filas).Cells(1).Value = grid_productos.Rows(_selectedRow).Cells(1).Value()
        grid_seleccion.Rows(Filas).Cells(2).Value = grid_productos.Rows(_selectedRow).Cells(2).Value()
        grid_seleccion.Rows(Filas).Cells(3).Value = grid_productos.Rows(_selectedRow).Cells(3).Value()
        grid_seleccion.Rows(Filas).Cells(4).Value = grid_productos.Rows(_selectedRow).Cells(4).Value()
        grid_seleccion.Rows(Filas).Cells(5).Value = _labelCountText
        grid_seleccion.Rows(Filas).Cells(6).Value = grid_productos.Rows(_selectedRow).Cells(5).Value()


        'PASO CANTIDAD DE ETIQUETAS DE DATAGRID PRODUCTO A SELECCION
        limite = Val(_labelCountText)
        ' Val parses the leading number of the text, so the loop runs once per label. For example
        ' "3" or "3abc" gives 3 rows. Empty or non-numeric text gives 0, so no rows are added.
        ' "2.6" gives rows for indice 1 and 2 only.
        For indice As Double = 1 To limite
            FilasDestino = Me.grid_seleccion_2.RowCount
            Fila = grid_seleccion_2.Rows.Add


            grid_seleccion_2.Rows(FilasDestino).Cells(0).Value = grid_seleccion.Rows(Filas).Cells(0).Value
            grid_seleccion_2.Rows(FilasDestino).Cells(1).Value = grid_seleccion.Rows(Filas).Cells(1).Value
            grid_seleccion_2.Rows(FilasDestino).Cells(2).Value = grid_seleccion.Rows(Filas).Cells(2).Value
            grid_seleccion_2.Rows(FilasDestino).Cells(3).Value = grid_seleccion.Rows(Filas).Cells(3).Value
            grid_seleccion_2.Rows(FilasDestino).Cells(4).Value = grid_seleccion.Rows(Filas).Cells(4).Value
            ' Each grid_seleccion_2 row stands for a single label, so its quantity is always 1
            ' while grid_seleccion keeps the total.
            grid_seleccion_2.Rows(FilasDestino).Cells(5).Value = 1
            grid_seleccion_2.Rows(FilasDestino).Cells(6).Value = grid_seleccion.Rows(Filas).Cells(6).Value

        Next

    End Sub


    ' REALIZAR LA SELECCION  ================GRID PRODUCTO---------------------------------------------------
    Private Sub QuantityKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_cantidadetiquetas.KeyDown
        ' Only Enter confirms. Other keys reach the text box as usual.
        If e.KeyCode = Keys.Enter Then ConfirmQuantity()
    End Sub

    ''' <summary>
    ''' _labelCountText must be set before cargaretiquetasseleccionada runs, because that method
    ''' reads the field and not the text box. The inputs are cleared only afterwards and the cursor
    ''' returns to the code search.
    ''' </summary>
    Private Sub ConfirmQuantity()
            'cargar datos para la vista previa 
            _labelCountText = txt_cantidadetiquetas.Text
            cargaretiquetasseleccionada()

            txt_cantidadetiquetas.Text = ""
            txt_nombreproducto.Text = ""
            txt_codigoproducto.Text = ""  'devolver el cursor a la busqueda 
            txt_codigoproducto.Focus()

            ' Colors come from _colorizer: the focus color for the search box and the normal text
            ' box color for the quantity box.
            txt_codigoproducto.BackColor = _colorizer.ObtenerColor_Foco
            txt_cantidadetiquetas.BackColor = _colorizer.ObtenercolorTextBox
            lb_nombreproducto.Text = ""

    End Sub


    ''' <summary>
    ''' The right and left joins keep the product row even when its line, color, season or family is
    ''' missing. Those joined columns then come back null and fall to the defaults below.
    ''' </summary>
    Private Sub LoadLabelData(codigoProducto As Integer)
        Dim consulta As String = "SELECT Productos.*, Linea.Nombre_Linea, Linea.VISIBLE_GARANTIA_MESES AS GARANTIAVISIBLE, Color.N_Color, Temporadas.Codigo_Temporada, Familias.Nombre_familia FROM (Color RIGHT JOIN " &
                            "(Familias RIGHT JOIN ((Linea RIGHT JOIN Productos ON Linea.Id_Linea = Productos.Id_Linea) " &
                              "LEFT JOIN Temporadas ON Productos.Id_Temporada = Temporadas.Id_Temporada) ON Familias.Id_Familia = Productos.Id_Familia) ON Color.Id_Color = Productos.Id_Color)" &
                              "WHERE Productos.Id_Productos=" + CStr(codigoProducto)

        ' Only the first row is read, and the id filter should match at most one product.
        Dim datosProducto As DataTableReader = _database.ConsultaBD_DataTableReader(consulta)

        ' When no product matches, nothing is set and _labelFormat keeps whatever value it held
        ' before.
        If datosProducto.Read() Then

            ' A null cut mode becomes an empty string. An empty value leaves frImprimirAPartir
            ' visibility as it was.
            _cutMode = IIf(IsDBNull(datosProducto(StringTable.ReadString(30391))), "", datosProducto(StringTable.ReadString(30391)))
            If _cutMode.Length > 0 Then
                ' The panel is hidden for any of the three listed modes and shown for every other
                ' non-empty mode.
                If _cutMode = StringTable.ReadString(4383) Or _cutMode = StringTable.ReadString(9031) Or _cutMode = StringTable.ReadString(26525) Then
                    frImprimirAPartir.Visible = False
                Else
                    frImprimirAPartir.Visible = True
                End If

            End If
            ' IIf evaluates both branches, which works here because reading a null column just
            ' returns DBNull. The Object result is converted to Integer with rounding, so a stored
            ' 12.5 becomes 12 and 13.5 becomes 14.
            Dim precio As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(27771))), 0, datosProducto(StringTable.ReadString(27771)))
            Dim codigoltem As String = IIf(IsDBNull(datosProducto("Cod_Marfil_Barras")), "", datosProducto("Cod_Marfil_Barras"))
            'variable para sabr si el iva esta incluido 
            Dim iva_incluido As Boolean = False

            ' Each flag becomes True only when the column equals "Si". Null, "No" or any other
            ' text leaves it False.
            If Not IsDBNull(datosProducto("Iva_Incluido")) Then
                If datosProducto("Iva_Incluido") = "Si" Then iva_incluido = True
            End If

            Dim producto_anticipado As Boolean = False

            If Not IsDBNull(datosProducto("ES_ANTICIPADO")) Then
                If datosProducto("ES_ANTICIPADO") = "Si" Then producto_anticipado = True
            End If

            Dim Linea_Balon As Boolean = False

            If Not IsDBNull(datosProducto("Iva_Incluido")) Then
                If datosProducto("Iva_Incluido") = "Si" Then Linea_Balon = True
            End If

            Dim virtual As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(30418))) Then
                If datosProducto(StringTable.ReadString(30418)) = "Si" Then virtual = True
            End If

            Dim Linea_Monedero As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19570))) Then
                If datosProducto(StringTable.ReadString(19570)) = "Si" Then Linea_Monedero = True
            End If

            Dim producto_2x50 As Boolean = False

            If Not IsDBNull(datosProducto("LINEACALZADO")) Then
                If datosProducto("LINEACALZADO") = "Si" Then producto_2x50 = True
            End If

            Dim opcion_7 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(30429))) Then
                If datosProducto(StringTable.ReadString(30429)) = "Si" Then opcion_7 = True
            End If

            Dim opcion_8 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19608))) Then
                If datosProducto(StringTable.ReadString(19608)) = "Si" Then opcion_8 = True
            End If

            Dim opcion_9 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(20130))) Then
                If datosProducto(StringTable.ReadString(20130)) = "Si" Then opcion_9 = True
            End If

            Dim opcion_10 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19635))) Then
                If datosProducto(StringTable.ReadString(19635)) = "Si" Then opcion_10 = True
            End If

            Dim opcion_11 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19642))) Then
                If datosProducto(StringTable.ReadString(19642)) = "Si" Then opcion_11 = True
            End If

            Dim opcion_12 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(20159))) Then
                If datosProducto(StringTable.ReadString(20159)) = "Si" Then opcion_12 = True
            End If

            Dim opcion_13 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19665))) Then
                If datosProducto(StringTable.ReadString(19665)) = "Si" Then opcion_13 = True
            End If

            ' _fontName changes only when the column is not null. A null column keeps the value
            ' from a previously loaded product.
            If Not IsDBNull(datosProducto(StringTable.ReadString(19556))) Then
                If datosProducto(StringTable.ReadString(19556)) = "Si" Then
                    _fontName = "Si"
                Else
                    _fontName = StringTable.ReadString(3437)
                End If
            End If

            Dim opcion_14 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(19690))) Then
                If datosProducto(StringTable.ReadString(19690)) = "Si" Then opcion_14 = True
            End If

            Dim opcion_15 As Boolean = False

            If Not IsDBNull(datosProducto(StringTable.ReadString(20184))) Then
                If datosProducto(StringTable.ReadString(20184)) = "Si" Then opcion_15 = True
            End If


            Dim valor_1 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20227))), 0, datosProducto(StringTable.ReadString(20227)))
            Dim valor_2 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20230))), 0, datosProducto(StringTable.ReadString(20230)))
            Dim valor_3 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20233))), 0, datosProducto(StringTable.ReadString(20233)))
            Dim valor_4 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20236))), 0, datosProducto(StringTable.ReadString(20236)))
            Dim valor_5 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(19567))), 0, datosProducto(StringTable.ReadString(19567)))
            Dim valor_6 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20239))), 0, datosProducto(StringTable.ReadString(20239)))
            Dim valor_7 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20242))), 0, datosProducto(StringTable.ReadString(20242)))
            ' Unlike the other numeric fields, this one defaults to 1 rather than 0 when the
            ' column is null.
            Dim valor_8 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(19793))), 1, datosProducto(StringTable.ReadString(19793)))
            Dim valor_9 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20253))), 0, datosProducto(StringTable.ReadString(20253)))
            Dim valor_10 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20283))), 0, datosProducto(StringTable.ReadString(20283)))
            Dim valor_11 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20315))), 0, datosProducto(StringTable.ReadString(20315)))
            Dim valor_12 As Integer = IIf(IsDBNull(datosProducto(StringTable.ReadString(20334))), 0, datosProducto(StringTable.ReadString(20334)))
            ' A null season code becomes the number 0, which is stored in the String as "0".
            Dim temporada As String = IIf(IsDBNull(datosProducto("Codigo_Temporada")), 0, datosProducto("Codigo_Temporada"))
            ' A missing initial date falls back to the current date and time at the moment of
            ' loading.
            Dim Fecha_inicial As Date = IIf(IsDBNull(datosProducto("Fecha_Inicial")), Date.Now, datosProducto("Fecha_Inicial"))

            'CREANDO UNA INSTANCIA DE UN OBJETO DE TIPO ETIQUETA (CLASE)
            'SE PASAN LOS DATOS EN EL ORDEN QUE DEBE TENER EL CONSTRUCTOR
            '31 DATOS EN TOTAL
            _labelFormat = New Etiqueta(precio, codigoltem, iva_incluido, producto_anticipado,
                    Linea_Balon, virtual, Linea_Monedero, producto_2x50,
                    opcion_7, opcion_8, opcion_9, opcion_10, opcion_11, opcion_12, opcion_13, opcion_14, opcion_15,
                    valor_1, valor_2, valor_3, valor_4, valor_5, valor_6, valor_7, valor_8,
                    valor_9, valor_10, valor_11, valor_12, temporada, Fecha_inicial)

        End If
        ' The reader is closed on both the found and the not-found paths.
        datosProducto.Close()
    End Sub

End Class
