' Builds the product screen: it loads settings and lookup lists, fills the product grid, turns
' supplier and section rows into touch-panel buttons, and then shows the current product. Each
' panel button carries either a Proveedor or Seccion object or the shared ObjectSlot.Item marker.
' Clicking a button filters the grid through PrincipalLogic.Filtrar_DataGridView, with the chosen
' code in one argument position and a fixed resource string in the other. The four navigation
' buttons move the grid's current cell and then call MostrarProducto, so the detail fields follow
' the grid. All handlers depend on the grid, _bindingSource and the connections that
' PantallaInicial prepares.
Imports System.IO
Imports PanelTactil
Imports Utilidades
Imports BotonAyuda
Imports Buscar
Imports Recuperar
Imports System.Data.OleDb
Imports FacturacionElectronicaPV
Imports CodigoBarras
Imports App.ResourceData

Partial Public Class frm_ProductoTexGenerico
    Inherits Form


    ''' <summary>
    ''' Runs once to fill the screen. The grid must be loaded before MostrarProducto runs. The
    ''' second-tax block reads _segundoImpuesto only after the loading calls above have run.
    ''' </summary>
    Public Sub PantallaInicial()
        Call PrincipalLogic.CargarDatosMigracion(_conexionBD, _nomTienda, _migracion)
        Call PrincipalLogic.CargarDatosIniciales(_conexionBD, ProcessorInfo, _numDecimales, _segundoImpuesto, _nomPrimerImpuesto, _empleadoQueAbrioPrograma)


        ' _selectedColor comes from the same _colorer source that ConfigurarObjetoPanel uses for
        ' every button's frame colour, so both stay consistent.
        _selectedColor = _colorer.ObtenerColor_MarcoBoton

        ' These two panel loaders query through _conexionBD, while the combo loaders below use
        ' _connection, so both connections must already be usable at this point.
        CargarProveedores()
        CargarSecciones()

        Call PrincipalLogic.CargarComboSecciones(_connection, cbSeccion, _isEditing)
        Call PrincipalLogic.CargarComboProveedores(_connection, cbProveedor, _isEditing)
        Call PrincipalLogic.CargarComboMarcas(_connection, cbMarca, _isEditing)

        ' The database name is upper-cased before the test, so the case of the stored name does
        ' not change which set of grid flags is passed.
        If DatabaseName.ToUpper.Contains("TEXTILES") Then
            Call PrincipalLogic.cargarGridProductos(_connection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(23680) <> 0, BinaryResourceReader.ReadInt32(23684) <> 0, _
                                            BinaryResourceReader.ReadInt32(23688) <> 0, BinaryResourceReader.ReadInt32(23692) <> 0, BinaryResourceReader.ReadInt32(23696) <> 0)
        Else
            Call PrincipalLogic.cargarGridProductos(_connection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(23700) <> 0, BinaryResourceReader.ReadInt32(23704) <> 0, _
                                            BinaryResourceReader.ReadInt32(23708) <> 0, BinaryResourceReader.ReadInt32(23712) <> 0, BinaryResourceReader.ReadInt32(23716) <> 0)
        End If

        ' Every test here matches when the upper-cased name contains "TEXTIL", because "TEXTILES"
        ' contains it, so that single substring decides whether the season controls are shown and
        ' loaded.
        If DatabaseName.ToUpper.Contains("TEXTILES") Or DatabaseName.ToUpper.Contains("TEXTIL") Or DatabaseName.ToUpper.Contains("TEXTILES") Or DatabaseName.ToUpper.Contains("TEXTILES") Then
            lblTemporada.Visible = BinaryResourceReader.ReadInt32(23720) <> 0
            cbTemporada.Visible = BinaryResourceReader.ReadInt32(23724) <> 0
            Call PrincipalLogic.CargarComboTemporadas(_connection, cbTemporada, _isEditing)
        End If

        MostrarProducto()

        If _segundoImpuesto = True Then
            lblImpuesto2.Visible = BinaryResourceReader.ReadInt32(23728) <> 0
            txtSegundoImpuesto.Visible = BinaryResourceReader.ReadInt32(23732) <> 0
            lblPorcentajeImpuesto2.Visible = BinaryResourceReader.ReadInt32(23736) <> 0
        Else
            lblImpuesto2.Visible = BinaryResourceReader.ReadInt32(23740) <> 0
            txtSegundoImpuesto.Visible = BinaryResourceReader.ReadInt32(23744) <> 0
            lblPorcentajeImpuesto2.Visible = BinaryResourceReader.ReadInt32(23748) <> 0
        End If

        'conprueba si tiene restriciones para modificar
        _canModify = _colorer.ObtenerRestriccionModificar(Me.Name)
        ' QuitarBotonesConfiguracion receives the same database name tested above, so the buttons
        ' left in Frame4 depend on it. It runs last, after the modify restriction has been read.
        Call PrincipalLogic.QuitarBotonesConfiguracion(DatabaseName, Frame4)
    End Sub


    ''' <summary>
    ''' A new ObjetoPanel is assigned to the ByRef argument, so the caller's field points to a fresh
    ''' panel on each call. This lets the loops add the same field to the list repeatedly and still
    ''' get distinct items.
    ''' </summary>
    Private Sub ConfigurarObjetoPanel(ByRef objpanel As ObjetoPanel, ByVal ColorBoton As Color, ByVal TextoLabel As String, ByVal TextoBoton As String, _
                                 ByVal Valor As Object)
        objpanel = New ObjetoPanel
        objpanel.VisibleLabel = BinaryResourceReader.ReadInt32(24048) <> 0
        objpanel.ColorBoton = ColorBoton
        objpanel.AlineacionTextoLabel = CType(BinaryResourceReader.ReadInt32(24052), ContentAlignment)
        objpanel.ColorLetraLabel = lblTitulo.ForeColor
        objpanel.ModoTamañoImagenPictureBox = CType(BinaryResourceReader.ReadInt32(24056), PictureBoxSizeMode)
        objpanel.FuenteTextoBoton = New Font(StringResourceReader.ReadString(212), BinaryResourceReader.ReadSingle(24060), CType(BinaryResourceReader.ReadInt32(24064), FontStyle))
        objpanel.TextoBoton = TextoLabel
        objpanel.ColorMarcoBoton = _colorer.ObtenerColor_MarcoBoton
        objpanel.Anchor = CType(BinaryResourceReader.ReadInt32(24068), AnchorStyles)
        objpanel.Valor = Valor
    End Sub

    Public Sub CargarProveedores()
        ' top is a running counter that advances by a fixed step for each row read, and its
        ' remainder picks the fallback button colour.
        Dim top As Integer = BinaryResourceReader.ReadInt32(24072)
        Dim Lista As New List(Of Object)
        Dim dtr As DataTableReader

        ' foto, direccion and telefono come back as empty-string literals for every row. As a
        ' result, the foto length compared below is zero for rows from this query.
        dtr = _conexionBD.ConsultaBD_DataTableReader("select codigo, soc as nombre, '' as direccion, '' as telefono, '' as foto from PRClien where clienprov = 2 ")

        Dim ColorBoton As Color

        ' The first button carries ObjectSlot.Item instead of a data object. The click handlers
        ' treat that marker as "no selection": they clear lblFiltro and pass the fixed resource
        ' string.
        Call ConfigurarObjetoPanel(objpanel_Prov, ColorPorTipo(BinaryResourceReader.ReadInt32(24076)), "", "", ObjectSlot.Item)
        AddHandler objpanel_Prov.ClickBoton, AddressOf OnProveedorClick
        Lista.Add(objpanel_Prov)

        Do While dtr.Read
            If dtr("foto").ToString.Length > BinaryResourceReader.ReadInt32(24080) Then
                ' When foto has text, it is converted with CInt to an ARGB integer, and a resource
                ' alpha is applied over that colour. Text that is not numeric makes CInt throw.
                ColorBoton = Color.FromArgb(BinaryResourceReader.ReadInt32(24084), Color.FromArgb(CInt(dtr("foto"))))
            Else
                ' The colour cycles as top advances. A remainder that matches none of
                ' ColorPorTipo's cases yields the default Color value.
                ColorBoton = ColorPorTipo(top Mod BinaryResourceReader.ReadInt32(24088))
            End If
            Dim NuevoProveedor As New Principal.Proveedor(dtr("codigo").ToString, dtr("nombre").ToString, _
                                                               dtr("direccion").ToString, dtr("telefono").ToString, dtr("foto").ToString)
            ' The handler is attached after the panel is recreated, because the previous panel
            ' object is no longer in the field.
            Call ConfigurarObjetoPanel(objpanel_Prov, ColorBoton, CStr(dtr("nombre")), "", NuevoProveedor)
            AddHandler objpanel_Prov.ClickBoton, AddressOf OnProveedorClick
            Lista.Add(objpanel_Prov)

            top += BinaryResourceReader.ReadInt32(24092)
        Loop
        ' The whole list, including the marker button, is handed to the panel in one call after
        ' the reader is exhausted.
        panelProveedores.MostrarLista(Lista)
    End Sub

    Public Sub CargarSecciones()
        Dim top As Integer = BinaryResourceReader.ReadInt32(24096)
        Dim Lista As New List(Of Object)
        Dim dtr As DataTableReader
        Dim ColorBoton As Color

        dtr = _conexionBD.ConsultaBD_DataTableReader("select codigo, titulo as nombre, '' as direccion, '' as telefono, '' as foto from PRSec ")

        Call ConfigurarObjetoPanel(objpanel_Secc, ColorPorTipo(BinaryResourceReader.ReadInt32(24100)), "", "", ObjectSlot.Item)
        AddHandler objpanel_Secc.ClickBoton, AddressOf OnProveedorClick
        Lista.Add(objpanel_Secc)

        Do While dtr.Read
            If dtr("foto").ToString.Length > BinaryResourceReader.ReadInt32(24104) Then
                ColorBoton = Color.FromArgb(BinaryResourceReader.ReadInt32(24108), Color.FromArgb(CInt(dtr("foto"))))
            Else
                ColorBoton = ColorPorTipo(top Mod BinaryResourceReader.ReadInt32(24112))
            End If
            Dim NuevaSeccion As New Principal.Seccion(dtr("codigo").ToString, dtr("nombre").ToString, dtr("direccion").ToString, dtr("telefono").ToString, dtr("foto").ToString)
            Call ConfigurarObjetoPanel(objpanel_Secc, ColorBoton, CStr(dtr("nombre")), "", NuevaSeccion)
            ' Each real section button routes to OnSeccionClick, which places the section code in
            ' the first filter argument.
            AddHandler objpanel_Secc.ClickBoton, AddressOf OnSeccionClick
            Lista.Add(objpanel_Secc)
            top += BinaryResourceReader.ReadInt32(24116)
        Loop
        panelSecciones.MostrarLista(Lista)
    End Sub

    ''' <summary>
    ''' Valor is untyped, so Select Case compares it with four resource integers in order, and the
    ''' first match wins. With no match the return value is never assigned, so the caller receives
    ''' the default Color structure.
    ''' </summary>
    Private Function ColorPorTipo(ByVal Valor) As Color
        Select Case Valor
            Case BinaryResourceReader.ReadInt32(24120)
                ColorPorTipo = Color.Aquamarine
            Case BinaryResourceReader.ReadInt32(24128)
                ColorPorTipo = Color.Khaki
            Case BinaryResourceReader.ReadInt32(24136)
                ColorPorTipo = Color.Coral
            Case BinaryResourceReader.ReadInt32(24144)
                ColorPorTipo = Color.Beige
            Case Else

        End Select
    End Function

    Private Sub OnProveedorClick(ByVal sender As Object, ByVal e As Object)
        Dim objpanel As New ObjetoPanel
        ' The event argument carries the clicked panel. The cast result replaces the panel created
        ' on the line above.
        objpanel = ObjetoPanelCast.Cast(e)
        Dim Prov As Principal.Proveedor
        Dim CodigoFiltrado As String
        ' Is compares references, so only the shared marker object itself takes this branch, not
        ' an equal-looking value.
        If objpanel.Valor Is ObjectSlot.Item Then

            CodigoFiltrado = StringResourceReader.ReadString(1224)
            lblFiltro.Text = ""
        Else
            Prov = DirectCast(objpanel.Valor, Principal.Proveedor)
            CodigoFiltrado = Prov.codigo
            lblFiltro.Text = Prov.nombre
        End If
        ' The supplier code goes in the second position and the resource string in the first.
        ' OnSeccionClick reverses this, so the position decides which code the callee filters on.
        PrincipalLogic.Filtrar_DataGridView(StringResourceReader.ReadString(1224), CodigoFiltrado, _bindingSource, grid_Productos)

    End Sub

    Private Sub OnSeccionClick(ByVal sender As Object, ByVal e As Object)
        Dim objpanel As New ObjetoPanel
        objpanel = ObjetoPanelCast.Cast(e)

        Dim Prov As Principal.Seccion
        Dim CodigoFiltrado As String

        If objpanel.Valor Is ObjectSlot.Item Then

            CodigoFiltrado = StringResourceReader.ReadString(1224)
            lblFiltro.Text = ""
        Else
            Prov = DirectCast(objpanel.Valor, Principal.Seccion)
            CodigoFiltrado = Prov.codigo
            lblFiltro.Text = Prov.nombre
        End If


        PrincipalLogic.Filtrar_DataGridView(CodigoFiltrado, StringResourceReader.ReadString(1224), _bindingSource, grid_Productos)
    End Sub

    Private Sub SeleccionarSiguienteProducto(sender As Object, e As EventArgs) Handles cmdSiguiente.Click
        Dim Posicion As Long
        If grid_Productos.RowCount > BinaryResourceReader.ReadInt32(24152) Then
            ' When the current row is the DataGridViewRowSlot.Row reference, a fixed resource
            ' position is used instead of an index computed from the row.
            If grid_Productos.CurrentRow Is DataGridViewRowSlot.Row Then
                Posicion = BinaryResourceReader.ReadInt32(24156)
            Else
                Posicion = grid_Productos.CurrentRow.Index + BinaryResourceReader.ReadInt32(24160)
            End If
            ' The bounds test is turned into 1 or 0 and compared with a resource value. On a
            ' match, Posicion is reset to Rows.Count minus a resource offset, which keeps the
            ' index tied to the row count.
            If If(Posicion < grid_Productos.Rows.Count, 1, 0) = BinaryResourceReader.ReadInt32(24164) Then
                Posicion = grid_Productos.Rows.Count - BinaryResourceReader.ReadInt32(24168)
            End If
            grid_Productos.ClearSelection()
            ' ClearSelection runs first so that only the new cell stays selected. The column is
            ' looked up by a resource name, so the grid must contain that column or the lookup
            ' fails.
            grid_Productos.CurrentCell = grid_Productos.Rows(Posicion).Cells(StringResourceReader.ReadString(2142))
            grid_Productos.Refresh()
            ' MostrarProducto runs only after CurrentCell has moved, so the fields show the newly
            ' selected row.
            MostrarProducto()
        End If
    End Sub

    Private Sub SeleccionarUltimoProducto(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        If grid_Productos.RowCount > BinaryResourceReader.ReadInt32(24172) Then
            grid_Productos.ClearSelection()
            ' The target row is RowCount minus a resource offset, so the move depends only on the
            ' current row count and not on the present position.
            grid_Productos.CurrentCell = grid_Productos.Rows(grid_Productos.RowCount - BinaryResourceReader.ReadInt32(24176)).Cells(StringResourceReader.ReadString(2142))
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub SeleccionarProductoAnterior(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        Dim Posicion As Long

        If grid_Productos.RowCount > BinaryResourceReader.ReadInt32(24180) Then
            If grid_Productos.CurrentRow Is DataGridViewRowSlot.Row Then
                Posicion = BinaryResourceReader.ReadInt32(24184)
            Else
                Posicion = grid_Productos.CurrentRow.Index - BinaryResourceReader.ReadInt32(24188)
                ' The decremented index is checked against a resource lower bound and replaced
                ' with a resource value, so stepping back from the first rows never yields an
                ' out-of-range index.
                If Posicion < BinaryResourceReader.ReadInt32(24192) Then
                    Posicion = BinaryResourceReader.ReadInt32(24196)
                End If
            End If

            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(Posicion).Cells(StringResourceReader.ReadString(2142))
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub SeleccionarPrimerProducto(sender As Object, e As EventArgs) Handles cmdPrimero.Click
        If grid_Productos.RowCount > BinaryResourceReader.ReadInt32(24200) Then
            grid_Productos.ClearSelection()
            ' The row index comes from a resource value rather than a literal, and the same named
            ' column is used as in the other navigation handlers.
            grid_Productos.CurrentCell = grid_Productos.Rows(BinaryResourceReader.ReadInt32(24204)).Cells(StringResourceReader.ReadString(2142))
            grid_Productos.Refresh()
            MostrarProducto()
        End If
    End Sub

    Private Sub AbrirManual(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        ' The path is StartupPath plus a resource prefix, plus the lower-cased title with a
        ' resource substring removed, plus a resource suffix. Replace takes its start, count and
        ' compare method from resource values. The same expression is built again on the next
        ' line, so any change must be made in both places or the checked file and the started file
        ' will differ.
        If File.Exists(String.Concat(Application.StartupPath, StringResourceReader.ReadString(2111), LCase(Replace(lblTitulo.Text, StringResourceReader.ReadString(2128), "", BinaryResourceReader.ReadInt32(24208), BinaryResourceReader.ReadInt32(24212), CType(BinaryResourceReader.ReadInt32(24216), CompareMethod))), StringResourceReader.ReadString(2131))) Then
            Dim proceso As Process = Process.Start(String.Concat(Application.StartupPath, StringResourceReader.ReadString(2111), LCase(Replace(lblTitulo.Text, StringResourceReader.ReadString(2128), "", BinaryResourceReader.ReadInt32(24220), BinaryResourceReader.ReadInt32(24224), CType(BinaryResourceReader.ReadInt32(24228), CompareMethod))), StringResourceReader.ReadString(2131)))
        End If

    End Sub

End Class
