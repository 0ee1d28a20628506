''' <summary>
''' Touch-style paging control that lays out a list of controls in pages of rows × columns cells,
''' using three identical TableLayoutPanel grids inside panelMovimiento that hold the previous,
''' current and next page. MostrarLista loads the list and picks one of three modes from the ratio
''' of items to cells: a single page with no arrows, two pages that swap between Panel_2 and
''' Panel_3, or a rotation of all three grids where the grid ahead or behind is reloaded after every
''' move. The arrow buttons call AvanzarPanel or RetrocederPanel. These either switch to the
''' neighbouring grid at once or, when movement is on, start a timer that slides both grids 20
''' pixels per tick. Page bookkeeping (first and last visible list index, which grid is current) is
''' updated only once a move has finished, so it stays in step with the grid on screen. Rows and
''' columns must be set before MostrarLista, because the page size is read there.
''' </summary>
Public Class PanelTactil
    ''' <summary>
    ''' When True the arrows animate the page change with the timers instead of switching grids at
    ''' once.
    ''' </summary>
    Private _movimientoActivado As Boolean = False
    Private _colorActivado As Boolean = False
    ''' <summary>
    ''' Page size, rows × columns, recomputed by either dimension's setter from the other's current
    ''' value; CargaPanel never puts more items than this in a grid.
    ''' </summary>
    Private _numTotalCasilleros As Integer = 0
    ''' <summary>
    ''' Items divided by page size, e.g. 10 items on a 2×2 grid gives 2.5. Above 2 all three grids
    ''' rotate, above 1 only Panel_2 and Panel_3 swap, and at 1 or below there is a single page and
    ''' the bookkeeping methods exit early.
    ''' </summary>
    Private _porcentajeMovimiento As Double
    ''' <summary>
    ''' List given to MostrarLista; its items are added straight into the grids, so they must be
    ''' controls.
    ''' </summary>
    Private _lista As List(Of Object)
    ''' <summary>
    ''' Grid currently on screen: 0 is Panel_1, 1 is Panel_2, 2 is Panel_3. Timer ticks and the
    ''' paging helpers branch on it.
    ''' </summary>
    Private indexPanelSeleccionado As Integer
    ''' <summary>
    ''' List index of the first item on the current page.
    ''' </summary>
    Private valorMovimiento As Long
    ''' <summary>
    ''' List index of the last item on the current page; the next page starts one past it.
    ''' </summary>
    Private numMostrarMovIzq As Long

    Public Sub New()
        InitializeComponent()
        ' Puts Panel_2 in view with the side grids off to the left and right before any list is
        ' shown.
        CentrarLista()
    End Sub

    ''' <summary>
    ''' Setting applies one color to the control, the container and all three grids, so no grid
    ''' shows a different color while sliding.
    ''' </summary>
    Public Property ColorFondoPanel As Color
        Get
            Return Me.BackColor
        End Get
        Set(value As Color)
            Me.BackColor = value
            panelMovimiento.BackColor = value
            Panel_1.BackColor = value
            Panel_2.BackColor = value
            Panel_3.BackColor = value
        End Set
    End Property
    Public Property MovimientoActivado As Boolean
        Set(value As Boolean)
            _movimientoActivado = value
            ' The label text is kept in step with the flag because the click handler compares that
            ' text to decide which way to toggle.
            lbl_SelMovimiento.Text = If(value = True, "Movimiento Activado", "Movimiento Desactivado")
        End Set
        Get
            Return _movimientoActivado
        End Get
    End Property
    Public Property ColorActivado As Boolean
        Set(value As Boolean)
            _colorActivado = value
            If value = True Then
                lbl_SelColor.Text = "Color Activado"
                ' Also shows or hides the button of each ObjetoPanel currently in the grids.
                ' ColorActivadoChanged is not raised here, only by a label click.
                MostrarBotones(True)
            Else
                lbl_SelColor.Text = "Color Desactivado"
                MostrarBotones(False)
            End If

        End Set
        Get
            Return _colorActivado
        End Get
    End Property
    ''' <summary>
    ''' Hiding the label only removes the user's toggle; the stored movement setting is unchanged.
    ''' </summary>
    Public Property MovimientoVisible As Boolean
        Get
            Return lbl_SelMovimiento.Visible
        End Get
        Set(ByVal value As Boolean)
            lbl_SelMovimiento.Visible = value
        End Set
    End Property
    Public Property ColorVisible As Boolean
        Get
            Return lbl_SelColor.Visible
        End Get
        Set(ByVal value As Boolean)
            lbl_SelColor.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' MostrarLista sets the arrows' visibility itself, so a value set here is replaced the next
    ''' time a list is shown.
    ''' </summary>
    Public Property FlechaIzqVisible As Boolean
        Get
            Return cmd_Izq.Visible
        End Get
        Set(ByVal value As Boolean)
            cmd_Izq.Visible = value
        End Set
    End Property
    Public Property FlechaDerVisible As Boolean
        Get
            Return cmd_Der.Visible
        End Get
        Set(ByVal value As Boolean)
            cmd_Der.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Sets the same row count on all three grids and splits the height evenly, e.g. 4 rows gives
    ''' 25% each. The page size is updated, but grids already loaded are not refilled until
    ''' MostrarLista runs again.
    ''' </summary>
    Public Property NumFilasPanelInterno As Integer
        Set(value As Integer)
            Panel_1.RowCount = value
            Panel_2.RowCount = value
            Panel_3.RowCount = value
            Dim tamañoFila As Single = 100 / value
            ' QuitarRowStyles reads the count back from Panel_1, so the RowCount assignments above
            ' must come first.
            QuitarRowStyles(Panel_1, tamañoFila)
            QuitarRowStyles(Panel_2, tamañoFila)
            QuitarRowStyles(Panel_3, tamañoFila)
            _numTotalCasilleros = value * NumColumnasPanelInterno
        End Set
        Get
            Return Panel_1.RowCount
        End Get
    End Property
    ''' <summary>
    ''' Replaces every row style with equal percentage rows; how many comes from
    ''' NumFilasPanelInterno, i.e. Panel_1.RowCount, not from the grid passed in. With a count of 0
    ''' no style is added.
    ''' </summary>
    Private Sub QuitarRowStyles(tlp As TableLayoutPanel, porcentaje As Single)
        While tlp.RowStyles.Count > 0
            tlp.RowStyles.RemoveAt(0)
        End While
        For i = 0 To NumFilasPanelInterno - 1
            tlp.RowStyles.Add(New RowStyle(SizeType.Percent, porcentaje))
        Next
    End Sub
    ''' <summary>
    ''' Column counterpart of NumFilasPanelInterno: e.g. 3 columns on 4 rows gives 33.3% each and a
    ''' page size of 12.
    ''' </summary>
    Public Property NumColumnasPanelInterno As Integer
        Set(value As Integer)
            Panel_1.ColumnCount = value
            Panel_2.ColumnCount = value
            Panel_3.ColumnCount = value
            Dim tamañoColuma As Single = 100 / value
            QuitarColumnStyles(Panel_1, tamañoColuma)
            QuitarColumnStyles(Panel_2, tamañoColuma)
            QuitarColumnStyles(Panel_3, tamañoColuma)
            _numTotalCasilleros = value * NumFilasPanelInterno
        End Set
        Get
            Return Panel_1.ColumnCount
        End Get
    End Property
    ''' <summary>
    ''' Same as QuitarRowStyles for columns, using Panel_1's column count for every grid.
    ''' </summary>
    Private Sub QuitarColumnStyles(tlp As TableLayoutPanel, porcentaje As Single)
        While tlp.ColumnStyles.Count > 0
            tlp.ColumnStyles.RemoveAt(0)
        End While
        For i = 0 To NumColumnasPanelInterno - 1
            tlp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, porcentaje))
        Next
    End Sub
    Private Sub lbl_SelMovimiento_Click(sender As Object, e As EventArgs) Handles lbl_SelMovimiento.Click
        ' The MovimientoActivado setter rewrites the same text, so the label and the flag stay
        ' matched either way.
        If lbl_SelMovimiento.Text = "Movimiento Activado" Then
            lbl_SelMovimiento.Text = "Movimiento Desactivado"
            MovimientoActivado = False
        Else
            lbl_SelMovimiento.Text = "Movimiento Activado"
            MovimientoActivado = True
        End If
    End Sub
    ''' <summary>
    ''' Toggles color the same way, then raises ColorActivadoChanged with the label as sender;
    ''' setting ColorActivado from code does not raise it.
    ''' </summary>
    Private Sub lbl_SelColor_Click(sender As Object, e As EventArgs) Handles lbl_SelColor.Click
        If lbl_SelColor.Text = "Color Activado" Then
            lbl_SelColor.Text = "Color Desactivado"
            ColorActivado = False
        Else
            lbl_SelColor.Text = "Color Activado"
            ColorActivado = True
        End If
        RaiseEvent ColorActivadoChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Raised only after a user click on the color label, once the new value has been applied.
    ''' </summary>
    Public Event ColorActivadoChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Applies to all three grids, so the hidden previous and next pages match the visible one.
    ''' </summary>
    Private Sub MostrarBotones(Mostrar As Boolean)
        MostrarBotonesPanel(Panel_1, Mostrar)
        MostrarBotonesPanel(Panel_2, Mostrar)
        MostrarBotonesPanel(Panel_3, Mostrar)
    End Sub
    Private Sub MostrarBotonesPanel(tlp As TableLayoutPanel, Mostrar As Boolean)
        For Each ctl As Control In tlp.Controls
            ' Every control in the grids must be an ObjetoPanel, or this CType throws.
            ' Only buttons currently placed in a grid are changed; list items not loaded into any
            ' grid keep their setting.
            CType(ctl, ObjetoPanel).MostrarBoton = Mostrar
        Next
    End Sub

    ''' <summary>
    ''' boton is passed as Object and added as a control; in WinForms a control that already sits in
    ''' another container is taken out of it when added to a new one.
    ''' </summary>
    Private Sub AddBoton(tlp As TableLayoutPanel, boton As Object)
        tlp.Controls.Add(boton)
    End Sub
    ''' <summary>
    ''' Empties the grid, then fills it from list index i with up to a page of items, stopping early
    ''' at the list end, so the last page may be partial. i is passed by value, so the caller's
    ''' index is untouched.
    ''' </summary>
    Private Sub CargaPanel(tlp As TableLayoutPanel, ByVal i As Integer)
        Dim j = 0
        While tlp.Controls.Count > 0
            tlp.Controls.RemoveAt(0)
        End While
        While j < _numTotalCasilleros And i < _lista.Count
            AddBoton(tlp, _lista(i))
            i = i + 1
            j = j + 1
        End While

    End Sub
    ''' <summary>
    ''' Example with 10 items and 4 cells: ratio 2.5, Panel_2 gets items 0–3, Panel_3 to the right
    ''' gets 4–7, and Panel_1 to the left gets the last page, 8–9.
    ''' </summary>
    Public Sub MostrarLista(lista As List(Of Object))

        ' Timers are stopped first so a slide in progress does not keep moving grids whose
        ' contents are about to change.
        tmrMovDerecha.Enabled = False
        tmrMovIzquierda.Enabled = False

        CentrarLista()

        Panel_1.Controls.Clear()
        Panel_2.Controls.Clear()
        Panel_3.Controls.Clear()

        'Cálculo de cuantos paneles interno son necesarios
        Dim tamaño_lista As Long = lista.Count
        Dim i As Long = 0
        ' The / operator yields a Double here, so 6 items on 4 cells gives 1.5 rather than 1.
        _porcentajeMovimiento = tamaño_lista / _numTotalCasilleros
        _lista = lista

        'Gestión del movimiento de cada panel
        CargaPanel(Panel_2, i)

        If _porcentajeMovimiento > 1 Then

            i = _numTotalCasilleros
            ' Panel_3, to the right of the current grid, holds the second page.
            CargaPanel(Panel_3, i)

            If _porcentajeMovimiento > 2 Then

                'En el caso de ser múltiplo del número de casilleros no tiene que existir una parte 
                'que no es visible en el Panel_1 a la izquierda de este 
                'En el caso de no ser multiplo se calcula el resto y en funcion del valor obtendremos 
                'si hay movimiento a la izquierda
                Dim resto As Long = tamaño_lista Mod _numTotalCasilleros
                If resto > 0 Then
                    ' With a remainder the last page is partial and begins at count − remainder,
                    ' e.g. 10 − 2 = 8; otherwise it is a full page, e.g. 12 − 4 = 8.
                    i = tamaño_lista - resto
                Else
                    i = tamaño_lista - _numTotalCasilleros
                End If
                CargaPanel(Panel_1, i)

            End If

            ' Arrows are shown whenever there is more than one page, overriding FlechaIzqVisible
            ' and FlechaDerVisible.
            cmd_Izq.Visible = True
            cmd_Der.Visible = True
        Else
            cmd_Izq.Visible = False
            cmd_Der.Visible = False
            Panel_1.Visible = False
            Panel_3.Visible = False
            Panel_2.Visible = True
            Panel_2.Left = 0
            indexPanelSeleccionado = 1
        End If

        valorMovimiento = 0
        ' The current page starts at index 0 and ends at the last item loaded into Panel_2, e.g. 3
        ' for a 4-cell page.
        numMostrarMovIzq = Panel_2.Controls.Count - 1

    End Sub
    ''' Lanza los movimientos automáticos

    Private Sub cmd_Der_Click(sender As Object, e As EventArgs) Handles cmd_Der.Click
        AvanzarPanel()

    End Sub
    ''' Comprueba si es necesario poner a valorMovimiento el valor del último elemento de la lista o no

    Private Sub MovimientoIzquierda()

        ' Runs after a forward move has finished; a single page has nothing to track.
        If (_porcentajeMovimiento <= 1) = True Then Exit Sub

        ' The new first index is one past the old last, and the new last adds the item count of
        ' the grid now on screen. With 10 items on 4 cells: from 0–3 to 4–7, then 8–9.
        valorMovimiento = numMostrarMovIzq + 1
        numMostrarMovIzq = numMostrarMovIzq + NumAddMovimiento()

        ' Past the end means the move wrapped to the first page: from 8–9 the first would be 10,
        ' so it resets to 0 and the last to the shown grid's count minus one, e.g. 3.
        If valorMovimiento > _lista.Count - 1 Then
            valorMovimiento = 0
            numMostrarMovIzq = NumAddMovimiento() - 1
        End If

        ' Only in three-grid mode is the grid ahead reloaded; with two pages both grids keep their
        ' fixed pages.
        If _porcentajeMovimiento > 2 Then
            CargaPanelSelMovimiento()
        End If

    End Sub


    ''' Avanza según se haya seleccionado el movimiento por paneles

    Private Function NumAddMovimiento() As Integer

        ' Item count of the grid on screen, which is less than a full page on the last page; 0 for
        ' any other index.
        Select Case indexPanelSeleccionado
            Case 0
                Return Panel_1.Controls.Count
            Case 1
                Return Panel_2.Controls.Count
            Case 2
                Return Panel_3.Controls.Count
        End Select

        Return 0
    End Function

    ''' <summary>
    ''' Refills the grid that follows the current one in the rotation Panel_1 → Panel_2 → Panel_3 →
    ''' Panel_1 with the page after the current one. The grid behind still holds the page just left.
    ''' </summary>
    Private Sub CargaPanelSelMovimiento()

        Dim i As Integer = numMostrarMovIzq + 1

        ' After the last page the next page wraps to index 0.
        If i > _lista.Count - 1 Then
            i = 0
        End If
        Select Case indexPanelSeleccionado
            Case 0
                CargaPanel(Panel_2, i)
            Case 1
                CargaPanel(Panel_3, i)
            Case 2
                CargaPanel(Panel_1, i)
        End Select

    End Sub

    ''' <summary>
    ''' Refills the grid that precedes the current one in the rotation with the page before the
    ''' current one, starting one page size before valorMovimiento.
    ''' </summary>
    Private Sub CargaPanelSelMovimientoInLista()

        Dim i As Integer = valorMovimiento - _numTotalCasilleros
        ' Before the first page it wraps to the start of the last page, computed as in
        ' MostrarLista, e.g. 10 items on 4 cells gives 8.
        If i < 0 Then
            Dim largoLista As Long = _lista.Count
            Dim resto As Integer = largoLista Mod _numTotalCasilleros
            If resto > 0 Then
                i = largoLista - resto
            Else
                i = largoLista - _numTotalCasilleros
            End If
        End If


        Select Case indexPanelSeleccionado
            Case 0
                CargaPanel(Panel_3, i)
            Case 1
                CargaPanel(Panel_1, i)
            Case 2
                CargaPanel(Panel_2, i)

        End Select
    End Sub
    ''' <summary>
    ''' Puts Panel_2 at 0, Panel_1 one width to the left and Panel_3 at the right edge, sizes all to
    ''' the container, and marks Panel_2 as current; the side grids stay hidden until a move shows
    ''' them.
    ''' </summary>
    Private Sub CentrarLista()

        Panel_1.Top = 0
        Panel_2.Top = 0
        Panel_3.Top = 0


        Panel_1.Left = 0 - Panel_1.Width
        Panel_2.Left = 0
        Panel_3.Left = panelMovimiento.Width

        Panel_1.Height = panelMovimiento.Height
        Panel_2.Height = panelMovimiento.Height
        Panel_3.Height = panelMovimiento.Height
        Panel_1.Width = panelMovimiento.Width
        Panel_2.Width = panelMovimiento.Width
        Panel_3.Width = panelMovimiento.Width

        Panel_1.Visible = False
        Panel_2.Visible = True
        Panel_3.Visible = False

        indexPanelSeleccionado = 1

    End Sub

    Private Sub cmd_Izq_Click(sender As Object, e As EventArgs) Handles cmd_Izq.Click
        ' Left arrow moves to the previous page.
        RetrocederPanel()

    End Sub

    ''' <summary>
    ''' Bookkeeping after a backward move, the reverse of MovimientoIzquierda: the new last index is
    ''' one before the old first, and the new first is that minus the shown grid's count plus one.
    ''' </summary>
    Private Sub MovimientoIzquierdaPanelInterno()

        If (_porcentajeMovimiento <= 1) = True Then Exit Sub

        ' From the first page it wraps to the last: with 10 items and a 2-item last page, the last
        ' becomes 9 and the first 9 − 2 + 1 = 8.
        If valorMovimiento = 0 Then
            numMostrarMovIzq = _lista.Count - 1
            valorMovimiento = numMostrarMovIzq - NumAddMovimiento() + 1
        Else
            ' Otherwise, e.g. from first index 8 with a 4-item grid now shown: last 7, first 7 − 4
            ' + 1 = 4.
            numMostrarMovIzq = valorMovimiento - 1
            valorMovimiento = numMostrarMovIzq - NumAddMovimiento() + 1
        End If

        If _porcentajeMovimiento > 2 Then
            CargaPanelSelMovimientoInLista()
        End If
    End Sub

    ''' <summary>
    ''' The next grid follows Panel_1 → Panel_2 → Panel_3 → Panel_1 in three-grid mode and
    ''' alternates Panel_2 and Panel_3 in two-grid mode. With movement on, the next grid is put at
    ''' the right edge and tmrMovDerecha finishes the move; otherwise it is put at 0, the old grid
    ''' hidden and the index changed at once.
    ''' </summary>
    Private Sub AvanzarPanel()
        If _porcentajeMovimiento > 2 Then
            Select Case indexPanelSeleccionado
                Case 0
                    If MovimientoActivado Then
                        ' The grid behind is hidden because it is the one that will be reloaded as
                        ' the next page after this move.
                        Panel_3.Visible = False
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_1.Visible = False
                        indexPanelSeleccionado = 1
                    End If
                Case 1
                    If MovimientoActivado Then
                        Panel_1.Visible = False
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        indexPanelSeleccionado = 2
                    End If
                Case 2
                    If MovimientoActivado Then
                        Panel_2.Visible = False
                        Panel_1.Left = panelMovimiento.Width
                        Panel_1.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_3.Visible = False
                        indexPanelSeleccionado = 0
                    End If
            End Select
        ElseIf _porcentajeMovimiento > 1 Then
            ' In two-grid mode Panel_1 is not used.
            Panel_1.Visible = False
            Select Case indexPanelSeleccionado
                Case 1
                    If MovimientoActivado Then
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        indexPanelSeleccionado = 2
                    End If
                Case 2
                    If MovimientoActivado Then
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        indexPanelSeleccionado = 1
                    End If
            End Select
        End If
        ' Without movement the switch is already done, so bookkeeping runs now; with movement the
        ' timer calls it when the slide ends.
        If MovimientoActivado = False Then MovimientoIzquierda()
    End Sub

    ''' <summary>
    ''' Mirrors AvanzarPanel: the previous grid in the rotation is placed one width to the left and
    ''' tmrMovIzquierda slides it in, or it is shown at 0 at once.
    ''' </summary>
    Private Sub RetrocederPanel()
        If _porcentajeMovimiento > 2 Then
            Select Case indexPanelSeleccionado
                Case 0
                    If MovimientoActivado Then
                        Panel_2.Visible = False
                        Panel_3.Left = 0 - Panel_3.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_1.Visible = False
                        indexPanelSeleccionado = 2
                    End If
                Case 1
                    If MovimientoActivado Then
                        Panel_3.Visible = False
                        Panel_1.Left = 0 - Panel_1.Width
                        Panel_1.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_2.Visible = False
                        indexPanelSeleccionado = 0
                    End If
                Case 2
                    If MovimientoActivado Then
                        Panel_1.Visible = False
                        Panel_2.Left = 0 - Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        indexPanelSeleccionado = 1
                    End If
            End Select
        ElseIf _porcentajeMovimiento > 1 Then
            Panel_1.Visible = False
            Select Case indexPanelSeleccionado
                Case 1
                    If MovimientoActivado Then
                        Panel_3.Left = 0 - Panel_1.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        indexPanelSeleccionado = 2
                    End If
                Case 2
                    If MovimientoActivado Then
                        Panel_2.Left = 0 - Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        indexPanelSeleccionado = 1
                    End If
            End Select
        End If
        If MovimientoActivado = False Then MovimientoIzquierdaPanelInterno()
    End Sub

    ''' <summary>
    ''' Each tick shifts the current and incoming grids 20 pixels left. When the incoming one
    ''' reaches or passes 0 it is snapped to 0, the timer stops and the index moves forward.
    ''' Example: a 300-pixel-wide container takes 15 ticks.
    ''' </summary>
    Private Sub tmrMovDerecha_Tick(sender As Object, e As EventArgs) Handles tmrMovDerecha.Tick
        Dim finMovimiento As Boolean = False
        If _porcentajeMovimiento > 2 Then
            Select Case indexPanelSeleccionado
                Case 0
                    Panel_1.Left = Panel_1.Left - 20
                    Panel_2.Left = Panel_2.Left - 20
                    If (Panel_2.Left > 0) = False Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        indexPanelSeleccionado = 1
                        finMovimiento = True
                    End If
                Case 1
                    Panel_2.Left = Panel_2.Left - 20
                    Panel_3.Left = Panel_3.Left - 20
                    If (Panel_3.Left > 0) = False Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        indexPanelSeleccionado = 2
                        finMovimiento = True
                    End If
                Case 2
                    Panel_3.Left = Panel_3.Left - 20
                    Panel_1.Left = Panel_1.Left - 20
                    If (Panel_1.Left > 0) = False Then
                        Panel_1.Left = 0
                        tmrMovDerecha.Enabled = False
                        indexPanelSeleccionado = 0
                        finMovimiento = True
                    End If
            End Select
        ElseIf _porcentajeMovimiento > 1 Then
            ' In two-grid mode both grids move every tick; the index decides which one is
            ' incoming.
            Panel_2.Left = Panel_2.Left - 20
            Panel_3.Left = Panel_3.Left - 20
            Select Case indexPanelSeleccionado
                Case 1
                    If (Panel_3.Left > 0) = False Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        indexPanelSeleccionado = 2
                        finMovimiento = True
                    End If
                Case 2
                    If (Panel_2.Left > 0) = False Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        indexPanelSeleccionado = 1
                        finMovimiento = True
                    End If
            End Select
        End If
        ' Bookkeeping runs once, on the tick that ends the slide.
        If finMovimiento Then MovimientoIzquierda()
    End Sub

    ''' <summary>
    ''' Mirror of tmrMovDerecha_Tick: grids shift 20 pixels right until the incoming one, which
    ''' starts at minus its width, reaches or passes 0.
    ''' </summary>
    Private Sub tmrMovIzquierda_Tick(sender As Object, e As EventArgs) Handles tmrMovIzquierda.Tick
        Dim finMovimiento As Boolean = False
        If _porcentajeMovimiento > 2 Then
            Select Case indexPanelSeleccionado
                Case 0
                    Panel_1.Left = Panel_1.Left + 20
                    Panel_3.Left = Panel_3.Left + 20
                    If (Panel_3.Left < 0) = False Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        indexPanelSeleccionado = 2
                        finMovimiento = True
                    End If
                Case 1
                    Panel_2.Left = Panel_2.Left + 20
                    Panel_1.Left = Panel_1.Left + 20
                    If (Panel_1.Left < 0) = False Then
                        Panel_1.Left = 0
                        tmrMovIzquierda.Enabled = False
                        indexPanelSeleccionado = 0
                        finMovimiento = True
                    End If
                Case 2
                    Panel_3.Left = Panel_3.Left + 20
                    Panel_2.Left = Panel_2.Left + 20
                    If (Panel_2.Left < 0) = False Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        indexPanelSeleccionado = 1
                        finMovimiento = True
                    End If
            End Select
        ElseIf _porcentajeMovimiento > 1 Then
            Panel_3.Left = Panel_3.Left + 20
            Panel_2.Left = Panel_2.Left + 20
            Select Case indexPanelSeleccionado
                Case 1
                    If (Panel_3.Left < 0) = False Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        indexPanelSeleccionado = 2
                        finMovimiento = True
                    End If
                Case 2
                    If (Panel_2.Left < 0) = False Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        indexPanelSeleccionado = 1
                        finMovimiento = True
                    End If
            End Select
        End If
        If finMovimiento Then MovimientoIzquierdaPanelInterno()
    End Sub

    ''' <summary>
    ''' Keeps all three grids the same size as the container; positions are not changed here.
    ''' </summary>
    Private Sub PanelTactil_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Panel_1.Height = panelMovimiento.Height
        Panel_2.Height = panelMovimiento.Height
        Panel_3.Height = panelMovimiento.Height
        Panel_1.Width = panelMovimiento.Width
        Panel_2.Width = panelMovimiento.Width
        Panel_3.Width = panelMovimiento.Width
    End Sub

End Class
