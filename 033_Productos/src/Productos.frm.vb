' Edits which colours and sizes a textile product carries, using touch panels of ObjetoPanel
' buttons. Clicking an entry in a catalogue panel copies it into the product's assigned list, and
' clicking an assigned entry removes it. Each assign or remove then builds or prunes variants and
' switches the form into change mode when both _canModify and _changesEnabled are set. The same
' form filters its product grid by supplier or section and steps through that grid with first,
' previous, next and last buttons, each ending in MostrarProducto. Option Strict Off is what lets
' the handlers compare Object values with = and Select Case.
Option Strict Off
Imports Utilidades.ConversionesUtilidades
Imports PanelTactil

Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection used by all four loaders; each one runs a query taken from My.Resources.Prendas.
    ''' </summary>
    Private _database As Utilidades.ConexionBD
    ''' <summary>
    ''' Substituted as text for gc_Campo_Id in the assigned-colour and assigned-size queries, so it
    ''' must be set before CargarColoresAsignados or CargarTallasAsignadas runs.
    ''' </summary>
    Private _productId As Long

    ''' <summary>
    ''' These four fields are working slots. Loaders and Asignar handlers pass one to
    ''' ConfigurarObjetoPanel, attach a ClickBoton handler, and add whatever it then holds to a
    ''' list, so each field refers only to the last panel built.
    ''' </summary>
    Friend WithEvents objpanel_ColorAsignado As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Color As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_TallaAsignada As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Talla As PanelTactil.ObjetoPanel

#Region "Cargar Datos Iniciales"

#Region "Crear objetos Panel"

    ''' <summary>
    ''' Builds a new ObjetoPanel into the caller's variable, which is why the parameter is ByRef,
    ''' giving it the form's common look. The label is visible and takes lblTitulo's text colour,
    ''' the button uses a 9pt regular font, and the panel is anchored left, top and right so it
    ''' stretches with its container.
    ''' </summary>
    Private Sub CrearObjetoPanel(ByRef c1_ObjetoPanel As ObjetoPanel, ByVal p_ColorBoton As Color,
                                                ByVal p_TextoBoton As String, ByVal p_TextoLabel As String,
                                                ByVal p_Valor As Object)
        c1_ObjetoPanel = New ObjetoPanel
        With c1_ObjetoPanel
            .VisibleLabel = CBool(Const_V)
            .ColorBoton = p_ColorBoton
            .AlineacionTextoLabel = ContentAlignment.MiddleLeft
            .ColorLetraLabel = lblTitulo.ForeColor
            .ModoTamañoImagenPictureBox = PictureBoxSizeMode.Zoom
            .FuenteTextoBoton = New Font("Microsoft Sans Serif", CSng(9), FontStyle.Regular)
            .TextoBoton = p_TextoBoton
            ' _colorizer must already be assigned when this runs.
            .ColorMarcoBoton = _colorizer.ObtenerColor_MarcoBoton
            .Anchor = (AnchorStyles.Left Or AnchorStyles.Top _
                   Or AnchorStyles.Right)
            .Valor = p_Valor
        End With
    End Sub

#End Region

#Region "Cargar colores"

    ''' <summary>
    ''' Clearing _colorItems first keeps a reload from duplicating entries. Each row becomes a panel
    ''' showing its Pantone value and name, with NOM_ID_ELEMENTO as Valor, and clicking it removes
    ''' the colour.
    ''' </summary>
    Private Sub CargarColoresAsignados()
        _colorItems.Clear()
        Dim c1_lectordatos As System.Data.DataTableReader = _database.ConsultaBD_DataTableReader(
                        My.Resources.Prendas.TextileFormacionColoresAsignadosSQL.Replace(gc_Campo_Id, CStr(_productId)))
        While c1_lectordatos.Read
            ConfigurarObjetoPanel(objpanel_ColorAsignado,
                                  CStr(c1_lectordatos(NOM_BBDD_PANTONE)),
                                  CStr(c1_lectordatos(NOM_NOMBRE)),
                                  "",
                                  c1_lectordatos(NOM_ID_ELEMENTO))
            AddHandler objpanel_ColorAsignado.ClickBoton, AddressOf QuitarColorAsignado
            _colorItems.Add(objpanel_ColorAsignado)
        End While
        panelColoresAsignados.MostrarLista(_colorItems)
    End Sub

    ''' <summary>
    ''' The catalogue list is local and not kept. Its panels carry NOM_ID_BBDD as Valor, which
    ''' AsignarColor compares against the assigned panels' Valor.
    ''' </summary>
    Private Sub CargarColores()
        Dim c1_ListaColores As New List(Of Object)
        Dim c1_lectordatos As System.Data.DataTableReader = _database.ConsultaBD_DataTableReader(My.Resources.Prendas.TextileFormacionColoresSQL)
        While c1_lectordatos.Read
            ConfigurarObjetoPanel(objpanel_Color,
                                  CStr(c1_lectordatos(NOM_BBDD_PANTONE)),
                                  CStr(c1_lectordatos(NOM_NOMBRE)),
                                  "",
                                  c1_lectordatos(NOM_ID_BBDD))
            AddHandler objpanel_Color.ClickBoton, AddressOf AsignarColor
            c1_ListaColores.Add(objpanel_Color)
        End While
        panelColores.MostrarLista(c1_ListaColores)

    End Sub


#End Region

#Region "Cargar Tallas"

    ''' <summary>
    ''' Same pattern as CargarColoresAsignados for sizes: an empty first argument, NOM_TALLA as text
    ''' and NOM_ID_ELEMENTO as Valor, and a click removes the size.
    ''' </summary>
    Private Sub CargarTallasAsignadas()
        _sizeItems.Clear()
        Dim c1_lectordatos As System.Data.DataTableReader = _database.ConsultaBD_DataTableReader(
                        My.Resources.Prendas.TextileFormacionTallasAsignadasSQL.Replace(gc_Campo_Id, CStr(_productId)))
        While c1_lectordatos.Read
            ConfigurarObjetoPanel(objpanel_TallaAsignada,
                                  "",
                                  CStr(c1_lectordatos(NOM_TALLA)),
                                  "",
                                  c1_lectordatos(NOM_ID_ELEMENTO))
            AddHandler objpanel_TallaAsignada.ClickBoton, AddressOf QuitarTallaAsignada
            _sizeItems.Add(objpanel_TallaAsignada)
        End While

        panelTallasAsignadas.MostrarLista(_sizeItems)
    End Sub

    ''' <summary>
    ''' Size catalogue; clicking a panel routes its NOM_ID_BBDD value to AsignarTalla.
    ''' </summary>
    Private Sub CargarTallas()
        Dim c1_ListaTallas As New List(Of Object)
        Dim c1_lectordatos As System.Data.DataTableReader = _database.ConsultaBD_DataTableReader(My.Resources.Prendas.TextileFormacionTallasSQL)
        While c1_lectordatos.Read
            ConfigurarObjetoPanel(objpanel_Talla,
                                  "",
                                  CStr(c1_lectordatos(NOM_TALLA)),
                                  "",
                                  c1_lectordatos(NOM_ID_BBDD))
            AddHandler objpanel_Talla.ClickBoton, AddressOf AsignarTalla
            c1_ListaTallas.Add(objpanel_Talla)
        End While
        panelTallas.MostrarLista(c1_ListaTallas)
    End Sub

#End Region

    ''' <summary>
    ''' Maps 1 to Aquamarine, 2 to Khaki, 3 to Coral and 4 to Beige. Any other value, Nothing
    ''' included, matches no Case and returns the default Color, which is Color.Empty.
    ''' </summary>
    Private Function ObtenerColorSegunValor(ByVal p_Valor As Object) As Color
        Dim c1_Color As Color
        Select Case p_Valor
            Case 1
                c1_Color = Color.Aquamarine
            Case 2
                c1_Color = Color.Khaki
            Case 3
                c1_Color = Color.Coral
            Case 4
                c1_Color = Color.Beige
        End Select
        Return c1_Color
    End Function

#End Region

#Region "Funciones Comunes Tipo y Temporada"

    ''' <summary>
    ''' The supplier code goes in the second argument of Filtrar_DataGridView, with "%%" in the
    ''' first; FiltrarPorSeccion uses the opposite slots. Only the exact gc_DBNull_Value object,
    ''' compared with Is, means "no supplier" and sends "%%" with a cleared label.
    ''' </summary>
    Private Sub FiltrarPorProveedor(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        Dim c1_terminoBusqueda As String
        If DirectCast(c1_ObjetoPanel.Valor, Object) Is gc_DBNull_Value Then
            c1_terminoBusqueda = "%%"
            lblFiltro.Text = ""
        Else
            Dim dato As Principal.Proveedor
            ' DirectCast throws InvalidCastException if Valor is neither the sentinel nor a
            ' Principal.Proveedor.
            dato = DirectCast(c1_ObjetoPanel.Valor, Principal.Proveedor)
            c1_terminoBusqueda = dato.codigo
            lblFiltro.Text = dato.nombre
        End If
        Dim loc_retorno As Integer
        loc_retorno = _mainForm.Filtrar_DataGridView("%%", c1_terminoBusqueda, _bindingSource, grid_Productos)
    End Sub

    ''' <summary>
    ''' Records the choice instead of filtering. lblNomProveedor.Tag holds the supplier code, or
    ''' "%%" for the sentinel, matching the value the filter handlers pass.
    ''' </summary>
    Private Sub MostrarProveedor(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        If DirectCast(c1_ObjetoPanel.Valor, Object) Is gc_DBNull_Value Then
            lblNomProveedor.Tag = "%%"
            lblNomProveedor.Text = ""
        Else
            Dim dato As Principal.Proveedor
            dato = DirectCast(c1_ObjetoPanel.Valor, Principal.Proveedor)
            lblNomProveedor.Tag = dato.codigo
            lblNomProveedor.Text = dato.nombre
        End If
    End Sub

    ''' <summary>
    ''' Section counterpart of FiltrarPorProveedor: the section code goes in the first argument and
    ''' "%%" in the second.
    ''' </summary>
    Private Sub FiltrarPorSeccion(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        Dim c1_terminoBusqueda As String
        If DirectCast(c1_ObjetoPanel.Valor, Object) Is gc_DBNull_Value Then
            c1_terminoBusqueda = "%%"
            lblFiltro.Text = ""
        Else
            Dim dato As Principal.Seccion
            dato = DirectCast(c1_ObjetoPanel.Valor, Principal.Seccion)
            c1_terminoBusqueda = dato.codigo
            lblFiltro.Text = dato.nombre
        End If
        Dim loc_retorno As Integer
        loc_retorno = _mainForm.Filtrar_DataGridView(c1_terminoBusqueda, "%%", _bindingSource, grid_Productos)
    End Sub

    ''' <summary>
    ''' Stores the section code, or "%%", in lblNomSeccion.Tag, following the same rule as
    ''' MostrarProveedor.
    ''' </summary>
    Private Sub MostrarSeccion(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        If DirectCast(c1_ObjetoPanel.Valor, Object) Is gc_DBNull_Value Then
            lblNomSeccion.Tag = "%%"
            lblNomSeccion.Text = ""
        Else
            Dim dato As Principal.Seccion
            dato = DirectCast(c1_ObjetoPanel.Valor, Principal.Seccion)
            lblNomSeccion.Tag = dato.codigo
            lblNomSeccion.Text = dato.nombre
        End If
    End Sub
#End Region

#Region "Funciones comunes colores"

    ''' <summary>
    ''' Supplies the frame colour read in CrearObjetoPanel and, through ColorMarcoBoton, the button
    ''' colour given to newly assigned colours.
    ''' </summary>
    Private _colorizer As Utilidades.Colorear

    ''' <summary>
    ''' Removes the panel instance that raised ClickBoton, then passes its Valor as Long to
    ''' KeepVariantsWithCode. Clicks on the sentinel are ignored. c1_Eliminado is not checked, so
    ''' the variant step runs even when nothing was removed.
    ''' </summary>
    Private Sub QuitarColorAsignado(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)

        If (c1_ObjetoPanel.Valor Is gc_DBNull_Value) = Const_F Then
            Dim c1_Eliminado As Boolean = _colorItems.Remove(c1_ObjetoPanel)
            KeepVariantsWithCode(CLng(c1_ObjetoPanel.Valor))
            panelColoresAsignados.MostrarLista(_colorItems)
            ' Both flags must be true before the form enters change mode.
            If _canModify Then
                If _changesEnabled Then
                    ModoCambios()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Añadir Object a Lista de Colores
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="obj"></param>
    Private Sub AsignarColor(ByVal sender As System.Object, ByVal obj As System.Object)
        ' Duplicate check by value: the loop scans the whole list without exiting early. If an
        ' assigned panel already holds 7, clicking catalogue entry 7 does nothing. Otherwise a new
        ' assigned panel is built with an empty first argument, its ColorBoton is copied from the
        ' clicked panel's ColorMarcoBoton, and size variants are built for that value.
        Dim c1_ObjetoPanel As New ObjetoPanel
        Dim c1_EstaEnLista As Boolean = Const_F
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        If (c1_ObjetoPanel.Valor Is gc_DBNull_Value) = Const_F Then
            For Each object_panel As ObjetoPanel In _colorItems
                ' Late-bound = on two Object values, allowed because Option Strict is Off.
                If object_panel.Valor = c1_ObjetoPanel.Valor Then
                    c1_EstaEnLista = Const_V
                End If
            Next
            If c1_EstaEnLista = Const_F Then
                ConfigurarObjetoPanel(objpanel_ColorAsignado, "", c1_ObjetoPanel.TextoBoton, "", c1_ObjetoPanel.Valor)
                objpanel_ColorAsignado.ColorBoton = c1_ObjetoPanel.ColorMarcoBoton
                AddHandler objpanel_ColorAsignado.ClickBoton, AddressOf QuitarColorAsignado
                _colorItems.Add(objpanel_ColorAsignado)
                ' Runs after the new panel is already in _colorItems.
                BuildSizeVariants(CLng(c1_ObjetoPanel.Valor))

                panelColoresAsignados.MostrarLista(_colorItems)
                If _canModify Then
                    If _changesEnabled Then
                        ModoCambios()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Funciones comunes Tallas"

    ''' <summary>
    ''' Mirrors QuitarColorAsignado for sizes, pruning variants through KeepVariantsWithValue.
    ''' </summary>
    Private Sub QuitarTallaAsignada(ByVal sender As System.Object, ByVal obj As System.Object)
        Dim c1_ObjetoPanel As New ObjetoPanel
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)

        If (c1_ObjetoPanel.Valor Is gc_DBNull_Value) = Const_F Then
            Dim c1_Eliminado As Boolean = _sizeItems.Remove(c1_ObjetoPanel)
            KeepVariantsWithValue(CLng(c1_ObjetoPanel.Valor))

            panelTallasAsignadas.MostrarLista(_sizeItems)
            If _canModify Then
                If _changesEnabled Then
                    ModoCambios()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Añadir Object a Lista de Tallas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="obj"></param>
    Private Sub AsignarTalla(ByVal sender As System.Object, ByVal obj As System.Object)
        ' Mirrors AsignarColor for sizes, with the same whole-list duplicate check but no button
        ' recolouring.
        Dim c1_ObjetoPanel As New ObjetoPanel
        Dim c1_EstaEnLista As Boolean = Const_F
        c1_ObjetoPanel = DirectCast(obj, ObjetoPanel)
        If (c1_ObjetoPanel.Valor Is gc_DBNull_Value) = Const_F Then
            For Each object_panel As ObjetoPanel In _sizeItems
                If object_panel.Valor = c1_ObjetoPanel.Valor Then
                    c1_EstaEnLista = Const_V
                End If
            Next
            If c1_EstaEnLista = Const_F Then
                ConfigurarObjetoPanel(objpanel_TallaAsignada, "", c1_ObjetoPanel.TextoBoton, "", c1_ObjetoPanel.Valor)
                AddHandler objpanel_TallaAsignada.ClickBoton, AddressOf QuitarTallaAsignada
                _sizeItems.Add(objpanel_TallaAsignada)
                ' Adding a size builds variants through BuildColorVariants, after the panel is
                ' already in _sizeItems.
                BuildColorVariants(CLng(c1_ObjetoPanel.Valor))
                panelTallasAsignadas.MostrarLista(_sizeItems)

                If _canModify Then
                    If _changesEnabled Then
                        ModoCambios()
                    End If
                End If


            End If
        End If
    End Sub

#End Region




#Region "Funciones Botónes de Navegación por Grid_ProductoTexXContenedor"

    ''' <summary>
    ''' With no current row the target is row 0; otherwise it is the next index, clamped to the last
    ''' row.
    ''' </summary>
    Private Sub SeleccionarSiguienteFila(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click

        'Contemplamos la posibilidad que no estubiera posicionado en ningúna fila.
        Dim c1_NumeroFila As Long
        If grid_Productos.RowCount > gc_Cero Then           'Si hay líneas
            If grid_Productos.CurrentRow Is Nothing Then
                c1_NumeroFila = gc_Cero
            Else
                c1_NumeroFila = grid_Productos.CurrentRow.Index + gc_Uno
            End If

            'controlamos que no supere el ultimo registro.
            If c1_NumeroFila < grid_Productos.Rows.Count = gc_Falso Then
                c1_NumeroFila = grid_Productos.Rows.Count - gc_Uno
            End If

            grid_Productos.ClearSelection()
            ' Setting CurrentCell to the gc_Id cell is what moves CurrentRow; the Long index is
            ' narrowed with CInt.
            grid_Productos.CurrentCell = grid_Productos.Rows(CInt(c1_NumeroFila)).Cells(gc_Id)
            grid_Productos.Refresh()
            ' MostrarProducto runs after the move so it sees the new current row.
            MostrarProducto()
        End If

    End Sub

    ''' <summary>
    ''' Jumps to index RowCount - 1; an empty grid is skipped by the guard.
    ''' </summary>
    Private Sub SeleccionarUltimaFila(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click

        'Contemplamos la posibilidad que no estubiera posicionado en ningúna fila.
        If grid_Productos.RowCount > gc_Cero Then           'Si hay lineas.

            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(grid_Productos.RowCount - gc_Uno).Cells(gc_Id)
            grid_Productos.Refresh()
            MostrarProducto()
        End If

    End Sub

    ''' <summary>
    ''' With the current index at 0 the target becomes -1 and is clamped to 0. With no current row
    ''' it also goes to row 0.
    ''' </summary>
    Private Sub SeleccionarFilaAnterior(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        'Contemplamos la posibilidad que no estubiera posicionado en ningúna fila.
        Dim c1_NumeroFila As Long
        If grid_Productos.RowCount > gc_Cero Then           'Si hay lineas
            If grid_Productos.CurrentRow Is Nothing Then
                c1_NumeroFila = gc_Cero
            Else
                c1_NumeroFila = grid_Productos.CurrentRow.Index - gc_Uno
                If c1_NumeroFila < gc_Cero Then
                    c1_NumeroFila = gc_Cero
                End If
            End If

            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(CInt(c1_NumeroFila)).Cells(gc_Id)
            grid_Productos.Refresh()
            MostrarProducto()

        End If
    End Sub

    ''' <summary>
    ''' Row 0 exists only because RowCount was checked first.
    ''' </summary>
    Private Sub SeleccionarPrimeraFila(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click

        'Contemplamos la posibilidad que no estuviera posicionado en ningúna fila.
        If grid_Productos.RowCount > gc_Cero Then           'Si hay lineas.
            'Situamonos en la primera linea del grid de consulta.
            grid_Productos.ClearSelection()
            grid_Productos.CurrentCell = grid_Productos.Rows(gc_Cero).Cells(gc_Id)
            grid_Productos.Refresh()
            MostrarProducto()
        End If

    End Sub

#End Region

End Class
