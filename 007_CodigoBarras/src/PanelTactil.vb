''' <summary>
''' Shows a list of controls as pages of a grid that the user flips through with left and right
''' arrow buttons, with or without a sliding animation. Three equal TableLayoutPanel pages inside
''' panelMovimiento rotate in the cycle 1→2→3→1: one is on screen, and the others wait off-screen to
''' the left and right holding the previous and next pages. MostrarLista fills the pages and resets
''' to Panel_2. The arrows switch pages at once or start a timer that slides them, after which the
''' visible page's list indices are updated and, past three pages, the panel ahead is refilled.
''' </summary>
Public Class PanelTactil
    'Variables privadas del usuario
    Private _MovimientoActivado As Boolean = True   'Si está activado
    ''' <summary>
    ''' When true, every item control shows its button; the setter pushes the value to all three
    ''' pages.
    ''' </summary>
    Private _ColorActivado As Boolean = True   'Si está activado
    ''' <summary>
    ''' Which of Panel_1, Panel_2 or Panel_3 is on screen (1, 2 or 3); ConfigInicial resets it to 2,
    ''' and the slide timers change it only when a slide ends.
    ''' </summary>
    Private _PaginaActual As Integer
    ''' <summary>
    ''' Items per page, rows times columns; stays 4 until the row or column count is set.
    ''' </summary>
    Private _NumElementosPágina As Integer = 4 '2x2
    ''' <summary>
    ''' Kept fractional so partial pages count: 10 items at 4 per page give 2.5, which passes the
    ''' "&gt; 2" tests and uses all three panels, while exactly 4 items give 1 and show a single
    ''' page.
    ''' </summary>
    Private _NumPaginas As Double
    ''' <summary>
    ''' The caller's list, kept by reference; its items are added to the pages as controls.
    ''' </summary>
    Private _ListaVariable As List(Of Object)
    ''' <summary>
    ''' List index of the first item on the visible page; it wraps to 0 after the last page.
    ''' </summary>
    Private _indiceElementosInicial As Long
    ''' <summary>
    ''' List index of the last item on the visible page; MostrarLista sets it to -1 for an empty
    ''' list.
    ''' </summary>
    Private _indiceElementosFinal As Long

    'COLOR
    Public Event ColorActivadoChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent, and ConfigInicial positions them, so
    ''' this order is required.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ConfigInicial()
    End Sub

    ''' <summary>
    ''' The getter reads only the control's own BackColor; the setter copies the colour to the
    ''' container and all three pages so sliding pages match the background.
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
    ''' <summary>
    ''' The setter decides how later arrow clicks behave: true starts a timer slide, false swaps
    ''' pages at once.
    ''' </summary>
    Public Property MovimientoActivado As Boolean
        Get
            Return _MovimientoActivado
        End Get
        Set(lvalor As Boolean)
            _MovimientoActivado = lvalor

            If lvalor = True Then
                lbl_SelMovimiento.Text = "ACTIVADO"
            Else
                lbl_SelMovimiento.Text = "DESACTIVADO"
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting this does not raise ColorActivadoChanged; only a click on lbl_SelColor does.
    ''' </summary>
    Public Property ColorActivado As Boolean
        Get
            Return _ColorActivado
        End Get
        Set(lvalor As Boolean)
            _ColorActivado = lvalor
            If lvalor = True Then
                lbl_SelColor.Text = "ACTIVADO"
                EstadoBotonesElementos(True)
            Else
                lbl_SelColor.Text = "DESACTIVADO"
                EstadoBotonesElementos(False)
            End If

        End Set
    End Property
    Public Property MovimientoVisible As Boolean
        Get
            Return lbl_SelMovimiento.Visible
        End Get
        Set(value As Boolean)
            lbl_SelMovimiento.Visible = value
        End Set
    End Property
    Public Property ColorVisible As Boolean
        Get
            Return lbl_SelColor.Visible
        End Get
        Set(value As Boolean)
            lbl_SelColor.Visible = value
        End Set
    End Property
    Public Property FlechaIzqVisible As Boolean
        Get
            Return cmd_Izq.Visible
        End Get
        Set(value As Boolean)
            cmd_Izq.Visible = value
        End Set
    End Property
    Public Property FlechaDerVisible As Boolean
        Get
            Return cmd_Der.Visible
        End Get
        Set(value As Boolean)
            cmd_Der.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Reads Panel_1 only; the setter keeps all three pages equal, e.g. 3 rows give 33.3 % per row
    ''' and, with 2 columns, 6 items per page. Items already shown are not regrouped until
    ''' MostrarLista is called again.
    ''' </summary>
    Public Property NumFilasPanelInterno As Integer
        Get
            Return Panel_1.RowCount
        End Get
        Set(lvalor As Integer)
            Panel_1.RowCount = lvalor
            Panel_2.RowCount = lvalor
            Panel_3.RowCount = lvalor

            Dim lporcentaje As Single

            lporcentaje = 100 / lvalor

            AplicarTamañoFila(Panel_1, lporcentaje)
            AplicarTamañoFila(Panel_2, lporcentaje)
            AplicarTamañoFila(Panel_3, lporcentaje)

            _NumElementosPágina = lvalor * NumColumnasPanelInterno
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the row styles from scratch so none from an earlier count remain; the loop bound
    ''' reads Panel_1.RowCount, so Panel_1 must already hold the new count.
    ''' </summary>
    Private Sub AplicarTamañoFila(panel As TableLayoutPanel, numeroVar As Single)
        Do While panel.RowStyles.Count > 0
            panel.RowStyles.RemoveAt(0)
        Loop

        For i As Integer = 0 To NumFilasPanelInterno - 1
            panel.RowStyles.Add(New RowStyle(SizeType.Percent, numeroVar))
        Next
    End Sub
    ''' <summary>
    ''' Mirrors NumFilasPanelInterno for columns: e.g. 4 columns give 25 % each, and the page size
    ''' becomes columns times the current row count.
    ''' </summary>
    Public Property NumColumnasPanelInterno As Integer
        Get
            Return Panel_1.ColumnCount
        End Get
        Set(lvalor As Integer)
            Panel_1.ColumnCount = lvalor
            Panel_2.ColumnCount = lvalor
            Panel_3.ColumnCount = lvalor

            Dim lporcentaje As Single = 100 / lvalor

            AplicarTamañoColumna(Panel_1, lporcentaje)
            AplicarTamañoColumna(Panel_2, lporcentaje)
            AplicarTamañoColumna(Panel_3, lporcentaje)

            _NumElementosPágina = lvalor * NumFilasPanelInterno
        End Set
    End Property
    ''' <summary>
    ''' Same rebuild as AplicarTamañoFila but for columns; the count also comes from Panel_1.
    ''' </summary>
    Private Sub AplicarTamañoColumna(panel As TableLayoutPanel, numeroVar As Single)

        Do While panel.ColumnStyles.Count > 0
            panel.ColumnStyles.RemoveAt(0)
        Loop

        For i As Integer = 0 To NumColumnasPanelInterno - 1
            panel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, numeroVar))
        Next
    End Sub

    ''' <summary>
    ''' The toggle follows the label text, not the field; the property setter then writes the same
    ''' text again.
    ''' </summary>
    Private Sub lbl_SelMovimiento_Click(sender As Object, e As EventArgs) Handles lbl_SelMovimiento.Click
        If lbl_SelMovimiento.Text = "ACTIVADO" Then
            lbl_SelMovimiento.Text = "DESACTIVADO"
            MovimientoActivado = False
        Else
            lbl_SelMovimiento.Text = "ACTIVADO"
            MovimientoActivado = True
        End If
    End Sub

    ''' <summary>
    ''' Toggles the item buttons through ColorActivado, then notifies listeners with the label's own
    ''' sender and event args.
    ''' </summary>
    Private Sub lbl_SelColor_Click(sender As Object, e As EventArgs) Handles lbl_SelColor.Click
        If lbl_SelColor.Text = "ACTIVADO" Then
            lbl_SelColor.Text = "DESACTIVADO"
            ColorActivado = False
        Else
            lbl_SelColor.Text = "ACTIVADO"
            ColorActivado = True
        End If
        RaiseEvent ColorActivadoChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Applies to whatever controls each page holds at the moment, visible or not.
    ''' </summary>
    Private Sub EstadoBotonesElementos(autorizacion As Boolean)
        CambiarVisibilidadBotonesEnPanel(Panel_1, autorizacion)
        CambiarVisibilidadBotonesEnPanel(Panel_2, autorizacion)
        CambiarVisibilidadBotonesEnPanel(Panel_3, autorizacion)
    End Sub
    Private Sub CambiarVisibilidadBotonesEnPanel(panel As TableLayoutPanel, autorizacion As Boolean)
        ' Every control placed in a page must be an ObjetoPanel, or this cast throws.
        For Each control As Control In panel.Controls
            CType(control, ObjetoPanel).MostrarBoton = autorizacion
        Next
    End Sub

    ''' <summary>
    ''' In Windows Forms a control has one parent, so adding it here takes it out of any other page
    ''' that held it.
    ''' </summary>
    Private Sub PonerEnPanel(panel As TableLayoutPanel, objeto As Object)
        panel.Controls.Add(objeto)
    End Sub
    ''' <summary>
    ''' Clears the page, then copies at most one page of items starting at list index inicio,
    ''' stopping early at the end of the list; e.g. inicio 8 with 10 items and 4 per page adds items
    ''' 8 and 9 only.
    ''' </summary>
    Private Sub ListaAPanel(panel As TableLayoutPanel, inicio As Integer)
        Dim i As Integer = 0
        Dim j As Integer = inicio
        'Borrar elementos anteriores
        Do While panel.Controls.Count > 0
            panel.Controls.RemoveAt(0)
        Loop
        Do While i < _NumElementosPágina And j < _ListaVariable.Count
            PonerEnPanel(panel, _ListaVariable(j))
            j += 1
            i += 1
        Loop
    End Sub


    ''' <summary>
    ''' Splits the list into pages and fills the three panels: Panel_2 gets the first page, Panel_3
    ''' the second, and Panel_1 the last, so either arrow has content ready. Example with 10 items
    ''' at 4 per page: Panel_2 holds 0–3, Panel_3 holds 4–7, and the remainder 10 Mod 4 = 2 puts 8–9
    ''' in Panel_1; with 12 items the remainder is 0 and Panel_1 gets 8–11.
    ''' </summary>
    Public Sub MostrarLista(lista As List(Of Object))

        Dim longitud As Long = lista.Count

        _NumPaginas = longitud / _NumElementosPágina
        'Actualizar la lista
        _ListaVariable = lista
        Dim incremento As Long = 0

        ' Start again from Panel_2 at 0 with the other panels hidden.
        ConfigInicial()

        'Pagina panel 2
        ListaAPanel(Panel_2, incremento)
        ' Above one page, Panel_3 always gets the second page, while Panel_1 is filled only above
        ' two pages; with 1 to 2 pages, Panel_2 and Panel_3 simply alternate.
        If _NumPaginas > 1 Then
            'Pagina panel 3 (siguiente)
            incremento = _NumElementosPágina
            ListaAPanel(Panel_3, incremento)
            'Pagina panel 1(anterior)
            If _NumPaginas > 2 Then
                'Pagina final
                'ver el número de página final
                'mirar el resto, justo el total menos el resto
                Dim resto As Long = longitud Mod _NumElementosPágina
                If resto > 0 Then
                    incremento = longitud - resto
                Else
                    incremento = longitud - _NumElementosPágina
                End If
                ListaAPanel(Panel_1, incremento)
            End If
            ' Both arrows are shown or hidden here, overriding FlechaIzqVisible and
            ' FlechaDerVisible.
            cmd_Izq.Visible = True
            cmd_Der.Visible = True
        Else
            cmd_Izq.Visible = False
            cmd_Der.Visible = False
            Panel_1.Visible = False
            Panel_3.Visible = False
            Panel_2.Visible = True
            Panel_2.Left = 0

        End If
        ' The starting visible page covers indices 0 to its item count minus one, e.g. 0–3 for a
        ' full page of 4.
        _indiceElementosFinal = Panel_2.Controls.Count - 1
        _indiceElementosInicial = 0

    End Sub

    Private Sub cmd_Der_Click(sender As Object, e As EventArgs) Handles cmd_Der.Click
        SiguienteElemento()

    End Sub

    ''' <summary>
    ''' Runs after _PaginaActual already points at the new page, so the count is of the page now
    ''' visible. With 10 items at 4 per page the indices go 0–3, 4–7, 8–9, then wrap back to 0–3.
    ''' Above three pages, the panel ahead is refilled with the following items.
    ''' </summary>
    Private Sub SiguienteElementoMovimiento()
        If _NumPaginas <= 1 Then Exit Sub

        _indiceElementosInicial = _indiceElementosFinal + 1
        _indiceElementosFinal = _indiceElementosFinal + NumeroElementosPanelVisible()
        If _indiceElementosInicial > (_ListaVariable.Count - 1) Then
            _indiceElementosInicial = 0
            _indiceElementosFinal = NumeroElementosPanelVisible() - 1
        End If

        If _NumPaginas > 3 Then
            PonerSiguienteElementoMovimiento()
        End If
    End Sub

    ''' <summary>
    ''' Gives the item count of the page on screen; the last page can hold fewer than a full page.
    ''' </summary>
    Private Function NumeroElementosPanelVisible() As Integer

        Select Case _PaginaActual
            Case 1
                Return Panel_1.Controls.Count
            Case 2
                Return Panel_2.Controls.Count
            Case 3
                Return Panel_3.Controls.Count
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Fills the panel that comes next in the cycle (after 1 comes 2, after 2 comes 3, after 3
    ''' comes 1), starting right after the last visible item, or at 0 after the last page. Example,
    ''' 20 items at 4 per page: moving to Panel_3 showing 4–7 refills Panel_1 with 8–11.
    ''' </summary>
    Private Sub PonerSiguienteElementoMovimiento()
        Dim siguente As Integer = _indiceElementosFinal + 1
        If siguente > (_ListaVariable.Count - 1) Then
            siguente = 0
        End If

        Select Case _PaginaActual
            Case 1
                ListaAPanel(Panel_2, siguente)
            Case 2
                ListaAPanel(Panel_3, siguente)
            Case 3
                ListaAPanel(Panel_1, siguente)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the panel before the current one in the cycle (before 1 comes 3, before 2 comes 1,
    ''' before 3 comes 2) with the page before the visible one. If that start is negative it wraps
    ''' to the last page: 18 items at 4 per page give remainder 2, so the start is 16.
    ''' </summary>
    Private Sub PonerAnteriorElementoMovimiento()
        Dim siguente As Integer = _indiceElementosInicial - _NumElementosPágina

        If siguente < 0 Then
            Dim resto As Integer
            Dim numelementos As Long = _ListaVariable.Count
            resto = numelementos Mod _NumElementosPágina
            If resto > 0 Then
                siguente = numelementos - resto
            Else
                siguente = numelementos - _NumElementosPágina
            End If

        End If

        Select Case _PaginaActual
            Case 1
                ListaAPanel(Panel_3, siguente)
            Case 2
                ListaAPanel(Panel_1, siguente)
            Case 3
                ListaAPanel(Panel_2, siguente)
        End Select

    End Sub


    ''' <summary>
    ''' Puts Panel_2 on screen at x 0, Panel_1 one width to the left and Panel_3 at the container's
    ''' right edge, sizes all three to the container and hides the side pages.
    ''' </summary>
    Private Sub ConfigInicial()
        'La inicial es la 2
        Panel_1.Top = 0
        Panel_2.Top = 0
        Panel_3.Top = 0
        Panel_1.Left = -Panel_1.Width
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
        _PaginaActual = 2

    End Sub

    Private Sub cmd_Izq_Click(sender As Object, e As EventArgs) Handles cmd_Izq.Click
        AnteriorElemento()

    End Sub

    ''' <summary>
    ''' Mirror of SiguienteElementoMovimiento for going back. From index 0 it wraps to the last
    ''' page, with its start taken from that page's real item count: 18 items at 4 per page show
    ''' 16–17. Otherwise the new last index is one before the old first.
    ''' </summary>
    Private Sub AnteriorElementoMovimiento2()
        'SOLO SE HACE CUANDO _NumPaginas > 1
        If _NumPaginas <= 1 Then Exit Sub

        If _indiceElementosInicial = 0 Then
            _indiceElementosFinal = _ListaVariable.Count - 1
            _indiceElementosInicial = _indiceElementosFinal - NumeroElementosPanelVisible() + 1
        Else
            _indiceElementosFinal = _indiceElementosInicial - 1
            _indiceElementosInicial = _indiceElementosFinal - NumeroElementosPanelVisible() + 1
        End If

        If _NumPaginas > 3 Then
            PonerAnteriorElementoMovimiento()
        End If
    End Sub

    ''' <summary>
    ''' Clicks are ignored while a slide is running, so the page and indices cannot change
    ''' mid-slide. With animation the next page is placed at the right edge and tmrMovDerecha
    ''' finishes the switch; without it the pages swap now and the indices are updated here.
    ''' </summary>
    Private Sub SiguienteElemento()
        If tmrMovDerecha.Enabled Or tmrMovIzquierda.Enabled Then Exit Sub

        ' Above two pages, all three panels rotate 1→2→3→1; the page not involved in the slide is
        ' hidden.
        If _NumPaginas > 2 Then
            Select Case _PaginaActual
                Case 1
                    'solo necesito el de la derecha
                    If MovimientoActivado = True Then
                        Panel_3.Visible = False
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_1.Visible = False
                        _PaginaActual = 2
                    End If
                Case 2
                    If MovimientoActivado = True Then
                        Panel_1.Visible = False
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _PaginaActual = 3
                    End If
                Case 3
                    If MovimientoActivado = True Then
                        Panel_2.Visible = False
                        Panel_1.Left = panelMovimiento.Width
                        Panel_1.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_3.Visible = False
                        _PaginaActual = 1
                    End If
            End Select
        ElseIf _NumPaginas > 1 Then
            Panel_1.Visible = False
            Select Case _PaginaActual
                Case 2
                    If MovimientoActivado = True Then
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _PaginaActual = 3
                    End If
                Case 3
                    If MovimientoActivado = True Then
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _PaginaActual = 2
                    End If
            End Select
        End If

        If MovimientoActivado = False Then
            SiguienteElementoMovimiento()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of SiguienteElemento: the incoming page starts one width to the left, and
    ''' tmrMovIzquierda slides both pages right.
    ''' </summary>
    Private Sub AnteriorElemento()
        If tmrMovDerecha.Enabled Or tmrMovIzquierda.Enabled Then Exit Sub
        If _NumPaginas > 2 Then
            Select Case _PaginaActual
                Case 1
                    If MovimientoActivado = True Then
                        Panel_2.Visible = False
                        Panel_3.Left = -Panel_3.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_1.Visible = False
                        _PaginaActual = 3
                    End If
                Case 2
                    If MovimientoActivado = True Then
                        Panel_3.Visible = False
                        Panel_1.Left = -Panel_1.Width

                        Panel_1.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_2.Visible = False
                        _PaginaActual = 1
                    End If
                Case 3
                    If MovimientoActivado = True Then
                        Panel_1.Visible = False
                        Panel_2.Left = -Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _PaginaActual = 2
                    End If
            End Select
        ElseIf _NumPaginas > 1 Then
            Panel_1.Visible = False
            Select Case _PaginaActual
                Case 2
                    If MovimientoActivado = True Then
                        ' Panel_1's width serves here because all three pages are kept the same
                        ' width.
                        Panel_3.Left = -Panel_1.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _PaginaActual = 3
                    End If
                Case 3
                    If MovimientoActivado = True Then
                        Panel_2.Left = -Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _PaginaActual = 2
                    End If
            End Select
        End If

        If MovimientoActivado = False Then
            AnteriorElementoMovimiento2()
        End If

    End Sub

    ''' <summary>
    ''' Each tick moves the outgoing and incoming pages 10 pixels left, so a 400-pixel container
    ''' needs 40 ticks. When the incoming page reaches x 0 it is snapped there, the timer stops and
    ''' the page number changes. Only then are the indices updated and the panel ahead refilled.
    ''' </summary>
    Private Sub tmrMovDerecha_Tick(sender As Object, e As EventArgs) Handles tmrMovDerecha.Tick
        Dim melto As Boolean = False

        If _NumPaginas > 2 Then
            Select Case _PaginaActual
                Case 1
                    Panel_1.Left = Panel_1.Left - 10
                    Panel_2.Left = Panel_2.Left - 10
                    If Panel_2.Left <= 0 Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        _PaginaActual = 2
                        melto = True
                    End If
                Case 2
                    Panel_2.Left = Panel_2.Left - 10
                    Panel_3.Left = Panel_3.Left - 10
                    If Panel_3.Left <= 0 Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        _PaginaActual = 3
                        melto = True
                    End If
                Case 3
                    Panel_3.Left = Panel_3.Left - 10
                    Panel_1.Left = Panel_1.Left - 10
                    If Panel_1.Left <= 0 Then
                        Panel_1.Left = 0
                        tmrMovDerecha.Enabled = False
                        _PaginaActual = 1
                        melto = True
                    End If
            End Select
        ElseIf _NumPaginas > 1 Then
            Panel_2.Left = Panel_2.Left - 10
            Panel_3.Left = Panel_3.Left - 10
            Select Case _PaginaActual
                Case 2
                    If Panel_3.Left <= 0 Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        _PaginaActual = 3
                        melto = True
                    End If
                Case 3
                    If Panel_2.Left <= 0 Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        _PaginaActual = 2
                        melto = True
                    End If
            End Select
        End If

        If melto = True Then
            SiguienteElementoMovimiento()
        End If


    End Sub

    ''' <summary>
    ''' Mirror of tmrMovDerecha_Tick: pages move 10 pixels right per tick until the incoming one
    ''' reaches x 0, then the previous page is prepared.
    ''' </summary>
    Private Sub tmrMovIzquierda_Tick(sender As Object, e As EventArgs) Handles tmrMovIzquierda.Tick
        Dim melto As Boolean = False

        If _NumPaginas > 2 Then
            Select Case _PaginaActual
                Case 1
                    Panel_1.Left = Panel_1.Left + 10
                    Panel_3.Left = Panel_3.Left + 10
                    If Panel_3.Left >= 0 Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _PaginaActual = 3
                        melto = True
                    End If
                Case 2
                    Panel_2.Left = Panel_2.Left + 10
                    Panel_1.Left = Panel_1.Left + 10

                    If Panel_1.Left >= 0 Then
                        Panel_1.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _PaginaActual = 1
                        melto = True
                    End If
                Case 3
                    Panel_3.Left = Panel_3.Left + 10
                    Panel_2.Left = Panel_2.Left + 10
                    If Panel_2.Left >= 0 Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _PaginaActual = 2
                        melto = True
                    End If
            End Select
        ElseIf _NumPaginas > 1 Then
            Panel_3.Left = Panel_3.Left + 10
            Panel_2.Left = Panel_2.Left + 10
            Select Case _PaginaActual
                Case 2
                    If Panel_3.Left >= 0 Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _PaginaActual = 3
                        melto = True
                    End If
                Case 3
                    If Panel_2.Left >= 0 Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _PaginaActual = 2
                        melto = True
                    End If
            End Select
        End If
        If melto = True Then
            AnteriorElementoMovimiento2()
        End If


    End Sub

    ''' <summary>
    ''' Keeps every page the size of the container; positions are not changed here, so an off-screen
    ''' page keeps its old Left.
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
