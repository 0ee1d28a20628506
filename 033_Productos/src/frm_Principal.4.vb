' Builds the section touch panel of the main product form and handles its filter clicks, the
' paging buttons, key filters and the overlay for adding barcodes. LoadPanels turns each row of
' the section query into a button whose Valor holds a Seccion, plus one leading button whose Valor
' is the TextoBotonTodos object. It wires every button to FiltrarPorSeccion, which reads Valor
' back and asks _mainForm to filter grid_Productos. ShowNewCodePanel and HideNewCodePanel disable
' and re-enable the rest of the form around fr_NuevoCodigo, where typed codes are checked and
' added. Many control events reach ModoCambios through the same _canModify and _cambiosPermitidos
' guard.
Imports Utilidades

Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button colours follow a counter: pos = inicio Mod 19 picks a palette entry, and inicio grows
    ''' by IncrColores after every button, including buttons whose row supplies its own colour.
    ''' </summary>
    Private Sub LoadPanels()

        Dim inicio As Integer = NumInicioColores
        Dim l As New List(Of Object)
        Dim dr As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(s_sqlColores)

        ' The leading button stores the TextoBotonTodos object itself in Valor, so the filter
        ' handlers can recognise it with a reference test.
        objpanel_Secc = New PanelTactil.ObjetoPanel
        Dim pos As Integer = inicio Mod 19

        objpanel_Secc.VisibleLabel = CBool(NumVisibleLabel)
        objpanel_Secc.ColorBoton = GetColorByCode(pos)
        objpanel_Secc.AlineacionTextoLabel = AligTexto
        objpanel_Secc.ColorLetraLabel = lblTitulo.ForeColor
        objpanel_Secc.ColorMarcoBoton = _borderColor
        objpanel_Secc.ModoTamañoImagenPictureBox = SizeMode

        objpanel_Secc.FuenteTextoBoton = New Font(FuenteBoton, 10, FontStyle.Bold)
        objpanel_Secc.TextoBoton = TextoBotonTodos

        objpanel_Secc.Anchor = AnchorStyles.None
        objpanel_Secc.Valor = TextoBotonTodos

        AddHandler objpanel_Secc.ClickBoton, AddressOf FiltrarPorSeccion
        l.Add(objpanel_Secc)

        ' Example: with inicio 17 and a step of 3, the next palette position is 20 Mod 19 = 1,
        ' which is Khaki.
        inicio += IncrColores
        'Añadir resto de elementos: secciones

        Do While dr.Read
            objpanel_Secc = New PanelTactil.ObjetoPanel

            objpanel_Secc.VisibleLabel = CBool(NumVisibleLabel)

            ' A non-empty column 4 is read as an integer colour. CInt throws on text that isn't
            ' numeric, and FromArgb(alpha, colour) replaces its alpha with NumColor255. An empty
            ' column falls back to the palette.
            If dr(4).ToString.Length > Num0 Then
                objpanel_Secc.ColorBoton = Color.FromArgb(NumColor255, Color.FromArgb(CInt(dr(4))))
            Else
                pos = inicio Mod 19
                objpanel_Secc.ColorBoton = GetColorByCode(pos)
            End If

            objpanel_Secc.AlineacionTextoLabel = AligTexto
            objpanel_Secc.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Secc.ColorMarcoBoton = _borderColor
            objpanel_Secc.ModoTamañoImagenPictureBox = SizeMode

            objpanel_Secc.FuenteTextoBoton = New Font(FuenteBoton, 10, FontStyle.Bold)
            objpanel_Secc.TextoBoton = CStr(dr(1))

            objpanel_Secc.Anchor = AnchorStyles.None
            ' The first five columns are copied as strings for FiltrarPorSeccion to read.
            Dim item As New Seccion(dr(0).ToString, dr(1).ToString, dr(2).ToString, dr(3).ToString, dr(4).ToString)
            objpanel_Secc.Valor = item

            AddHandler objpanel_Secc.ClickBoton, AddressOf FiltrarPorSeccion
            l.Add(objpanel_Secc)
            ' The counter advances even for rows with their own colour, so palette positions are
            ' skipped rather than reused.
            inicio += IncrColores

        Loop

        ' The list is handed over only after the reader is exhausted, so the panel receives all
        ' buttons at once.
        panelSecciones.MostrarLista(l)

    End Sub

    ''' <summary>
    ''' Callers pass a value already reduced Mod 19, so cc is 0 to 18, and the four colours repeat
    ''' in order. Example: 21 Mod 19 = 2 gives Coral, and 7 gives Beige.
    ''' </summary>
    Private Function GetColorByCode(cc As Object) As Color
        Select Case cc
            Case 0, 4, 8, 12, 16 : Return Color.Aquamarine
            Case 1, 5, 9, 13, 17 : Return Color.Khaki
            Case 2, 6, 10, 14, 18 : Return Color.Coral
            Case 3, 7, 11, 15 : Return Color.Beige
        End Select
    End Function

    ''' <summary>
    ''' Only p, the clicked panel, is read. The "all" button filters on s_Filtro_Secciones and
    ''' clears lblFiltro, while a provider filters on its codigo and shows its nombre.
    ''' </summary>
    Private Sub FiltrarPorProveedor(ByVal lb As System.Object, ByVal p As System.Object)
        Dim seleccion As New PanelTactil.ObjetoPanel
        seleccion = CType(p, PanelTactil.ObjetoPanel)
        Dim textofiltro As String
        ' Is compares references, so only the very TextoBotonTodos object stored in Valor selects
        ' "all". Any other value must be a Proveedor or the cast throws.
        If seleccion.Valor Is TextoBotonTodos Then
            textofiltro = s_Filtro_Secciones
            lblFiltro.Text = ""

        Else
            Dim filtro As Proveedor = CType(seleccion.Valor, Proveedor)
            textofiltro = filtro.codigo
            lblFiltro.Text = filtro.nombre
        End If

        ' The provider code goes in the second argument, after s_Filtro_Secciones.
        Dim res As Integer = _mainForm.Filtrar_DataGridView(s_Filtro_Secciones, textofiltro, _bindingSource, grid_Productos)
    End Sub

    ''' <summary>
    ''' Mirrors FiltrarPorProveedor for section buttons built by LoadPanels.
    ''' </summary>
    Private Sub FiltrarPorSeccion(ByVal lb As System.Object, ByVal p As System.Object)
        Dim seleccion As New PanelTactil.ObjetoPanel
        seleccion = CType(p, PanelTactil.ObjetoPanel)
        Dim textoseccion As String
        ' Same reference test as in FiltrarPorProveedor. Section buttons must carry a Seccion,
        ' or the cast below throws InvalidCastException.
        If seleccion.Valor Is TextoBotonTodos Then
            textoseccion = s_Filtro_Secciones
            lblFiltro.Text = ""

        Else
            Dim secc As Seccion = CType(seleccion.Valor, Seccion)
            textoseccion = secc.codigo
            lblFiltro.Text = secc.nombre
        End If

        ' The section value goes in the first argument and s_Filtro_Secciones in the second, the
        ' reverse of FiltrarPorProveedor.
        Dim res As Integer = _mainForm.Filtrar_DataGridView(textoseccion, s_Filtro_Secciones, _bindingSource, grid_Productos)
    End Sub

    ''' <summary>
    ''' For license type TipoLicenciaA, the modal frmModCaducado dialog is shown and nothing is
    ''' reloaded. Otherwise, a product picked through Recuperar is reloaded and located in the grid.
    ''' </summary>
    Private Sub CheckLicenseAndLoad(sender As Object, e As EventArgs) Handles cmdRecuperar.Click

        Dim LicenciaUsada As String = _licenseChecker.ObtenerTipoLic()

        If LicenciaUsada = TipoLicenciaA Then
            Dim frmnuevo As New Avisos.frmModCaducado(_oleDbConnection, _diskPath, _editCode, _resizer, _databaseName)
            frmnuevo.ShowDialog()

        Else

            Dim textorec As String
            Dim rec As New Recuperar.Productos
            textorec = rec.Recuperar(_oleDbConnection)

            ' An empty result skips both the reload and the search.
            If textorec <> "" Then
                ' The grid is reloaded before the search, so BuscarEnGrid runs over fresh rows.
                _mainForm.cargarGridProductos(_oleDbConnection, grid_Productos, _bindingSource, False, False, False, False, False)

                ' The text is split on PrimerSeparadorProductos, matched without regard to case
                ' and with no limit on pieces. Element Num0 is the barcode, and element Num1 of
                ' the identical second split is the name.
                Dim vcodigobarras() As String = Split(textorec, PrimerSeparadorProductos, -1, CompareMethod.Text)
                Dim codigoBarras As String = vcodigobarras(Num0)

                Dim vnombre() As String = Split(textorec, PrimerSeparadorProductos, -1, CompareMethod.Text)
                Dim nombre As String = vnombre(Num1)

                Dim enc As Boolean = _mainForm.BuscarEnGrid(codigoBarras, nombre, c_campcodigo_productos, c_campnombre_productos, grid_Productos)
                ' Displays whichever row is current after the search.
                MostrarProducto()
            End If
        End If


    End Sub

    Private Sub ModoCambiosOnClick(sender As Object, e As EventArgs) Handles cbSeccion.SelectedIndexChanged
        ' Changes mode is entered only when editing is allowed and changes are permitted. The
        ' handlers below repeat this rule.
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If


    End Sub

    Private Sub ModoCambiosOnTextChanged(sender As Object, e As EventArgs) Handles cbProveedor.SelectedIndexChanged
        If _canModify = True Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub


    Private Sub ModoCambiosOnEnter(sender As Object, e As EventArgs) Handles chMostrarEnCaja.CheckedChanged
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub GoToNextPage(sender As Object, e As EventArgs) Handles bt_botonSig.Click
        ' Val returns 0 for empty or non-numeric text, so a blank lblPos becomes "1". Changing
        ' lblPos also raises ModoCambiosOnValueChanged.
        lblPos.Text = CStr(Val(lblPos.Text) + 1)
        bt_botonAnt.Visible = CBool(NumTrue)
    End Sub

    Private Sub GoToPreviousPage(sender As Object, e As EventArgs) Handles bt_botonAnt.Click
        lblPos.Text = CStr(Val(lblPos.Text) - 1)

        ' Example: from 3 a click leaves 2, which is below 3, so the back button hides until the
        ' next-page button shows it again.
        If Val(lblPos.Text) < 3 Then
            bt_botonAnt.Visible = CBool(NumFalse)
        End If

    End Sub

    ''' <summary>
    ''' The character returned by textoNumerico replaces the typed one, so the helper decides, using
    ''' the sender and _numDecimales, what reaches each price or tax box.
    ''' </summary>
    Private Sub FilterNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSegundoImpuesto.KeyPress, txtmargen.KeyPress, txtCoste.KeyPress, txtImpuesto.KeyPress, txtPrecio.KeyPress, txtPrecioXMedida.KeyPress
        Dim c As New Utilidades.Comprobaciones
        e.KeyChar = c.textoNumerico(e.KeyChar, sender, _numDecimales)

    End Sub

    ''' <summary>
    ''' The minimum-stock box uses textoSoloNumeros instead and takes no decimal setting.
    ''' </summary>
    Private Sub FilterDigitsKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStockMinimo.KeyPress
        Dim c As New Utilidades.Comprobaciones
        e.KeyChar = c.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub HandleNoOp(sender As Object, e As EventArgs)


    End Sub

    Private Sub ModoCambiosOnLeave(sender As Object, e As EventArgs) Handles optA.CheckedChanged, optI.CheckedChanged, optV.CheckedChanged
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paging through bt_botonSig and bt_botonAnt rewrites lblPos, so it also enters changes mode
    ''' when allowed.
    ''' </summary>
    Private Sub ModoCambiosOnValueChanged(sender As Object, e As EventArgs) Handles lblPos.TextChanged
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If

    End Sub

    Private Sub ModoCambiosOnSelected(sender As Object, e As EventArgs) Handles optPeso.CheckedChanged, optUnidades.CheckedChanged
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub


    Private Sub ShowNewCodePanelOnClick(sender As Object, e As EventArgs) Handles txtCodigoBarras.Click
        ShowNewCodePanel()

    End Sub

    Private Sub ShowNewCodePanel()

        ' The overlay's position is the sum of the Top and Left offsets of frHijo and Panel1.
        fr_NuevoCodigo.Top = frHijo.Top + Panel1.Top
        fr_NuevoCodigo.Left = frHijo.Left + Panel1.Left

        fr_NuevoCodigo.Visible = CBool(NumTrue)
        ' Disabling frHijo and fr_botones leaves the overlay as the only active area until
        ' HideNewCodePanel re-enables them.
        frHijo.Enabled = CBool(NumFalse)
        fr_botones.Enabled = CBool(NumFalse)

        txtNuevoCodigo.Text = ""
        lblProducto.Text = txtnombre.Text
        ' Focusing the box raises GotFocus, which colours it through ApplyFocusColor.
        Dim c As Boolean = txtNuevoCodigo.Focus
    End Sub


    Private Sub OnNewCodeRequested(sender As Object, e As EventArgs) Handles cmdNuevoCodigo.Click
        ShowNewCodePanel()
    End Sub

    Private Sub HideNewCodePanel(sender As Object, e As EventArgs) Handles cmdCancelarCod.Click
        fr_NuevoCodigo.Visible = CBool(NumFalse)
        frHijo.Enabled = CBool(NumTrue)
        fr_botones.Enabled = CBool(NumTrue)
        ' Redisplays the current product so newly added codes show up.
        MostrarProducto()
    End Sub

    Private Sub ApplyFocusColor(sender As Object, e As EventArgs) Handles txtNuevoCodigo.GotFocus
        ' BackColor is set on sender through late binding. ApplyTextBoxColor restores the normal
        ' colour on LostFocus.
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub HandleBarcodeEntry(sender As Object, e As KeyPressEventArgs) Handles txtNuevoCodigo.KeyPress
        ' Only Enter acts. Other keys pass through unchanged.
        If Asc(e.KeyChar) = EnterKey Then

            ' A code already listed in grid_Codigos is ignored silently, before any database call.
            If ExisteCodBarrasEnGrid(txtNuevoCodigo.Text) = True Then Exit Sub
            Dim res As Long = _mainForm.ExisteCodigo(_dbConnection, txtNuevoCodigo.Text, _codeNumber)
            ' A positive result is taken as the number of another product that holds the code. The
            ' message names that product and leaves the box unchanged.
            If res > Num0 Then
                MsgBox(TextoCodigoEnOtro & _mainForm.obtenernomProdXCodigo(_dbConnection, Str(res)), NumCuatro, mensaje1)
            Else
                _mainForm.AñadirCodigoBarras(_dbConnection, _oleDbConnection, txtNuevoCodigo.Text, _codeNumber, grid_Codigos, _nomTienda, _migracion)
                ' The box is cleared while the overlay stays open, so several codes can be entered
                ' in a row.
                txtNuevoCodigo.Text = ""
            End If

        End If


    End Sub

    Public Function ExisteCodBarrasEnGrid(cod As String) As Boolean
        ExisteCodBarrasEnGrid = False

        ' Rows are scanned in order, and the scan stops at the first match. An empty grid returns
        ' False.
        For Each fila As DataGridViewRow In grid_Codigos.Rows
            If fila.Cells(c_camp_cod_barras).Value = cod Then
                ExisteCodBarrasEnGrid = True
                Exit For
            End If
        Next
    End Function


    Private Sub ApplyTextBoxColor(sender As Object, e As EventArgs) Handles txtNuevoCodigo.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

End Class
