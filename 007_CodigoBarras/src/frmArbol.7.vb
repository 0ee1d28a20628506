' Searches help items in a database, filters the form's tree by text, and drives the on-screen
' keyboard, the reading timer and the help buttons. BuscarTablaArbol empties the work table named
' by hverArbol_Nueva, selects source rows (table named by _messageOne) whose keywords or
' description contain every typed word, and copies them in, using ExisteNodoPadre to avoid repeats
' and GuardarPadreTablaArbol to copy a row by id. FilterTree and FilterNode share the _nodeHistory
' list: a first pass collects matches, then the tree is rebuilt from them and a second pass prunes
' non-matching leaves. Each database method opens and closes its own connection through
' AbrirConexionNuevo.
Imports System.Data.OleDb

Partial Public Class frmArbol
    Inherits Form

    ''' <summary>
    ''' Nothing happens when the connection cannot be opened; otherwise the work table ends up
    ''' holding one row per matching source row.
    ''' </summary>
    Public Sub BuscarTablaArbol(texto As String)

        Dim ConexionBD As ConexionBD = Nothing
        Dim ConexionGlobal As OleDbConnection = Nothing

        If AbrirConexionNuevo(ConexionGlobal) = True Then

            ConexionBD = New ConexionBD(ConexionGlobal)

            Dim Consulta As String

            ' Emptying the work table first keeps rows from an earlier search out of this one.
            Dim id = ConexionBD.GrabacionBD("DELETE FROM " + hverArbol_Nueva)

            Consulta = "SELECT * from " + _messageOne + " WHERE idTipoBD = " & _answerType
            Consulta += " AND idInstitucion = " & _matchCount & " AND "


            ' Consecutive spaces give an empty word, whose clause becomes like '%%' and matches
            ' any non-null value.
            Dim buscarPalabras As String() = texto.Split(" ")

            ' Every word must match in either column, e.g. "caja roja" gives "( palabrasClaves
            ' like '%caja%' OR Descripcion like '%caja%' ) AND ( ... '%roja%' ... )"; quotes are
            ' doubled so a word with an apostrophe stays inside its literal.
            Dim buscarTodasPalabras As String = String.Join(" AND ", buscarPalabras.Select(Function(palabra) "( palabrasClaves like '%" + palabra.Replace("'", "''") + "%' OR Descripcion like '%" + palabra.Replace("'", "''") + "%' )"))


            Consulta += buscarTodasPalabras


            Dim DRBusqueda As DataTableReader = ConexionBD.ConsultaBD_DataTableReader(Consulta)
            ' The loop runs on the UI thread, so Refresh is called to repaint the bar; it steps 10
            ' per row and wraps to 0 on reaching 100.
            While DRBusqueda.Read
                pgBuscar.Refresh()

                pgBuscar.Value += 10
                If pgBuscar.Value >= 100 Then
                    pgBuscar.Value = 0
                End If

                Dim idItem As Integer = DRBusqueda.Item("idItem")
                Dim idPadre As Integer = DRBusqueda.Item("idItemPadre")
                Dim Descripcion As String = DRBusqueda.Item("Descripcion")
                ' A DBNull type or order is stored as -1 in the work table.
                Dim idTipo As Integer = IIf(IsDBNull(DRBusqueda.Item("idTipo")), -1, DRBusqueda.Item("idTipo"))
                Dim idOrden As Integer = IIf(IsDBNull(DRBusqueda.Item("idOrden")), -1, DRBusqueda.Item("idOrden"))

                ' nivel is written as 1 for every row.
                Dim Insert As String = "INSERT INTO " + hverArbol_Nueva + " (idPadre,idItem,Descripcion,nivel,idTipoNuevo,idOrden) VALUES (" + idPadre.ToString + "," + idItem.ToString + ",'" + Descripcion.Replace("'", "''") + "'," & 1 & "," & idTipo & "," & idOrden & ")"

                ''IF EXISTE EL NODO PADRE
                If ExisteNodoPadre(idPadre) = False Then
                    ' The matched row is inserted here only when no row with its parent's id is in
                    ' the work table yet.
                    Dim idNuevo = ConexionBD.GrabacionBD(Insert)
                End If

                ' Either branch leaves the item in the work table: if parent 5 is absent, the
                ' insert above runs and the check below finds the item; if parent 5 is present,
                ' the insert is skipped and GuardarPadreTablaArbol copies the item from the source
                ' by its id. Ids of zero or below skip this step.
                If idItem > 0 Then
                    If ExisteNodoPadre(idItem) = False Then
                        GuardarPadreTablaArbol(idItem)
                    End If
                End If

            End While
            DRBusqueda.Close()
            ConexionGlobal.Close()
        End If
    End Sub


    ''' <summary>
    ''' Returns True when the work table holds a row whose idItem equals the argument; it also
    ''' returns False when the connection cannot be opened.
    ''' </summary>
    Public Function ExisteNodoPadre(idPadre As Integer) As Boolean
        ExisteNodoPadre = False

        Dim ConexionBD As ConexionBD = Nothing
        Dim ConexionGlobal As OleDbConnection = Nothing

        If AbrirConexionNuevo(ConexionGlobal) = True Then

            ConexionBD = New ConexionBD(ConexionGlobal)

            Dim Consulta As String


            Consulta = "SELECT * from " + hverArbol_Nueva + " WHERE idItem = " & idPadre

            Dim DRBusqueda As DataTableReader = ConexionBD.ConsultaBD_DataTableReader(Consulta)
            If DRBusqueda.Read Then
                '' RETORNAMOS QUE SI EXISTE
                ExisteNodoPadre = True

            End If
            ConexionGlobal.Close()
        End If
    End Function

    ''' <summary>
    ''' Copies the source row with the given id into the work table, keeping its own parent id; when
    ''' no source row has that id nothing is inserted.
    ''' </summary>
    Public Sub GuardarPadreTablaArbol(idPadre As Integer)

        Dim ConexionBD As ConexionBD = Nothing
        Dim ConexionGlobal As OleDbConnection = Nothing

        If AbrirConexionNuevo(ConexionGlobal) = True Then

            ConexionBD = New ConexionBD(ConexionGlobal)
            Dim Consulta As String = "SELECT * from " + _messageOne + " WHERE idItem = " & idPadre

            Dim DRBusqueda As DataTableReader = ConexionBD.ConsultaBD_DataTableReader(Consulta)
            If DRBusqueda.Read Then
                Dim idItem As Integer = DRBusqueda.Item("idItem")
                Dim idPadre2 As Integer = DRBusqueda.Item("idItemPadre")
                Dim Descripcion As String = DRBusqueda.Item("Descripcion")
                Dim idTipo As Integer = IIf(IsDBNull(DRBusqueda.Item("idTipo")), -1, DRBusqueda.Item("idTipo"))
                Dim idOrden As Integer = IIf(IsDBNull(DRBusqueda.Item("idOrden")), -1, DRBusqueda.Item("idOrden"))


                Dim Insert As String = "INSERT INTO " + hverArbol_Nueva + " (idPadre,idItem,Descripcion,nivel,idTipoNuevo,idOrden) VALUES (" + idPadre2.ToString + "," + idItem.ToString + ",'" + Descripcion.Replace("'", "''") + "'," & 1 & "," & idTipo & "," & idOrden & ")"

                Dim idGardar = ConexionBD.GrabacionBD(Insert)

                If idItem > 0 Then

                    ' Right after the insert this check normally finds the row, so the call below
                    ' repeats only when the row is still missing.
                    If ExisteNodoPadre(idItem) = False Then
                        GuardarPadreTablaArbol(idItem)
                    End If
                End If


            End If
            DRBusqueda.Close()
            ConexionGlobal.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads every help item for the current _answerType and _matchCount into the table "Enlaces"
    ''' of a new _dataSet.
    ''' </summary>
    Private Sub LoadDataSet()

        Dim ConexionBD As OleDbConnection = Nothing

        If AbrirConexionNuevo(ConexionBD) = True Then

            Dim Consulta As String
            Consulta = "SELECT * from AyudaItems WHERE idTipoBD = " & _answerType
            ' Ordering by parent and then idOrden keeps siblings together and in display order.
            Consulta += " AND idInstitucion = " & _matchCount & " order by idItemPadre,idOrden"

            Dim DA As OleDbDataAdapter
            DA = New OleDbDataAdapter(Consulta, ConexionBD)

            _dataSet = New DataSet("Enlaces")

            _dataSet.Reset()
            DA.Fill(_dataSet, "Enlaces")
            ConexionBD.Close()


        End If

    End Sub

    ''' <summary>
    ''' Matching compares the lowercased description with textoBuscar as passed, so it ignores case
    ''' only if textoBuscar is already lower case.
    ''' </summary>
    Private Sub FilterTree(textoBuscar As String)
        _nodeHistory.Clear()

        For Each nodoPadre As TreeNode In trvEnlaces.Nodes


            If Not nodoPadre Is Nothing Then

                Dim categoria As Categoria = nodoPadre.Tag
                If categoria.Descripcion.ToLower.Contains(textoBuscar) Then
                    _nodeHistory.Add(nodoPadre)
                End If

                FilterNode(nodoPadre, textoBuscar, False)

            End If

        Next


        ''LIMPIAMOS EL TREE PARA GUARDALOS
        trvEnlaces.Nodes.Clear()


        ''ahora escemos los encontrados
        For Each noder As TreeNode In _nodeHistory
            ' Find searches all levels by Name, so a collected node that is already present as a
            ' descendant of one added earlier is not added again as a root.
            Dim encontrados() As TreeNode = trvEnlaces.Nodes.Find(noder.Name, True)
            If encontrados.Length = 0 Then
                Dim result = trvEnlaces.Nodes.Add(noder)
            End If
        Next

        ''Resaltamos los verdaderos
        For Each nodoPadre As TreeNode In trvEnlaces.Nodes


            If Not nodoPadre Is Nothing Then

                Dim categoria As Categoria = nodoPadre.Tag
                If categoria.Descripcion.ToLower.Contains(textoBuscar) Then
                    _nodeHistory.Add(nodoPadre)
                End If

                ' With True, FilterNode removes non-matching leaves instead of collecting nodes.
                FilterNode(nodoPadre, textoBuscar, True)

            End If

        Next


    End Sub

    ''' <summary>
    ''' With ResaltarHermanos False it collects matching nodes, plus the parent of each matching
    ''' child; with True it removes non-matching leaves. Leaves are tested before their children are
    ''' visited, so a non-matching node whose children are all pruned in this pass remains.
    ''' </summary>
    Private Sub FilterNode(nodoPadre As TreeNode, textoBuscar As String, ResaltarHermanos As Boolean)

        ''VERIFICAMOS SI EL PARENT ES EL QUE ESPERAMMOS
        Dim categoria As Categoria = nodoPadre.Tag
        If categoria.Descripcion.ToLower.Contains(textoBuscar) Then
            If ResaltarHermanos = False Then    '''still buscando
                _nodeHistory.Add(nodoPadre)
            End If
        Else
            If ResaltarHermanos = True Then   ''''OJO
                If nodoPadre.Nodes.Count = 0 Then
                    nodoPadre.Remove()
                End If

            End If

        End If
        If nodoPadre.Nodes.Count > 0 Then
            ' Iterating a snapshot array lets children be removed during the loop without changing
            ' the collection being walked.
            For Each nodo As TreeNode In nodoPadre.Nodes.Cast(Of TreeNode)().ToArray()


                If Not nodo Is Nothing Then

                    Dim categoriax As Categoria = nodo.Tag
                    If categoriax.Descripcion.ToLower.Contains(textoBuscar) Then
                        If ResaltarHermanos = False Then
                            ' A matching child records its parent, so one node can appear in
                            ' _nodeHistory several times; the Find check in FilterTree absorbs the
                            ' repeats.
                            _nodeHistory.Add(nodoPadre)
                        End If
                    Else
                        If ResaltarHermanos = True Then
                            If nodo.Nodes.Count = 0 Then
                                nodo.Remove()
                            End If
                        End If

                    End If

                    FilterNode(nodo, textoBuscar, ResaltarHermanos)
                End If

            Next
        End If
    End Sub


    Private Sub OnTextBoxEnter(sender As Object, e As EventArgs) Handles txtBuscar.GotFocus

        ' The focused box becomes the target the on-screen keyboard writes into.
        _hiddenTextBox = DirectCast(sender, TextBox)

        sender.BackColor = Color.Yellow
    End Sub

    Private Sub OnTextBoxLeave(sender As Object, e As EventArgs) Handles txtBuscar.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub OnSearchKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBuscar.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Enter in the search box runs the same search as clicking cmdBuscar.
            OnSearchClick(cmdBuscar, Nothing)
        End If
    End Sub

    Private Sub ClearAnswers()

        txtRespuestaCliente.Text = ""
        txtRespuestaTexto.Text = ""
        lblPregunta.Text = "Responda voz"

        lblNoEncontrado.Visible = False
    End Sub


    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub OnResetClick(sender As Object, e As EventArgs) Handles Button1.Click


        ClearAnswers()

        txtBuscar.Text = ""
        trvEnlaces.Nodes.Clear()
        ' Categories are reloaded before the tree is rebuilt from the beginning.
        LoadCategories()
        BuildTreeNodes(0, Nothing)


    End Sub

    Private Sub OnOpenAnswerClick(sender As Object, e As EventArgs) Handles Button2.Click
        If txtRespuestaCliente.Text.Length > 0 Then
            ' The answer text is handed to the shell, so a path or web address in it opens in its
            ' default handler.
            Process.Start(txtRespuestaCliente.Text)
        End If
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _instance = Nothing
    End Sub

    Private Sub OnOpenWebClick(sender As Object, e As EventArgs) Handles Button3.Click
        Dim url As String = "http://www.youtube.com/results?search_query="

        ' The pattern from GetCodePattern is appended to the search query and the shell opens the
        ' result in the default browser.
        url += GetCodePattern()
        System.Diagnostics.Process.Start(url)

    End Sub


    Private Sub OnNoOpClick(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub


    Private Sub OnFocusSearchBox(sender As Object, e As EventArgs) Handles Me.Activated


        txtBuscar.Focus()
    End Sub

    Private Sub OnProgressTick(sender As Object, e As EventArgs) Handles tmrBarra.Tick

        ' The bar cycles 0, 10, ... 100, 0 while the timer runs, so it moves without knowing real
        ' progress.
        If pgBuscar.Value >= 100 Then
            pgBuscar.Value = 0
        Else
            pgBuscar.Value += 10
        End If
    End Sub

    Private Sub OnReadingTimerTick(sender As Object, e As EventArgs) Handles tmrLectura.Tick

        ' One element of _audioText is appended per tick; for a four-element text, four ticks
        ' append and the fifth turns the timer off.
        If _clickCount <= _audioText.Length - 1 Then
            txtRespuestaTexto.AppendText(_audioText(_clickCount))
            _clickCount += 1
        Else
            tmrLectura.Enabled = False

        End If
    End Sub

    Private Sub OnPlaceholderEvent(sender As Object, e As EventArgs) Handles Button4.Click


    End Sub

    Private Sub OnToggleHighlightClick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        ' Swapping between two colours on each tick makes Button4 blink.
        If Button4.BackColor = _colorer.ObtenerColor_Resalto Then
            Button4.BackColor = _colorer.ObtenercolorFondoBoton
        Else
            Button4.BackColor = _colorer.ObtenerColor_Resalto
        End If

    End Sub


    Private Sub OnSpeedChanged(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        lblNumVelocidad.Text = TrackBar1.Value

        ' The slider value is the timer interval in milliseconds, so a larger value reads more
        ' slowly.
        tmrLectura.Interval = TrackBar1.Value
    End Sub

    Private Sub OnKeyboardButtonClick(sender As Object, e As EventArgs) Handles Button24.Click, Button25.Click, Button26.Click, Button27.Click, Button28.Click, Button32.Click, Button33.Click, Button11.Click, Button13.Click, Button10.Click, Button14.Click, Button9.Click, Button15.Click, Button16.Click, Button17.Click, Button21.Click, Button22.Click, Button34.Click, Button35.Click, Button36.Click, Button23.Click, Button29.Click, Button30.Click, Button31.Click, Button12.Click, Button8.Click, Button7.Click, Button19.Click, Button20.Click, Button37.Click

        EscribirTeclado(sender)

    End Sub

    ''' <summary>
    ''' The button's Tag holds either one character to type or a longer command name.
    ''' </summary>
    Public Sub EscribirTeclado(ByVal tecla As Object)
        Dim codigo As Integer

        If Not _hiddenTextBox Is Nothing Then

            ' When the whole text is selected, the next key replaces it instead of appending.
            If _hiddenTextBox.SelectionLength = _hiddenTextBox.Text.Length Then _hiddenTextBox.Text = ""

            _hiddenTextBox.SelectionStart = _hiddenTextBox.Text.Length

            With DirectCast(tecla, Button)

                ' Command tags map to key codes: "Supr1" to 8 (backspace), "EspaciuO" to 32
                ' (space), "BuscaR" to 13, which also runs the search and hides the keyboard.
                If .Tag.Length > 1 Then

                    If .Tag = "Supr1" Then
                        codigo = 8
                    ElseIf .Tag = "EspaciuO" Then
                        codigo = 32
                    ElseIf .Tag = "BuscaR" Then
                        codigo = 13

                        OnSearchClick(cmdBuscar, Nothing)
                        PanelTeclado.Visible = False
                    End If

                Else
                    ' A one-character tag types itself, e.g. "A" gives code 65.
                    codigo = Asc(CChar(.Tag))
                End If

                ' si el control text no es de sólo lectura
                On Error Resume Next
                If Not _hiddenTextBox.ReadOnly Then
                    ' Backspace removes the last character and does nothing on empty text.
                    If codigo = 8 And (Len(_hiddenTextBox.Text) > 0) Then
                        _hiddenTextBox.Text = _hiddenTextBox.Text.Substring(0, Len(_hiddenTextBox.Text) - 1)
                        ' si se ha presionado alguna tacla distinta a return que añada el texto
                    ElseIf (Not codigo = 8) And (Not codigo = 13) Then
                        _hiddenTextBox.Text = _hiddenTextBox.Text & Chr(codigo)
                    End If

                    ' txtBuscar is coloured yellow whichever box received the key.
                    txtBuscar.BackColor = Color.Yellow

                End If
                On Error GoTo 0
            End With
        End If
    End Sub
    Private Sub OnToggleKeyboardClick(sender As Object, e As EventArgs) Handles btnMostrarTeclado.Click
        If PanelTeclado.Visible = True Then
            PanelTeclado.Visible = False
        Else
            ' The keyboard panel is placed over the tree, which SetControlsVisible hides while the
            ' panel shows.
            PanelTeclado.Location = trvEnlaces.Location
            PanelTeclado.Visible = True
        End If
    End Sub


    Private Sub SetControlsVisible(visible As Boolean)
        Label2.Visible = visible
        lblPregunta.Visible = visible
        TrackBar1.Visible = visible

        lblNumVelocidad.Visible = visible
        txtRespuestaTexto.Visible = visible
        txtRespuestaCliente.Visible = visible

        Label14.Visible = visible
        Button2.Visible = visible

        trvEnlaces.Visible = visible
        Button3.Visible = visible

        LocucionVozTextoLectura.Visible = visible

    End Sub

    ''' <summary>
    ''' Runs on every visibility change of the keyboard panel, keeping the button caption in step
    ''' and hiding the answer controls and tree while the keyboard is shown.
    ''' </summary>
    Private Sub OnKeyboardLabelClick(sender As Object, e As EventArgs) Handles PanelTeclado.VisibleChanged

        If PanelTeclado.Visible = False Then
            btnMostrarTeclado.Text = "Mostrar teclado"
        Else
            btnMostrarTeclado.Text = "Ocultar teclado"
        End If

        SetControlsVisible(PanelTeclado.Visible = False)


    End Sub

    Private Sub OnOpenHelpClick(sender As Object, e As EventArgs) Handles Button5.Click

        Dim filenmeypath As String = "docs/digitacion.pdf"
        Dim ruta As String = "www.tutorial.example/videos/tutorial.pdf"
        ' The document path is started through the shell with the web address passed as its
        ' argument.
        Dim processInfo As New ProcessStartInfo(filenmeypath, ruta) With {
    .WindowStyle = ProcessWindowStyle.Normal
}
        Process.Start(processInfo)

    End Sub

    Private Sub OnOpenManualClick(sender As Object, e As EventArgs) Handles Button6.Click

        Dim filenmeypath As String = "docs/digitacion.pdf"
        Dim ruta As String = "www.tutorial.example/videos/ingresar_menu.mp4"
        ' Same launch as the help button, with a different web address as the argument.
        Dim processInfo As New ProcessStartInfo(filenmeypath, ruta) With {
    .WindowStyle = ProcessWindowStyle.Normal
}
        Process.Start(processInfo)
    End Sub


End Class
