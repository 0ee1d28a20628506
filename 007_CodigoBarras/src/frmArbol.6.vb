' Loads a category tree from an OLE DB database into trvEnlaces and shows the question text and
' client answer for whichever node the user selects. LoadCategories derives a match count, query
' strings, an answer column and an answer type from _code and _categoryCode, then fills _dataSet.
' BuildTreeNodes walks that data set recursively, putting a Categoria in each node's Tag, and the
' selection handler reads that Tag to run two lookups that share one SQL shape. Searching removes
' short words and listed words from the input, reloads the data and rebuilds the tree from parent
' id 0.
Imports System.Data.OleDb
Imports BarcodeApp

Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

    Private Sub LoadCategories()

        ' The checks run in order and the first match wins, so a code containing both strings gets
        ' 3, not 2.
        If _code.ToUpper.Contains(StringTable.ReadString(13165)) Then
            _matchCount = 3
        ElseIf _code.ToUpper.Contains(StringTable.ReadString(232)) Then
            _matchCount = 2
        Else
            _matchCount = 1
        End If

        Dim conexion As OleDbConnection

        ' A _categoryCode outside 1 to 5 leaves _messageOne, _messageThree and _answerColumn
        ' holding whatever values they already had.
        Select Case _categoryCode
            Case 1
                _messageOne = StringTable.ReadString(13176)
                _messageThree = StringTable.ReadString(13213)
                Me._answerColumn = StringTable.ReadString(13248)
                ' Only category 1 sets _answerType. Other categories, and codes not listed here,
                ' keep the previous _answerType, which still goes into the query below.
                Select Case _code.ToUpper
                    Case StringTable.ReadString(232), StringTable.ReadString(316), StringTable.ReadString(4436), StringTable.ReadString(462), StringTable.ReadString(489), StringTable.ReadString(11167), StringTable.ReadString(11225), StringTable.ReadString(11370), StringTable.ReadString(11339), StringTable.ReadString(11447)
                        Me._answerType = 1
                    Case StringTable.ReadString(239), StringTable.ReadString(341), StringTable.ReadString(422), StringTable.ReadString(11053), StringTable.ReadString(11078), StringTable.ReadString(11196), StringTable.ReadString(11287), StringTable.ReadString(11401)
                        Me._answerType = 3
                    Case StringTable.ReadString(266), StringTable.ReadString(293), StringTable.ReadString(399), StringTable.ReadString(11030), StringTable.ReadString(11109), StringTable.ReadString(11140), StringTable.ReadString(11260), StringTable.ReadString(11430), StringTable.ReadString(11312)
                        Me._answerType = 2
                End Select
            Case 2
                _messageOne = StringTable.ReadString(13283)
                _messageThree = StringTable.ReadString(13324)
                Me._answerColumn = StringTable.ReadString(13363)
            Case 3
                _messageOne = StringTable.ReadString(13402)
                _messageThree = StringTable.ReadString(13443)
                Me._answerColumn = StringTable.ReadString(13482)
            Case 4
                _messageOne = StringTable.ReadString(13521)
                _messageThree = StringTable.ReadString(13562)
                Me._answerColumn = StringTable.ReadString(13601)
            Case 5
                _messageOne = StringTable.ReadString(13640)
                _messageThree = StringTable.ReadString(13681)
                Me._answerColumn = StringTable.ReadString(13720)
        End Select

        conexion = Nothing
        ' If the connection cannot be opened, _dataSet is left as it was and no error reaches the
        ' caller.
        If AbrirConexionNuevo(conexion) Then
            ' The query is built by concatenating _messageOne, _answerType and _matchCount into
            ' the fixed table strings.
            Dim comando As String = StringTable.ReadString(13759) + _messageOne + StringTable.ReadString(14371) + CStr(Me._answerType) + StringTable.ReadString(14420) + CStr(Me._matchCount) + StringTable.ReadString(14489)
            Dim adaptador As New OleDb.OleDbDataAdapter(comando, conexion)
            _dataSet = New DataSet(StringTable.ReadString(14590))
            _dataSet.Reset()
            adaptador.Fill(_dataSet, StringTable.ReadString(14615))
            conexion.Close()
        End If
    End Sub

    ''' <summary>
    ''' Depth-first build. Each row whose filter column equals idPadre becomes a node under
    ''' nodoPadre, or a root node when nodoPadre is Nothing. Its children are then added by
    ''' recursing with the row's value from the column passed first to Categoria. The recursion is
    ''' as deep as the parent chain in the data.
    ''' </summary>
    Private Sub BuildTreeNodes(ByVal idPadre As Integer, ByVal nodoPadre As TreeNode)

        Dim vista As System.Data.DataView = New DataView(_dataSet.Tables(StringTable.ReadString(14615)))
        ' The filter text is the column name, then the operator string, then idPadre. With idPadre
        ' 0, only rows whose column holds 0 are kept.
        vista.RowFilter = _dataSet.Tables(StringTable.ReadString(14615)).Columns(StringTable.ReadString(14636)).ColumnName & StringTable.ReadString(14669) & idPadre.ToString

        For Each fila As System.Data.DataRowView In vista

            ' A database null in either optional column becomes -1, so Categoria always receives
            ' an integer.
            Dim Respuesta As Integer = -1
            If Not IsDBNull(fila.Item(StringTable.ReadString(14676))) Then Respuesta = Integer.Parse(fila.Item(StringTable.ReadString(14676)).ToString)
            Dim Cliente As Integer = -1
            If Not IsDBNull(fila.Item(StringTable.ReadString(14691))) Then Cliente = Integer.Parse(fila.Item(StringTable.ReadString(14691)).ToString)

            Dim nodo As TreeNode = New TreeNode
            nodo.Text = fila.Item(StringTable.ReadString(14706)).ToString.Trim
            nodo.Name = fila.Item(StringTable.ReadString(14706)).ToString.Trim
            ' The other four columns go through Integer.Parse directly, so a null or non-numeric
            ' value there throws.
            nodo.Tag = New Categoria(Integer.Parse(fila.Item(StringTable.ReadString(14729)).ToString), Integer.Parse(fila.Item(StringTable.ReadString(14636)).ToString), fila.Item(StringTable.ReadString(14706)).ToString.Trim, Integer.Parse(fila.Item(StringTable.ReadString(14752)).ToString), Integer.Parse(fila.Item(StringTable.ReadString(14769)).ToString), Respuesta, Cliente)

            If nodoPadre Is Nothing Then
                trvEnlaces.Nodes.Add(nodo)
            Else
                nodoPadre.Nodes.Add(nodo)
            End If
            BuildTreeNodes(Integer.Parse(fila.Item(StringTable.ReadString(14729)).ToString), nodo)

        Next

    End Sub
    ''' <summary>
    ''' Returns True only if Open succeeds. On failure the exception is swallowed and conexion still
    ''' refers to an unopened connection. Each caller checks the result and closes the connection
    ''' itself after filling.
    ''' </summary>
    Public Function AbrirConexionNuevo(ByRef conexion As OleDbConnection) As Boolean
        Dim cadenaconexion As String = StringTable.ReadString(14792)
        conexion = New OleDb.OleDbConnection(cadenaconexion)
        Dim resultado As Boolean = True

        Try
            conexion.Open()
        Catch ex As Exception
            resultado = False
        End Try

        Return resultado

    End Function

    Private Sub OnTreeNodeSelected(sender As Object, e As TreeViewEventArgs) Handles trvEnlaces.AfterSelect
        ' While _isActive is True the selection is ignored. The flag is reset at the end either
        ' way, so it suppresses only one AfterSelect.
        If Not _isActive Then
            ClearAnswers()

            ' This cast relies on every node's Tag holding a Categoria, which BuildTreeNodes
            ' guarantees.
            Dim misDatos As Categoria = CType(e.Node.Tag, Categoria)
            txtRespuestaTexto.Tag = misDatos.idTexto
            ' Reading state is cleared and the timer stopped first. The timer restarts only when
            ' the node has a text id greater than 0.
            LocucionVozTextoLectura.TextoAudio = ""
            _audioText = ""
            _clickCount = 0
            tmrLectura.Enabled = False
            If misDatos.idTexto > 0 Then
                _audioText = GetQuestionText(misDatos.idTexto)
                LocucionVozTextoLectura.TextoAudio = _audioText
                _clickCount = 0
                tmrLectura.Enabled = True
            Else
                txtRespuestaTexto.Text = ""
            End If
            lblPregunta.Text = e.Node.Text
            ' idRespuesta is -1 when the column was null, and the query then simply uses -1.
            txtRespuestaCliente.Text = GetClientAnswer(misDatos.idRespuesta)
            ' A non-empty answer is shown in dark red and an empty one in black.
            If txtRespuestaCliente.Text.Length > 0 Then
                txtRespuestaCliente.ForeColor = Color.DarkRed
            Else
                txtRespuestaCliente.ForeColor = Color.Black
            End If
        End If
        _isActive = False
    End Sub

    ''' <summary>
    ''' Builds the same SQL shape as GetQuestionText but takes its table string from _messageThree.
    ''' It concatenates the fixed column from every returned row in read order. Returns an empty
    ''' string when the connection fails or no rows match.
    ''' </summary>
    Private Function GetClientAnswer(ByVal idTexto As Long) As String

        Dim resultado As String = ""
        Dim conexion As OleDbConnection = Nothing

        If AbrirConexionNuevo(conexion) Then
            Dim sql As String = StringTable.ReadString(15164) & _messageThree & StringTable.ReadString(15179) & _messageThree & StringTable.ReadString(15212) & _messageThree & StringTable.ReadString(15251) & _messageThree & StringTable.ReadString(15280) & idTexto
            sql = sql & StringTable.ReadString(15315) & _messageThree & StringTable.ReadString(15336)
            Dim adaptador As New OleDb.OleDbDataAdapter(sql, conexion)
            Dim textos As New DataTable

            adaptador.Fill(textos)
            conexion.Close()
            Dim cursor As DataTableReader = textos.CreateDataReader
            While cursor.Read
                resultado = resultado & cursor(StringTable.ReadString(15359))
            End While
            cursor.Close()
        End If

        Return resultado

    End Function

    ''' <summary>
    ''' The table string is fixed here, unlike GetClientAnswer, which takes its table from the
    ''' current category.
    ''' </summary>
    Private Function GetQuestionText(ByVal idTexto As Long) As String

        Dim tblTextos As String = StringTable.ReadString(15378)
        Dim resultado As String = ""
        Dim conexion As OleDbConnection = Nothing

        If AbrirConexionNuevo(conexion) Then
            Dim sql As String = StringTable.ReadString(15164) & tblTextos & StringTable.ReadString(15179) & tblTextos & StringTable.ReadString(15212) & tblTextos & StringTable.ReadString(15251) & tblTextos & StringTable.ReadString(15280) & idTexto
            sql = sql & StringTable.ReadString(15315) & tblTextos & StringTable.ReadString(15336)
            Dim adaptador As New OleDb.OleDbDataAdapter(sql, conexion)
            Dim textos As New DataTable

            adaptador.Fill(textos)
            conexion.Close()
            Dim cursor As DataTableReader = textos.CreateDataReader
            While cursor.Read
                resultado = resultado & cursor(StringTable.ReadString(15359))
            End While
            cursor.Close()
        End If

        Return resultado

    End Function

    ''' <summary>
    ''' Does nothing when the box is empty. Otherwise the order is: filter the words, run
    ''' BuscarTablaArbol on the lower-cased trimmed result, clear the tree, LoadDataSet, then
    ''' rebuild from root id 0.
    ''' </summary>
    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        If txtBuscar.Text.Length > 0 Then
            pgBuscar.Value = 0
            pgBuscar.Visible = True
            pgBuscar.Refresh()
            ClearAnswers()

            Dim cadena As String = QuitarArticulosYDeterminantes(txtBuscar.Text)

            BuscarTablaArbol(cadena.ToLower.Trim)

            trvEnlaces.Nodes.Clear()

            LoadDataSet()
            BuildTreeNodes(0, Nothing)

            If trvEnlaces.Nodes.Count > 0 Then
                lblNoEncontrado.Visible = False
                trvEnlaces.ExpandAll()
            Else
                ' The message quotes the text exactly as typed, not the filtered string that was
                ' searched.
                lblNoEncontrado.Text = StringTable.ReadString(15413) & txtBuscar.Text & StringTable.ReadString(15458)
                lblNoEncontrado.Visible = True
            End If

            pgBuscar.Visible = False

            PanelTeclado.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps only words longer than three characters that are not in Articulos, comparing in lower
    ''' case, and joins the kept words with the separator string. For example, "ab cdef" keeps only
    ''' "cdef". Because the split is on single spaces, repeated spaces produce empty entries, and
    ''' the length test drops them.
    ''' </summary>
    Public Function QuitarArticulosYDeterminantes(ByVal cadena As String) As String
        Dim Articulos() As String = {StringTable.ReadString(15664), StringTable.ReadString(15669), StringTable.ReadString(15674), StringTable.ReadString(15681), StringTable.ReadString(15688), StringTable.ReadString(15693), StringTable.ReadString(15700), StringTable.ReadString(15709), StringTable.ReadString(15718), StringTable.ReadString(15727), StringTable.ReadString(15736), StringTable.ReadString(15747), StringTable.ReadString(15758), StringTable.ReadString(15765), StringTable.ReadString(15772), StringTable.ReadString(15781), StringTable.ReadString(15790), StringTable.ReadString(15801), StringTable.ReadString(15816), StringTable.ReadString(15833)}
        Dim resultado As String
        Dim palabras() As String = cadena.Split(" "c)
        Dim palabrasFinales As List(Of String) = New List(Of String)

        For Each palabra As String In palabras
            If palabra.Length > 3 And Not Articulos.Contains(palabra.ToLower) Then
                palabrasFinales.Add(palabra)
            End If
        Next
        resultado = String.Join(StringTable.ReadString(2888), palabrasFinales)
        Return resultado
    End Function

End Class
