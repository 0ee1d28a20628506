' Handles the size-and-colour editing panel of the product form. Accepting the panel first
' validates the barcode with comprobarCodBarrasTC; on failure it shows a message naming the size
' and colour, otherwise it saves. Saving first offers, field by field, to copy each filled value
' to every entry in _entries. It then writes the panel's values onto the one entry whose
' Description and Supplier match the colour and size tags, hides the panel, and puts the price or
' stock text into the grid cell whose position is kept in frProductoTC.Tag. The price and barcode
' boxes can start the same accept path from the keyboard.
Imports App.ResourceData

Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button, and the key handlers below, all end here, so barcode validation always runs
    ''' before any save.
    ''' </summary>
    Private Sub OnAcceptPriceClick(sender As Object, e As EventArgs) Handles cmdAceptarPrecio.Click
        ' The cost box is replaced with the same resource text that GuardarCambiosTallasColores
        ' treats as "no value" when deciding whether to ask about a field.
        If txtCosteTC.Text.Length = BinaryResourceReader.ReadInt32(33528) Then txtCosteTC.Text = StringResourceReader.ReadString(1206)
        Dim Resultado As String = ""
        Dim talla As String = CStr(lblTallaInfo.Tag)
        Dim color As String = CStr(lblColorInfo.Tag)
        ' The Boolean from the barcode check becomes 1 or 0 and is compared with a configured
        ' value. A mismatch shows the message and keeps the panel open; a match saves.
        If If(comprobarCodBarrasTC(txtCodBarrasTC.Text, Resultado, talla, color), 1, 0) <> BinaryResourceReader.ReadInt32(33532) Then
            Dim Mensaje As String = StringResourceReader.ReadString(23753) & Resultado
            ' Both tags are tested with a non-short-circuit And. The size and colour part is added
            ' to the message only when both are non-empty by the configured limits.
            Dim Pintalla As Boolean = talla.Length > BinaryResourceReader.ReadInt32(33536) And color.Length > BinaryResourceReader.ReadInt32(33540)
            ' The five slots hold, in order, label, size description, label, colour description
            ' and closing text, and String.Concat joins them in index order.
            Dim Aux() As String = StringArrayFactory.Create(BinaryResourceReader.ReadInt32(33544))
            Aux(BinaryResourceReader.ReadInt32(33548)) = StringResourceReader.ReadString(23862)
            Aux(BinaryResourceReader.ReadInt32(33552)) = GetSizeDescription(talla)
            Aux(BinaryResourceReader.ReadInt32(33556)) = StringResourceReader.ReadString(23883)
            Aux(BinaryResourceReader.ReadInt32(33560)) = GetColorDescription(color)
            Aux(BinaryResourceReader.ReadInt32(33564)) = StringResourceReader.ReadString(22293)

            Dim Pre As MsgBoxResult = MsgBox(Mensaje & IIf(Pintalla, String.Concat(Aux), ""), CType(BinaryResourceReader.ReadInt32(33568), MsgBoxStyle), ObjectSlot.Item)
            ' Focus goes back to the barcode box so the user can correct it without losing the
            ' other fields.
            txtCodBarrasTC.Focus()
        Else
            GuardarCambiosTallasColores()
        End If
    End Sub
    Sub GuardarCambiosTallasColores()
        ' Each filled field may trigger a bulk copy to every entry before the matched entry is
        ' updated below. The matched entry therefore ends up with the panel's own values either
        ' way. The price box uses a length test, while the other boxes compare with "".
        If txtPrecioTC.Text.Length > BinaryResourceReader.ReadInt32(33572) And txtPrecioTC.Text <> StringResourceReader.ReadString(1206) Then PreguntaTC_temporal(StringResourceReader.ReadString(8528))
        If txtStockTC.Text <> "" And txtStockTC.Text <> StringResourceReader.ReadString(1206) Then PreguntaTC_temporal(StringResourceReader.ReadString(8541))
        If txtImpTC.Text <> "" And txtImpTC.Text <> StringResourceReader.ReadString(1206) Then PreguntaTC_temporal(StringResourceReader.ReadString(20482))
        If txtCosteTC.Text <> "" And txtCosteTC.Text <> StringResourceReader.ReadString(1206) Then PreguntaTC_temporal(StringResourceReader.ReadString(13148))
        If txtmargen.Text <> "" And txtmargen.Text <> StringResourceReader.ReadString(1206) Then PreguntaTC_temporal(StringResourceReader.ReadString(23904))

        ' frProductoTC.Tag holds the grid row and column joined by a delimiter. Split takes a
        ' configured limit and compare mode, and the configured index picks the part.
        Dim IndexFila = CInt(Split(CStr(frProductoTC.Tag), StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(33648), CType(BinaryResourceReader.ReadInt32(33652), CompareMethod))(BinaryResourceReader.ReadInt32(33656)))
        Dim IndexColumna = CInt(Split(CStr(frProductoTC.Tag), StringResourceReader.ReadString(2462), BinaryResourceReader.ReadInt32(33660), CType(BinaryResourceReader.ReadInt32(33664), CompareMethod))(BinaryResourceReader.ReadInt32(33668)))

        ' Only the first entry matching both tags is updated. CDbl and CInt throw
        ' InvalidCastException if a box holds text that does not convert.
        For Each tc As VariantEntry In _entries
            If tc.Description = lblColorInfo.Tag And tc.Supplier = lblTallaInfo.Tag Then
                tc.Name = txtCodBarrasTC.Text
                tc.Cost = CDbl(txtPrecioTC.Text)
                tc.Quantity = CInt(txtStockTC.Text)
                tc.Price = CDbl(txtCosteTC.Text)
                tc.TaxRate = CDbl(txtImpTC.Text)
                tc.Margin = CDbl(txtmargen.Text)
                Exit For
            End If
        Next
        frProductoTC.Visible = BinaryResourceReader.ReadInt32(33680) <> 0
        fr_botones.Visible = BinaryResourceReader.ReadInt32(33684) <> 0

        ' The same cell receives either the price or the stock text, depending on which value the
        ' panel was opened to edit.
        If _editingPrice Then
            gridPrecios.Item(IndexColumna, IndexFila).Value = txtPrecioTC.Text
        Else
            gridPrecios.Item(IndexColumna, IndexFila).Value = txtStockTC.Text
        End If
        ' Change mode is entered only when both _canModify and _changesEnabled are set.
        If _canModify Then If _changesEnabled Then ModoCambios()
    End Sub
    ''' <summary>
    ''' Maps the change key to a question text built around the product name, a field key and the
    ''' box value. An unknown key leaves all three empty.
    ''' </summary>
    Sub PreguntaTC_temporal(ByVal Cambio As String)
        Dim msg As String
        Dim Pregunta As String = ""
        Dim Campo As String = ""
        Dim Valor As String = ""
        Select Case Cambio
            Case StringResourceReader.ReadString(8528)
                msg = StringResourceReader.ReadString(23917)
                Pregunta = StringResourceReader.ReadString(23930) & lblNomProd.Text & StringResourceReader.ReadString(24122)
                Campo = StringResourceReader.ReadString(1193)
                Valor = txtPrecioTC.Text
            Case StringResourceReader.ReadString(8541)
                msg = StringResourceReader.ReadString(8541)
                Pregunta = StringResourceReader.ReadString(24125) & lblNomProd.Text & StringResourceReader.ReadString(24122)
                Campo = StringResourceReader.ReadString(1369)
                Valor = txtStockTC.Text
            Case StringResourceReader.ReadString(20482)
                msg = StringResourceReader.ReadString(20482)
                Pregunta = StringResourceReader.ReadString(24315) & lblNomProd.Text & StringResourceReader.ReadString(24122)
                Campo = StringResourceReader.ReadString(20482)
                Valor = txtImpTC.Text
            Case StringResourceReader.ReadString(13148)
                msg = StringResourceReader.ReadString(13148)
                Pregunta = StringResourceReader.ReadString(24511) & lblNomProd.Text & StringResourceReader.ReadString(24122)
                Campo = StringResourceReader.ReadString(13148)
                Valor = txtCosteTC.Text
            Case StringResourceReader.ReadString(23904)
                msg = StringResourceReader.ReadString(23904)
                Pregunta = StringResourceReader.ReadString(24701) & lblNomProd.Text & StringResourceReader.ReadString(24122)
                Campo = StringResourceReader.ReadString(23904)
                Valor = txtmargen.Text
        End Select
        Dim f As frmPreguntasTallaColor = New frmPreguntasTallaColor(Pregunta)
        ' The dialog result is compared with a configured value. Only on a match is the value
        ' applied to every entry.
        If f.ShowDialog = BinaryResourceReader.ReadInt32(33708) Then
            ModificarCampoTodosTallasYColoresTemporal(Campo, Valor)
        End If
    End Sub
    ''' <summary>
    ''' campo is upper-cased before it is matched, so the labels are compared with its upper-case
    ''' form. A campo that matches no label changes nothing, and the Select is evaluated again for
    ''' each entry.
    ''' </summary>
    Sub ModificarCampoTodosTallasYColoresTemporal(campo As String, Valor As String)
        For Each tc As VariantEntry In _entries
            Select Case UCase(campo)
                Case StringResourceReader.ReadString(23917)
                    tc.Cost = CDbl(Valor)
                Case StringResourceReader.ReadString(24913)
                    tc.Quantity = CInt(Valor)
                Case StringResourceReader.ReadString(24924)
                    tc.Price = CDbl(Valor)
                Case StringResourceReader.ReadString(24935)
                    tc.TaxRate = CDbl(Valor)
                Case StringResourceReader.ReadString(24952)
                    tc.Margin = CDbl(Valor)
            End Select

        Next
    End Sub
    ''' <summary>
    ''' Starts from a configured result and flips it as soon as one entry's chosen field exceeds a
    ''' configured threshold. An empty _entries returns the starting value. A campo matching no
    ''' label leaves Valor at its default of 0 for every entry.
    ''' </summary>
    Function CampoVacio_TC_Temporal(ByVal campo As String) As Boolean
        Dim Valor As Double
        Dim Res As Boolean = BinaryResourceReader.ReadInt32(33732) <> 0
        For Each tc As VariantEntry In _entries
            Select Case UCase(campo)
                Case StringResourceReader.ReadString(23917) : Valor = tc.Cost
                Case StringResourceReader.ReadString(24913) : Valor = tc.Quantity
                Case StringResourceReader.ReadString(24924) : Valor = tc.Price
                Case StringResourceReader.ReadString(24935) : Valor = tc.TaxRate
            End Select
            If Valor > BinaryResourceReader.ReadDouble(33752) Then
                Res = BinaryResourceReader.ReadInt32(33760) <> 0
                Exit For
            End If
        Next
        Return Res
    End Function
    Private Sub SelectAllOnEnter(sender As Object, e As EventArgs) Handles txtStockTC.GotFocus, txtCodBarrasTC.GotFocus, txtPrecioTC.GotFocus, txtCosteTC.GotFocus, txtImpTC.GotFocus, txtmargen.GotFocus
        ' Selecting all on focus lets the next keystroke replace the whole value instead of
        ' appending to it.
        sender.BackColor = _colorizer.ObtenerColor_Foco
        CType(sender, TextBox).SelectAll()
    End Sub
    Private Sub ApplyTextBoxColorOnEnter(sender As Object, e As EventArgs) Handles txtStockTC.LostFocus, txtCodBarrasTC.LostFocus, txtPrecioTC.LostFocus, txtCosteTC.LostFocus, txtImpTC.LostFocus, txtmargen.LostFocus

        ' Restores the normal text-box colour that the focus handler replaced.
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub
    ''' <summary>
    ''' In the price box a configured key submits the form; other keys, and every key in cost and
    ''' tax, go through the numeric filter with _numDecimales. Stock and margin are not filtered
    ''' here.
    ''' </summary>
    Private Sub FilterPriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioTC.KeyPress, txtCosteTC.KeyPress, txtImpTC.KeyPress
        Dim com As New Utilidades.Comprobaciones
        If sender.Equals(txtPrecioTC) Then
            ' The configured key submits through OnAcceptPriceClick, passing the button as sender,
            ' so the barcode is still checked first.
            If Asc(e.KeyChar) = BinaryResourceReader.ReadInt32(33780) Then
                OnAcceptPriceClick(cmdAceptarPrecio, e)
            Else
                ' The character returned by textoNumerico replaces the typed one, which is how the
                ' filter rejects or alters input.
                e.KeyChar = com.textoNumerico(e.KeyChar, sender, _numDecimales)
            End If
        Else
            e.KeyChar = com.textoNumerico(e.KeyChar, sender, _numDecimales)
        End If
    End Sub
    Private Sub BarcodeKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodBarrasTC.KeyPress
        If sender.Equals(txtCodBarrasTC) Then
            ' Only the configured key acts here; every other key reaches the barcode box
            ' unchanged.
            If Asc(e.KeyChar) = BinaryResourceReader.ReadInt32(33784) Then
                OnAcceptPriceClick(cmdAceptarPrecio, e)
            End If

        End If
    End Sub
End Class
