' Supports the debt-payment form by rewriting the ticket's footer observation lines with the
' current payment figures, recording the payment, and storing the print and cash-drawer settings.
' ModObservFinTicket reads the existing observations, then replaces rows 6 to 10 with summary
' text. The list it returns holds the old text, which RestaurarObservFinTicket writes back.
' GuardarPago inserts a row in Pagos and marks the debt paid when the amount handed over covers
' the total. Free text passes through LiteralSql before it is placed inside quoted SQL values.
Imports Utilidades
Imports Ticket
Imports FacturacionElectronica
Imports FacturacionElectronicaPV
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports CustomerDebtSupport

Partial Public Class frmCobro
    Inherits System.Windows.Forms.Form

    Public Function ModObservFinTicket(entrega As Double) As List(Of String)

        Dim listaObser As New List(Of String)
        Dim lblimporeentrege As Double

        ' Amount still owed after this payment. For example, a total of 500 with 200 handed over
        ' leaves 300.
        lblimporeentrege = CDbl(txtTotal.Text) - entrega

        ' Every Observ value is read in IdLinea order before any row is changed, so the returned
        ' list holds the text from before this call.
        Dim lecl As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader("Select Observ from deudas Order By IdLinea")
        While lecl.Read
            listaObser.Add(lecl("Observ"))
        End While

        ' Row 6 is blanked and rows 7 to 10 get the summary lines. FormatNumber uses
        ' SharedState.MaxRows digits after the decimal point, adds digit grouping and a leading
        ' zero, and puts negative values in parentheses.
        SharedState.Database.Update_BD_Local("Deudas", "Observ=''", SharedState.Notes, SharedState.ShowDetails, "IdLinea=6")

        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & "Cancela la Deuda. $" & FormatNumber(_debt, SharedState.MaxRows,
                                                                                TriState.True, TriState.True, TriState.True) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=7")

        ' With _debt 1200, a total of 500 and 200 handed over, rows 7 to 10 read 1,200, 700, 200
        ' and 300.
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & "Deuda Anterior: " & "$" & FormatNumber(_debt - CDbl(txtTotal.Text), SharedState.MaxRows,
                                                                                TriState.True, TriState.True, TriState.True) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=8")

        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & "Efectivo Total De Pagos: " & "$" & FormatNumber(entrega, SharedState.MaxRows,
                                                                                TriState.True, TriState.True, TriState.True) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=9")

        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & "Restan por Pagar: " & "$" & FormatNumber(lblimporeentrege, SharedState.MaxRows,
                                                                                TriState.True, TriState.True, TriState.True) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=10")

        Return listaObser

    End Function

    ''' <summary>
    ''' List positions 6 to 10 are written back to the rows with the same IdLinea numbers. The list
    ''' must hold at least 11 items, or indexing throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub RestaurarObservFinTicket(cadena As List(Of String))
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & LiteralSql(cadena(6)) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=6")
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & LiteralSql(cadena(7)) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=7")
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & LiteralSql(cadena(8)) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=8")
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & LiteralSql(cadena(9)) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=9")
        SharedState.Database.Update_BD_Local("Deudas", "Observ='" & LiteralSql(cadena(10)) & "'", SharedState.Notes, SharedState.ShowDetails, "IdLinea=10")
    End Sub

    Private Shared Function LiteralSql(valor As Object) As String
        ' Doubling each single quote keeps the text inside its SQL literal. A Nothing value
        ' becomes an empty string through Convert.ToString.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Public Sub GuardarPago(entrega As Double)
        Dim IdCliente As Double = CDbl(txtTotal.Text)
        Dim ValesCadenaGuardado As String
        ValesCadenaGuardado = ""
        ' Builds a comma-separated list of column='value' pairs that Insert_BD_Local uses for the
        ' new Pagos row. The date and the amount are formatted with the current culture.
        ValesCadenaGuardado = ValesCadenaGuardado & "IdDeuda='" & _paymentCode & "'"
        ValesCadenaGuardado = ValesCadenaGuardado & ", FechaPago='" & DateTime.Now.ToShortDateString & "'"
        ValesCadenaGuardado = ValesCadenaGuardado & ", Anticipo='" & entrega & "'"
        ValesCadenaGuardado = ValesCadenaGuardado & ", IdEmpleado='" & LiteralSql(lblNomEmpleado.Tag) & "'"
        ValesCadenaGuardado = ValesCadenaGuardado & ", IdFpago='" & LiteralSql(lblNomFPago.Tag) & "'"
        ValesCadenaGuardado = ValesCadenaGuardado & ", Conceptos='Abono a:" & LiteralSql(_deliveryNote) & "'"
        ' A mixed payment also stores its cash and card parts. CDbl throws if either box holds
        ' non-numeric text.
        If lblNomFPago.Tag = FormasDePago.Mixto Then
            ValesCadenaGuardado = ValesCadenaGuardado & ", MontoMixtoEfectivo='" & CDbl(txtMixtoEfectivo.Text) & "'"
            ValesCadenaGuardado = ValesCadenaGuardado & ", MontoMixtoTarjeta='" & CDbl(txtMixtoTarjeta.Text) & "'"
        End If

        SharedState.Database.Insert_BD_Local("Pagos", ValesCadenaGuardado, SharedState.Notes, SharedState.ShowDetails)

        ' The debt is closed only when the amount handed over reaches the total. For example, 500
        ' against 500 closes it, but 499.99 does not.
        If CDbl(txtTotal.Text) <= entrega Then
            SharedState.Database.Update_BD_Local("deudas", "Status=Pagado", SharedState.Notes, SharedState.ShowDetails, "IdDeuda=" & _paymentCode)
        End If
    End Sub

    Private Sub HandleNoOpEvent(sender As Object, e As EventArgs) Handles txtTotal.TextChanged

    End Sub

    Private Sub HandlePrintCheckChanged(sender As Object, e As EventArgs) Handles chkImprimir.CheckedChanged
        ' Stores '1' or '0' as quoted text in Config.Imprimir. The same update is then sent a
        ' second time through aRequest, which refers to the same SharedState.Database object.
        Dim imprimir As String = IIf(chkImprimir.Checked = True, "1", "0")
        SharedState.Database.GrabacionBD("Update Config Set Imprimir=" & " '" & imprimir & "'")
        Dim aRequest As Utilidades.ConexionBD = SharedState.Database
        aRequest.GrabacionBD("Update Config Set Imprimir=" & " '" & imprimir & "'")
    End Sub

    Private Sub HandleCashDrawerCheckChanged(sender As Object, e As EventArgs) Handles chkCajetin.CheckedChanged
        ' Works like the print option, but writes to Config.Cajetin.
        Dim imprimir As String = IIf(chkCajetin.Checked = True, "1", "0")
        SharedState.Database.GrabacionBD("Update Config Set Cajetin=" & " '" & imprimir & "'")
        Dim aRequest As Utilidades.ConexionBD = SharedState.Database
        aRequest.GrabacionBD("Update Config Set Cajetin=" & " '" & imprimir & "'")
    End Sub

End Class
