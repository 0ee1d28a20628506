' Handles the label-design form's editing controls: each toggle's CambiaValor event shows or hides
' one label line (name, size, color, barcode or price), and each checkbox switches one line
' between bold and regular or between centered and left alignment. Turning a line on grows the
' shared counters _columnasEtiquetas and _filasEtiquetas and reveals the printer group and panel.
' Most handlers then show cmdGuardarDiseño when _designState equals a string read from
' BarcodeApp.StringTable, so an edit made in that state can be saved. The save click checks that
' the label has a name, calls SaveLabelDesign and closes the form with an OK result.
Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

    Private Sub UpdateNameVisibility() Handles bt_on_nombre.CambiaValor
        'varburante se usa para centrar elementos
        If bt_on_nombre.Valor = True Then
            txtLinea_nombre.Visible = True
            _columnasEtiquetas = _columnasEtiquetas + 1
            _filasEtiquetas = _filasEtiquetas + txtLinea_nombre.Height
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
        Else
            txtLinea_nombre.Visible = False
        End If
        ' _designState is compared with a string fetched by index from BarcodeApp.StringTable, and
        ' the save button appears only on a match. Nothing in these handlers hides the button
        ' again, so once shown it stays visible.
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub UpdateSizeVisibility() Handles bt_on_talla.CambiaValor
        'varburante se usa para centrar elementos
        If bt_on_talla.Valor = True Then
            txtLinea_talla.Visible = True
            _columnasEtiquetas = _columnasEtiquetas + 1
            ' Size and color share one row, so height is added only when the color line is not
            ' already visible. Turning size on and then color adds one row height in total, not
            ' two.
            If txtLinea_color.Visible = True Then

            Else
                _filasEtiquetas = _filasEtiquetas + txtLinea_talla.Height
            End If
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
        Else
            txtLinea_talla.Visible = False
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub UpdateColorVisibility() Handles bt_on_color.CambiaValor
        'varburante se usa para centrar elementos
        If bt_on_color.Valor = True Then
            txtLinea_color.Visible = True
            _columnasEtiquetas = _columnasEtiquetas + 1
            ' This mirrors the check in the size handler: height is added only if the size line is
            ' not already showing, and the amount added is the size box's height.
            If txtLinea_talla.Visible = True Then

            Else
                _filasEtiquetas = _filasEtiquetas + txtLinea_talla.Height
            End If
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
        Else
            txtLinea_color.Visible = False
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub UpdateBarcodeVisibility() Handles bt_on_codigobarras.CambiaValor
        'varburante se usa para centrar elementos
        If bt_on_codigobarras.Valor = True Then
            txtCodBarras.Visible = True
            ' The barcode line raises the element count but adds nothing to _filasEtiquetas.
            _columnasEtiquetas = _columnasEtiquetas + 1
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
        Else
            txtCodBarras.Visible = False
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub UpdatePriceVisibility() Handles bt_on_pvp.CambiaValor
        'varburante se usa para centrar elementos
        If bt_on_pvp.Valor = True Then
            txtLinea_pvp.Visible = True
            ' Like the barcode line, the price line counts as an element but adds no row height.
            _columnasEtiquetas = _columnasEtiquetas + 1
            Group_impresora.Visible = True
            panel_impresoras.Visible = True
        Else
            txtLinea_pvp.Visible = False
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnNameBoldChanged(sender As Object, e As EventArgs) Handles check_nombre_neg.CheckedChanged
        If check_nombre_neg.Checked = True Then
            ' New Font(existing, style) keeps the family and size but replaces the whole style.
            ' Checking the box sets exactly Bold and unchecking sets Regular, which drops any
            ' italic or underline the box had.
            txtLinea_nombre.Font = New Font(txtLinea_nombre.Font, FontStyle.Bold)
        Else
            txtLinea_nombre.Font = New Font(txtLinea_nombre.Font, FontStyle.Regular)
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnNameCenterChanged(sender As Object, e As EventArgs) Handles check_nombre_cen.CheckedChanged
        If check_nombre_cen.Checked = True Then
            ' Checked means centered and unchecked means left, so any other alignment set
            ' elsewhere is not brought back.
            txtLinea_nombre.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_nombre.TextAlign = HorizontalAlignment.Left
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnSizeBoldChanged(sender As Object, e As EventArgs) Handles check_talla_neg.CheckedChanged
        If check_talla_neg.Checked = True Then
            txtLinea_talla.Font = New Font(txtLinea_talla.Font, FontStyle.Bold)
        Else
            txtLinea_talla.Font = New Font(txtLinea_talla.Font, FontStyle.Regular)
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnColorBoldChanged(sender As Object, e As EventArgs) Handles check_color_neg.CheckedChanged
        If check_color_neg.Checked = True Then
            txtLinea_color.Font = New Font(txtLinea_color.Font, FontStyle.Bold)
        Else
            txtLinea_color.Font = New Font(txtLinea_color.Font, FontStyle.Regular)
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnPriceBoldChanged(sender As Object, e As EventArgs) Handles check_pvp_neg.CheckedChanged
        If check_pvp_neg.Checked = True Then
            txtLinea_pvp.Font = New Font(txtLinea_pvp.Font, FontStyle.Bold)
        Else
            txtLinea_pvp.Font = New Font(txtLinea_pvp.Font, FontStyle.Regular)
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnBarcodeBoldChanged(sender As Object, e As EventArgs) Handles check_codigo_neg.CheckedChanged
        If check_codigo_neg.Checked = True Then
            txtCodBarras.Font = New Font(txtCodBarras.Font, FontStyle.Bold)
        Else
            txtCodBarras.Font = New Font(txtCodBarras.Font, FontStyle.Regular)
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnSizeCenterChanged(sender As Object, e As EventArgs) Handles check_talla_cen.CheckedChanged
        If check_talla_cen.Checked = True Then
            txtLinea_talla.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_talla.TextAlign = HorizontalAlignment.Left
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnColorCenterChanged(sender As Object, e As EventArgs) Handles check_color_cen.CheckedChanged
        If check_color_cen.Checked = True Then
            txtLinea_color.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_color.TextAlign = HorizontalAlignment.Left
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Private Sub OnPriceCenterChanged(sender As Object, e As EventArgs) Handles check_pvp_cen.CheckedChanged
        If check_pvp_cen.Checked = True Then
            txtLinea_pvp.TextAlign = HorizontalAlignment.Center
        Else
            txtLinea_pvp.TextAlign = HorizontalAlignment.Left
        End If
        If _designState = BarcodeApp.StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If
    End Sub

    Public Sub situacion_text()

    End Sub

    Private Sub OnBarcodeCenterChanged(sender As Object, e As EventArgs) Handles check_codigo_cen.CheckedChanged
        ' This handler changes only the barcode alignment and, unlike the other style handlers,
        ' leaves cmdGuardarDiseño as it is.
        If check_codigo_cen.Checked = True Then
            txtCodBarras.TextAlign = HorizontalAlignment.Center
        Else
            txtCodBarras.TextAlign = HorizontalAlignment.Left
        End If
    End Sub

    Private Sub OnSaveButtonClick(sender As Object, e As EventArgs) Handles cmdGuardarDiseño.Click
        ' An empty label name blocks saving. A message from the string table is shown, focus goes
        ' back to the name box, and the form stays open so a name can be typed.
        If txt_nombreetiqueta.Text.Length = 0 Then
            MsgBox(BarcodeApp.StringTable.ReadString(19808), MsgBoxStyle.OkOnly)
            txt_nombreetiqueta.Focus()
        Else
            ' DialogResult is set to OK both before and after SaveLabelDesign, so OK is the value
            ' in place when Close runs, whatever that call does.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            SaveLabelDesign()
            cmd_modificar.Visible = True
            ' After saving, _defaultInstance is cleared and cmd_modificar is revealed. The name
            ' box is emptied before the form closes.
            _defaultInstance = Nothing
            Me.DialogResult = Windows.Forms.DialogResult.OK
            txt_nombreetiqueta.Text = ""
            Me.Close()
        End If

    End Sub

End Class
