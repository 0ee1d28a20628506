' Loads a label design into the form, either as a new layout with default values or from a stored
' record, and lets the user pick one of the installed printers. CargarDatosIniciales first reads
' two size values into _posicionInicio and _mensajeEstado, then branches on _indiceEtiqueta. Zero
' gives defaults with most groups hidden. Any other value loads the saved record through
' LoadLabelSettings and then locks the editors. LoadInstalledPrinters builds one panel entry per
' printer and wires each entry to OnPrinterSelected, which stores the chosen name in _printerName.
' That click also reveals the label-count groups.
Imports System.Drawing.Printing
Partial Public Class frmDiseñoFolio
    Inherits Form

    Public Sub CargarDatosIniciales()
        Dim TRow As DataTableReader
        ' The query is built by placing _diskProcessor between two resource SQL fragments, and
        ' only the first row is read.
        TRow = _conexionBd.ConsultaBD_DataTableReader(My.Resources.sqlDiseñoEtiquetas_SelectTamAnchoAlto + _diskProcessor + My.Resources.sqlDiseñoEtiquetas_Where_CodigoEtiqueta)
        If TRow.Read() Then
            ' A null AltoEtiqueta becomes -1 and a null AnchoEtiqueta becomes 1. If no row comes
            ' back, both fields keep whatever values they already had.
            _posicionInicio = IIf(IsDBNull(TRow("AltoEtiqueta")), -1, TRow("AltoEtiqueta"))
            _mensajeEstado = IIf(IsDBNull(TRow("AnchoEtiqueta")), 1, TRow("AnchoEtiqueta"))
        End If
        ' The reader is closed before the branch below, because LoadLabelSettings opens its own
        ' reader on the same connection object.
        TRow.Close()
        ' An index of zero means there is no stored design, so every control receives a fixed
        ' default and the design groups stay hidden until later steps show them.
        If _indiceEtiqueta = 0 Then
            bt_on_codigobarras.Valor = False
            bt_on_color.Valor = False
            bt_on_nombre.Valor = False
            bt_on_pvp.Valor = False
            bt_on_talla.Valor = False
            _columnasEtiquetas = 0
            ' Defaults are margins a to f of 5 each, 20 per row, 6 per column, a 25 by 40 label
            ' and 297 by 210 paper.
            txt_a.Text = 5
            txt_b.Text = 5
            txt_c.Text = 5
            txt_d.Text = 5
            txt_e.Text = 5
            txt_f.Text = 5
            txt_etiqxfila.Text = 20
            txt_etixcol.Text = 6
            Preset80Button.BackColor = Color.LightGreen
            txt_altoetiqueta.Text = 25
            txt_anchoetiqueta.Text = 40
            txt_altopapel.Text = 297
            txt_anchopapel.Text = 210

            ' The printer list is built after the size read so that each LabelField it creates
            ' already receives the _mensajeEstado value set above.
            LoadInstalledPrinters()
            Group_datos.Visible = False
            Group_impresora.Visible = False
            panel_impresoras.Visible = False
            Group_tamano.Visible = False
            Group_margenes.Visible = False
            Group_diseno.Visible = False
            cmdGuardarDiseño.Visible = False
            ' Only the name box is highlighted and focused, since the other input groups are
            ' hidden at this point.
            txt_nombreetiqueta.BackColor = _colorTheme.ObtenerColor_Foco
            txt_nombreetiqueta.Focus()
        Else
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
            ' Printers are listed before LoadLabelSettings runs. DisableEditing comes last, so the
            ' fields are filled first and then locked.
            LoadInstalledPrinters()
            LoadLabelSettings()
            cmd_modificar.Visible = True
            cmdGuardarDiseño.Visible = False
            DisableEditing()

        End If
        ' The name box is positioned directly after its label, and Label2 is placed 5 pixels to
        ' the right of the box, so changing either width moves Label2.
        txt_nombreetiqueta.Left = lb_nombreetiqueta.Left + lb_nombreetiqueta.Width
        Label2.Left = txt_nombreetiqueta.Left + txt_nombreetiqueta.Width + 5
    End Sub
    ''' <summary>
    ''' DisableEditing and EnableEditing switch the same controls, so a control added to one list
    ''' must also be added to the other. txt_etiqxfila appears in neither list and stays editable.
    ''' </summary>
    Private Sub DisableEditing()
        bt_on_nombre.Enabled = False
        bt_on_talla.Enabled = False
        bt_on_color.Enabled = False
        bt_on_pvp.Enabled = False
        bt_on_codigobarras.Enabled = False
        check_nombre_neg.Enabled = False
        check_talla_neg.Enabled = False
        check_color_neg.Enabled = False
        check_pvp_neg.Enabled = False
        check_codigo_neg.Enabled = False
        panel_impresoras.Enabled = False
        txt_altopapel.Enabled = False
        txt_anchopapel.Enabled = False
        txt_etixcol.Enabled = False
        txt_altoetiqueta.Enabled = False
        txt_anchoetiqueta.Enabled = False
        txt_a.Enabled = False
        txt_b.Enabled = False
        txt_c.Enabled = False
        txt_d.Enabled = False
        txt_e.Enabled = False
        txt_f.Enabled = False
    End Sub
    Private Sub EnableEditing()
        bt_on_nombre.Enabled = True
        bt_on_talla.Enabled = True
        bt_on_color.Enabled = True
        bt_on_pvp.Enabled = True
        bt_on_codigobarras.Enabled = True
        check_nombre_neg.Enabled = True
        check_talla_neg.Enabled = True
        check_color_neg.Enabled = True
        check_pvp_neg.Enabled = True
        check_codigo_neg.Enabled = True
        panel_impresoras.Enabled = True
        txt_altopapel.Enabled = True
        txt_anchopapel.Enabled = True
        txt_etixcol.Enabled = True
        txt_altoetiqueta.Enabled = True
        txt_anchoetiqueta.Enabled = True
        txt_a.Enabled = True
        txt_b.Enabled = True
        txt_c.Enabled = True
        txt_d.Enabled = True
        txt_e.Enabled = True
        txt_f.Enabled = True
    End Sub

    Private Sub LoadLabelSettings()
        Group_datos.Visible = True
        Group_diseno.Visible = True
        Group_impresora.Visible = True
        panel_impresoras.Visible = True
        GroupNumEtiquetas.Visible = True
        GroupBox3.Visible = True
        Dim numbotones As String
        Dim numbotonesNeg As String
        ' The query text is _indiceEtiqueta appended directly to a resource SQL string.
        Dim TRow As DataTableReader = _conexionBd.ConsultaBD_DataTableReader(My.Resources.sqlDiseñoEtiquetas_Select_ConfiguracionCuestionario & _indiceEtiqueta)
        lb_codigoetiqueta.Text = _indiceEtiqueta
        ' Every row overwrites the same controls, so if the query returns several rows, the last
        ' one wins.
        While TRow.Read()
            txt_nombreetiqueta.Text = IIf(IsDBNull(TRow("Nombre")), "", TRow("Nombre"))
            ' Only a value of 1 turns the toggle on and shows its matching line control. Any other
            ' value turns the toggle off but leaves that line's visibility unchanged.
            numbotones = TRow("BotonNombre")
            If numbotones = 1 Then
                bt_on_nombre.Valor = True
                txtLinea_nombre.Visible = True
            Else
                bt_on_nombre.Valor = False
            End If
            ' Each Neg column drives its checkbox in the same way: 1 checks the box and anything
            ' else unchecks it.
            numbotonesNeg = TRow("BotonNombreNeg")
            If numbotonesNeg = 1 Then
                check_nombre_neg.Checked = True
            Else
                check_nombre_neg.Checked = False
            End If


            numbotones = TRow("BotonTalla")
            If numbotones = 1 Then
                bt_on_talla.Valor = True
                txtLinea_talla.Visible = True
            Else
                bt_on_talla.Valor = False
            End If
            numbotonesNeg = TRow("BotonTallaNeg")
            If numbotonesNeg = 1 Then
                check_talla_neg.Checked = True
            Else
                check_talla_neg.Checked = False
            End If
            numbotones = TRow("BotonColor")
            If numbotones = 1 Then
                bt_on_color.Valor = True
                txtLinea_color.Visible = True
            Else
                bt_on_color.Valor = False
            End If
            numbotonesNeg = TRow("BotonColorNeg")
            If numbotonesNeg = 1 Then
                check_color_neg.Checked = True
            Else
                check_color_neg.Checked = False
            End If
            numbotones = TRow("BotonPVP")
            If numbotones = 1 Then
                bt_on_pvp.Valor = True
                txtLinea_pvp.Visible = True
            Else
                bt_on_pvp.Valor = False
            End If
            numbotonesNeg = TRow("BotonPVPNeg")
            If numbotonesNeg = 1 Then
                check_pvp_neg.Checked = True
            Else

                check_pvp_neg.Checked = False
            End If
            numbotones = TRow("BotonCodigoBarras")
            If numbotones = 1 Then
                bt_on_codigobarras.Valor = True
                txtCodBarras.Visible = True
            Else
                bt_on_codigobarras.Valor = False
            End If
            numbotonesNeg = TRow("BotonCodigoBarrasNeg")
            If numbotonesNeg = 1 Then
                check_codigo_neg.Checked = True
            Else
                check_codigo_neg.Checked = False
            End If
            ' COMInterno holds the stored printer name. A null value gives an empty name in both
            ' the caption and _printerName.
            lb_impresora.Text = "IMPRESORA: " & IIf(IsDBNull(TRow("COMInterno")), "", TRow("COMInterno"))
            _printerName = IIf(IsDBNull(TRow("COMInterno")), "", TRow("COMInterno"))
            ' These columns are copied into the text boxes with no null check, unlike Nombre and
            ' COMInterno above.
            txt_a.Text = TRow("BotonA")
            txt_b.Text = TRow("BotonB")
            txt_c.Text = TRow("BotonC")
            txt_d.Text = TRow("BotonD")
            txt_e.Text = TRow("BotonE")
            txt_f.Text = TRow("BotonF")
            txt_etiqxfila.Text = TRow("EtiqXFila")
            txt_etixcol.Text = TRow("EtiqXCol")
            txt_altoetiqueta.Text = TRow("AltoEtiqueta")
            txt_anchoetiqueta.Text = TRow("AnchoEtiqueta")
            txt_altopapel.Text = TRow("AltoPapel")
            txt_anchopapel.Text = TRow("AnchoPapel")

            ' limpiarColor runs before a preset button is highlighted for this row.
            limpiarColor()
            ' The columns-per-rows pairs map to presets as 8/17 to 40, 10/17 to 60, 8/26 to 80,
            ' 7/13 to 27, 8/20 to 44 and 7/20 to 33. For example, EtiqXCol 8 with EtiqXFila 20
            ' highlights Preset44Button. A pair outside this list highlights nothing. If either
            ' box is empty, the values fall back to 20 and 6 and Preset80Button is highlighted.
            If txt_etiqxfila.Text.Length > 0 And txt_etixcol.Text.Length > 0 Then
                If txt_etixcol.Text = "8" And txt_etiqxfila.Text = "17" Then
                    Preset40Button.BackColor = Color.LightGreen
                ElseIf txt_etixcol.Text = "10" And txt_etiqxfila.Text = "17" Then
                    Preset60Button.BackColor = Color.LightGreen
                ElseIf txt_etixcol.Text = "8" And txt_etiqxfila.Text = "26" Then
                    Preset80Button.BackColor = Color.LightGreen
                ElseIf txt_etixcol.Text = "7" And txt_etiqxfila.Text = "13" Then
                    Preset27Button.BackColor = Color.LightGreen
                ElseIf txt_etixcol.Text = "8" And txt_etiqxfila.Text = "20" Then
                    Preset44Button.BackColor = Color.LightGreen
                ElseIf txt_etixcol.Text = "7" And txt_etiqxfila.Text = "20" Then
                    Preset33Button.BackColor = Color.LightGreen
                End If
            Else
                txt_etiqxfila.Text = 20
                txt_etixcol.Text = 6
                Preset80Button.BackColor = Color.LightGreen
            End If
        End While
    End Sub
    ''' <summary>
    ''' Each printer name from PrinterSettings.InstalledPrinters becomes one ObjetoPanel. The loop
    ''' counter, taken mod 4, picks a colour index from 0 to 3, so the fifth printer (counter 4)
    ''' gets index 0 again.
    ''' </summary>
    Private Sub LoadInstalledPrinters()
        Dim contador As Integer = 0
        Dim ColoresBoton As New List(Of Object)
        For Each Impresora As String In PrinterSettings.InstalledPrinters
            objpanel_Imp = New ObjetoPanel
            Dim indiceColor As Integer = contador Mod 4
            objpanel_Imp.ColorBoton = GetPrinterButtonColor(indiceColor)
            objpanel_Imp.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Imp.ColorLetraLabel = lblTitulo.ForeColor
            objpanel_Imp.TextoBoton = Impresora.ToString
            objpanel_Imp.FuenteTextoBoton = New Font("Calibri", 9, FontStyle.Bold)
            objpanel_Imp.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            objpanel_Imp.ColorMarcoBoton = _colorTheme.ObtenerColor_MarcoBoton
            objpanel_Imp.MostrarImagen = False
            objpanel_Imp.VisibleLabel = False
            ' OnPrinterSelected later reads the printer name back from this LabelField's Value.
            Dim ObjImpresora As New LabelField(_mensajeEstado, Impresora.ToString)
            objpanel_Imp.Valor = ObjImpresora

            AddHandler objpanel_Imp.ClickBoton, AddressOf OnPrinterSelected
            ColoresBoton.Add(objpanel_Imp)
            contador = contador + 1
        Next
        ' All entries are handed to the panel in one call after the loop finishes.
        panel_impresoras.MostrarLista(ColoresBoton)

    End Sub

    ''' <summary>
    ''' objClick is treated as the clicked ObjetoPanel, and the LabelField stored in its Valor
    ''' supplies the printer name for the caption and _printerName.
    ''' </summary>
    Private Sub OnPrinterSelected(ByVal sender As Object, ByVal objClick As Object)
        Dim objpanel As New ObjetoPanel
        objpanel = objClick
        Dim ObjetoContenido As LabelField = objpanel.Valor
        lb_impresora.Text = "IMPRESORA: " + ObjetoContenido.Value
        _printerName = ObjetoContenido.Value
        GroupNumEtiquetas.Visible = True
        GroupBox3.Visible = True
    End Sub

    ''' <summary>
    ''' The state is set only when it is empty, so a state that is already set is never overwritten.
    ''' </summary>
    Public Sub ModoCambios()
        If _designState = "" Then
            _designState = "Diseño a etiqueta"
        End If
    End Sub

    ''' <summary>
    ''' All four cases return the theme focus colour. Any other value matches no case and returns
    ''' the default Color.
    ''' </summary>
    Private Function GetPrinterButtonColor(ByVal ColorNumero As Object) As Color
        Select Case ColorNumero
            Case 0
                GetPrinterButtonColor = _colorTheme.ObtenerColor_Foco
            Case 1
                GetPrinterButtonColor = _colorTheme.ObtenerColor_Foco
            Case 2
                GetPrinterButtonColor = _colorTheme.ObtenerColor_Foco
            Case 3
                GetPrinterButtonColor = _colorTheme.ObtenerColor_Foco
        End Select
    End Function

    Private Sub OnPanelLoad(sender As Object, e As EventArgs)
    End Sub
    Private Sub RouteCommand()
    End Sub
    ''' <summary>
    ''' The SQL puts _anchoMarcado between two resource fragments. The result is AltoEtiqueta from
    ''' the first row, or an empty string when the query returns no rows.
    ''' </summary>
    Private Function GetLabelName(ByVal _anchoMarcado As Long) As String
        GetLabelName = ""
        Dim sql As String = My.Resources.sqlDiseñoEtiquetas_CheckAcentosCodEtiq_A & _anchoMarcado & My.Resources.sqlDiseñoEtiquetas_CheckAcentosCodEtiq_B
        Dim TRow As DataTableReader
        TRow = _conexionBd.ConsultaBD_DataTableReader(sql)
        If TRow.Read() Then
            GetLabelName = TRow("AltoEtiqueta")
        End If
    End Function
End Class
