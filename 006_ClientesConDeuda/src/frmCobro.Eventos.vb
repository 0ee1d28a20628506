Imports Ticket
Imports CustomerDebtSupport

' The collection window's keypad, the move to a control, and the finish button.
Partial Public Class frmCobro

    ''' <summary>A keypad key types its text into the amount box that last had focus; "BC" takes off the last character.</summary>
    Private Sub EscribirTeclado(tecla As Object)
        If _focusedAmountBox Is Nothing Then Exit Sub
        Dim texto As String = DirectCast(tecla, Button).Text
        If texto = "BC" Then
            If _focusedAmountBox.Text.Length > 0 Then _focusedAmountBox.Text = _focusedAmountBox.Text.Substring(0, _focusedAmountBox.Text.Length - 1)
        Else
            If _focusedAmountBox.SelectionLength = _focusedAmountBox.Text.Length Then _focusedAmountBox.Text = ""
            _focusedAmountBox.Text &= texto
        End If
        _focusedAmountBox.Focus()
    End Sub

    ''' <summary>Shows the control and puts the focus on it (the finish button once a card or deposit pays the total).</summary>
    Private Sub PosicionaUnControl(control As Control, e As EventArgs)
        control.Visible = True
        control.Focus()
    End Sub

    ''' <summary>
    ''' Records the payment of the debt: the ticket's end lines, the payment row, the deposit money and gift card used,
    ''' the ticket if it is to be printed, and the end lines put back.
    ''' </summary>
    Private Sub cmdTerminarVenta_Click(sender As Object, e As EventArgs) Handles cmdTerminarVenta.Click
        Dim entrega As Double
        If frPagoMixto.Visible Then
            entrega = CDbl(txtMixtoEfectivo.Text) + CDbl(txtMixtoTarjeta.Text)
        Else
            entrega = CDbl(txtEntrega.Text)
        End If
        ' The change handed back is not part of the payment.
        If txtCambio.Text.Length > 0 Then entrega -= CDbl(txtCambio.Text)

        Dim observaciones As List(Of String) = ModObservFinTicket(entrega)
        GuardarPago(entrega)
        If _isLoaded Then
            VentaConDinDeposito(SharedState.Database, _invoiceNumber, _depositBalance)
            GuardarConsumoDinDep(SharedState.Database, _invoiceNumber, _clientCode, _depositBalance, False)
        End If
        If _cashierCode > 0 Then
            GraboinformacionVentaenTarjetaRegalo(_cashierCode, _invoiceNumber, _giftCardAmount - _cardAmount, _giftCardAmount, Date.Today)
        End If
        If chkImprimir.Checked And SharedState.Description.Length > 9 Then
            Dim pendiente As String = FormatNumber(CDbl(txtTotal.Text) - entrega, SharedState.MaxRows)
            Dim t As New Imprimir(SharedState.Database, SharedState.CustomerCode, SharedState.MaxRows)
            t.ImprimirTicketCobroDeuda(SharedState.Description, SharedState.DebtCount, _invoiceNumber, CStr(_debt), CStr(entrega), pendiente, pendiente, SharedState.Reference, SharedState.Observation)
        End If
        RestaurarObservFinTicket(observaciones)
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
