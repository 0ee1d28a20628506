' Loads the regional configuration (starting document numbers, decimal places, tax settings and
' exchange rates) from the database into the form's controls, and handles the help, accept and
' cancel buttons. MostrarConfRegional runs a series of queries through _connection, reading only
' the first row of each result and substituting a stored default wherever a column is DBNull.
' Where an exchange-rate row is missing, it writes through GrabacionBD and shows a default value
' instead. AutoStart is assigned before and after the load, bracketing every control update.
' TempValue, taken from the tax-type column, is shared between the tax block and the later
' decimal-places check. Accept saves through guardar_datos, while cancel hides the button panel
' that ModoCambios shows and reloads the controls from the database.
Imports Utilidades
Imports App

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones de objetos y variables"

#End Region

    ''' <summary>
    ''' These are declared WithEvents so that Handles clauses in this class, such as the one on
    ''' ShowHelp for cmd_Ayuda, can bind to their events.
    ''' </summary>
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents optNo_SegundoImp As System.Windows.Forms.RadioButton
    Friend WithEvents optSi_SegundoImp As System.Windows.Forms.RadioButton
    Friend WithEvents txtSimboloOtro As System.Windows.Forms.TextBox
    Friend WithEvents txtNomMoneda As System.Windows.Forms.TextBox
    Friend WithEvents txtCotOtro As System.Windows.Forms.TextBox
    Friend WithEvents txtCotDolar As System.Windows.Forms.TextBox
    Friend WithEvents txtCotEuro As System.Windows.Forms.TextBox
    Friend WithEvents txtAlbInicial As System.Windows.Forms.TextBox
    Friend WithEvents txtFactInicial As System.Windows.Forms.TextBox
    Friend WithEvents txtidFiscal As System.Windows.Forms.TextBox
    Friend WithEvents opt12h As System.Windows.Forms.RadioButton
    Friend WithEvents txtNomImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents txtNumDecimales As System.Windows.Forms.TextBox
    Friend WithEvents txtSimbolo As System.Windows.Forms.TextBox
    Friend WithEvents divisa As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Each query reuses rsReg, replacing the previous reader, and only the first row is read. When
    ''' a query returns no row, the matching controls keep whatever text they already held.
    ''' </summary>
    Public Sub MostrarConfRegional()

        Dim rsReg As DataTableReader

        AutoStart = EmbeddedResourceReader.ReadInt32(1672) <> 0
        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2476))
        If rsReg.Read Then txtFactInicial.Text = rsReg.Item("numero")
        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2604))
        If rsReg.Read Then txtAlbInicial.Text = rsReg.Item("numero")
        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2721))
        ' IIf always evaluates both of its arguments, so the column is read even when it is
        ' DBNull. The Object result is converted implicitly when it is assigned to Text.
        If rsReg.Read Then txtBoletaInicial.Text = IIf(IsDBNull(rsReg.Item("numero")), EmbeddedStringReader.ReadString(2836), rsReg.Item("numero"))
        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2839))
        If rsReg.Read Then txtNumDecimales.Text = IIf(IsDBNull(rsReg.Item("num")), EmbeddedStringReader.ReadString(3000), rsReg.Item("num"))

        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(3003))
        If rsReg.Read Then

            ' _invoiceNumbering is rebuilt on every load from the tax type and tax name columns,
            ' with stored defaults used in place of DBNull.
            _invoiceNumbering = New FormState(CStr(IIf(IsDBNull(rsReg.Item("tipo_impuesto")), EmbeddedStringReader.ReadString(3087), rsReg.Item("tipo_impuesto"))), CStr(IIf(IsDBNull(rsReg.Item("nombre_impuesto")), EmbeddedStringReader.ReadString(3115), rsReg.Item("nombre_impuesto"))))

            ' Only one of the two radio buttons is assigned, depending on whether the stored flag
            ' equals the boolean read from resources.
            If rsReg.Item("segundo_impuesto") = (EmbeddedResourceReader.ReadInt32(1676) <> 0) Then
                optSi_SegundoImp.Checked = EmbeddedResourceReader.ReadInt32(1684) <> 0
            Else
                optNo_SegundoImp.Checked = EmbeddedResourceReader.ReadInt32(1688) <> 0
            End If

            txtNomImpuesto.Text = IIf(IsDBNull(rsReg.Item("nom_segundimp")), EmbeddedStringReader.ReadString(3196), rsReg.Item("nom_segundimp"))
            txtSimbolo.Text = IIf(IsDBNull(rsReg.Item("simbolo")), "", rsReg.Item("simbolo"))

            ' If(IsDBNull(...), 1, 0) gives 1 for a null column and 0 for a present one. For
            ' example, a non-null divisa gives 0, which is then compared with the stored integer
            ' to decide whether the combo box selection is set.
            If If(IsDBNull(rsReg.Item("divisa")), 1, 0) = EmbeddedResourceReader.ReadInt32(1692) Then
                divisa.SelectedItem = rsReg.Item("divisa")
            End If
            txtidFiscal.Text = IIf(IsDBNull(rsReg.Item("id_fiscal")), EmbeddedStringReader.ReadString(3284), rsReg.Item("id_fiscal"))
            txtFormatoNumFactura.Text = IIf(IsDBNull(rsReg.Item("formato_numero_fact")), "", rsReg.Item("formato_numero_fact"))

            ' An empty format (DBNull maps to "") has length 0, so whether the checkbox is checked
            ' depends on how 0 compares with the stored threshold.
            If txtFormatoNumFactura.Text.Length > EmbeddedResourceReader.ReadInt32(1696) Then
                chkActivarFormatFactura.Checked = EmbeddedResourceReader.ReadInt32(1700) <> 0
            Else
                chkActivarFormatFactura.Checked = EmbeddedResourceReader.ReadInt32(1704) <> 0
            End If

            If If(IsDBNull(rsReg.Item("incluir_IVA")), 1, 0) = EmbeddedResourceReader.ReadInt32(1708) Then
                If rsReg.Item(EmbeddedStringReader.ReadString(3351)) = EmbeddedStringReader.ReadString(3374) Then
                    opt12h.Checked = EmbeddedResourceReader.ReadInt32(1716) <> 0
                Else
                    opt12h.Checked = EmbeddedResourceReader.ReadInt32(1720) <> 0
                End If
            End If

            ' TempValue is assigned only inside this branch. The decimal-places check near the end
            ' of the method also reads it.
            If If(IsDBNull(rsReg.Item("tipo_impuesto")), 1, 0) = EmbeddedResourceReader.ReadInt32(1724) Then
                TempValue = rsReg.Item("tipo_impuesto")
                ' These comparisons are case-insensitive through LCase, but the "albaran" test
                ' below is case-sensitive, so a stored "Albaran" would not show
                ' cmdParametrosRepDom.
                If LCase(TempValue) = "dom" Or LCase(TempValue) = "puntoventa" Then
                    frBoleta.Visible = EmbeddedResourceReader.ReadInt32(1744) <> 0
                End If

                If TempValue = "albaran" Then cmdParametrosRepDom.Visible = EmbeddedResourceReader.ReadInt32(1756) <> 0
            End If
        End If

        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(3438))
        If rsReg.Read Then
            ' The number of digits and the three TriState formatting options all come from stored
            ' integers. The same pattern formats the dollar and other-currency rates below.
            txtCotEuro.Text = FormatNumber(rsReg.Item("Cambio"), EmbeddedResourceReader.ReadInt32(1760), CType(EmbeddedResourceReader.ReadInt32(1764), TriState), CType(EmbeddedResourceReader.ReadInt32(1768), TriState), CType(EmbeddedResourceReader.ReadInt32(1772), TriState))
        Else
            ' With no euro rate row, a stored statement is written through GrabacionBD and the
            ' text box shows a stored default string rather than a formatted rate.
            _connection.GrabacionBD(EmbeddedStringReader.ReadString(3623))
            txtCotEuro.Text = EmbeddedStringReader.ReadString(2836)
        End If

        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(3775))
        If rsReg.Read Then
            txtCotDolar.Text = FormatNumber(rsReg.Item("Cambio"), EmbeddedResourceReader.ReadInt32(1776), CType(EmbeddedResourceReader.ReadInt32(1780), TriState), CType(EmbeddedResourceReader.ReadInt32(1784), TriState), CType(EmbeddedResourceReader.ReadInt32(1788), TriState))
        Else
            Dim res As Integer = _connection.GrabacionBD(EmbeddedStringReader.ReadString(3951))
            ' Unlike the euro and other-currency fallbacks, which use stored strings, this default
            ' is a Double passed through CStr, so its text follows the current culture.
            txtCotDolar.Text = CStr(EmbeddedResourceReader.ReadDouble(1792))
        End If

        rsReg = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(4111))
        If rsReg.Read Then
            txtCotOtro.Text = FormatNumber(rsReg.Item("Cambio"), EmbeddedResourceReader.ReadInt32(1800), CType(EmbeddedResourceReader.ReadInt32(1804), TriState), CType(EmbeddedResourceReader.ReadInt32(1808), TriState), CType(EmbeddedResourceReader.ReadInt32(1812), TriState))
            ' nmoneda holds the currency name and symbol joined by a separator. An empty value
            ' clears the name. Otherwise Split uses a stored limit and compare method, and the
            ' element at a stored index becomes the name.
            If rsReg.Item("nmoneda") = "" Then
                txtNomMoneda.Text = ""
            Else
                txtNomMoneda.Text = Split(CStr(rsReg.Item("nmoneda")), EmbeddedStringReader.ReadString(4296), EmbeddedResourceReader.ReadInt32(1820), CType(EmbeddedResourceReader.ReadInt32(1824), CompareMethod))(EmbeddedResourceReader.ReadInt32(1828))
            End If

            ' The symbol is set only when the upper bound of the split equals the stored value.
            ' Otherwise txtSimboloOtro keeps its previous text.
            If UBound(Split(CStr(rsReg.Item("nmoneda")), EmbeddedStringReader.ReadString(4296), EmbeddedResourceReader.ReadInt32(1832), CType(EmbeddedResourceReader.ReadInt32(1836), CompareMethod)), EmbeddedResourceReader.ReadInt32(1840)) = EmbeddedResourceReader.ReadInt32(1844) Then
                txtSimboloOtro.Text = Split(CStr(rsReg.Item("nmoneda")), EmbeddedStringReader.ReadString(4296), EmbeddedResourceReader.ReadInt32(1848), CType(EmbeddedResourceReader.ReadInt32(1852), CompareMethod))(EmbeddedResourceReader.ReadInt32(1856))
            End If
        Else
            Dim res As Integer = _connection.GrabacionBD(EmbeddedStringReader.ReadString(4299))
            txtCotOtro.Text = EmbeddedStringReader.ReadString(2836)
            txtNomMoneda.Text = ""
            txtSimboloOtro.Text = ""
        End If

        ' When the tax type matches a stored value, the decimal places are forced to a stored
        ' default. That value is saved through Update_BD_Local under _userCode, and the text box's
        ' Enabled state is set from a stored flag.
        If TempValue.ToLower = EmbeddedStringReader.ReadString(4471) Then
            txtNumDecimales.Text = EmbeddedStringReader.ReadString(3000)
            ' The SQL is built by placing the text box value, just assigned above, between two
            ' stored fragments.
            Dim strSql As String = EmbeddedStringReader.ReadString(4484) & txtNumDecimales.Text & EmbeddedStringReader.ReadString(4296)
            _connection.Update_BD_Local(EmbeddedStringReader.ReadString(4511), strSql, _userCode, EmbeddedResourceReader.ReadInt32(1868) <> 0, "", EmbeddedResourceReader.ReadInt32(1872) <> 0, "", "", "", CLng(EmbeddedResourceReader.ReadInt32(1876)))
            txtNumDecimales.Enabled = EmbeddedResourceReader.ReadInt32(1880) <> 0
        End If

        AutoStart = EmbeddedResourceReader.ReadInt32(1884) <> 0
        ' _decimalSymbol is cleared after every load, including the reload triggered by cancel.
        _decimalSymbol = ""
    End Sub

    ''' <summary>
    ''' The help path is built as the startup path, then a stored fragment, then the lowercased
    ''' title with a stored substring removed, then a stored suffix. A different first argument is
    ''' passed only when _databaseName matches a stored name.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ayuda.Click
        Dim strAIR As String = ""
        If _databaseName = EmbeddedStringReader.ReadString(4528) Then strAIR = EmbeddedStringReader.ReadString(4551)
        _resizer.AbrirAyuda(strAIR, Application.StartupPath & EmbeddedStringReader.ReadString(4638) & LCase(Replace(Me.lblTitulo.Text, EmbeddedStringReader.ReadString(4655), "", EmbeddedResourceReader.ReadInt32(1896), EmbeddedResourceReader.ReadInt32(1900), CType(EmbeddedResourceReader.ReadInt32(1904), CompareMethod))) & EmbeddedStringReader.ReadString(4658))
    End Sub

    Private Sub ApplyFocusColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFormatoNumFactura.GotFocus
        ' CallByName sets a property by name on whichever control raised the event, using the
        ' focus colour from _colorizer. The LostFocus handler below puts back the normal text box
        ' colour.
        CallByName(sender, EmbeddedStringReader.ReadString(4669), CallType.Set, _colorizer.ObtenerColor_Foco)
    End Sub

    Private Sub ApplyTextBoxColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFormatoNumFactura.LostFocus
        CallByName(sender, EmbeddedStringReader.ReadString(4669), CallType.Set, _colorizer.ObtenercolorTextBox)
    End Sub

    ''' <summary>
    ''' The button panel is placed at a stored top offset, just to the right of cmd_Ayuda with a
    ''' stored gap, and its visibility comes from a stored flag.
    ''' </summary>
    Public Sub ModoCambios()
        fm_boton.Top = EmbeddedResourceReader.ReadInt32(1924)
        fm_boton.Left = cmd_Ayuda.Left + cmd_Ayuda.Width + EmbeddedResourceReader.ReadInt32(1928)
        fm_boton.Visible = EmbeddedResourceReader.ReadInt32(1932) <> 0
    End Sub

    ''' <summary>
    ''' The data is saved before the panel is hidden, so the panel disappears only after
    ''' guardar_datos returns.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        guardar_datos()
        fm_boton.Visible = False
    End Sub

    Private Sub OnRefreshRequested(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        HideButtonPanelAndReload()
    End Sub

    ''' <summary>
    ''' The panel's visibility is set first, and then MostrarConfRegional overwrites the controls
    ''' with the values currently in the database.
    ''' </summary>
    Private Sub HideButtonPanelAndReload()
        fm_boton.Visible = EmbeddedResourceReader.ReadInt32(1936) <> 0
        MostrarConfRegional()
    End Sub

End Class
