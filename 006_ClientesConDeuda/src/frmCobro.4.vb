' Applies gift-card and deposit balances as payment on the checkout form, and records deposit
' movements in the database. The two button handlers open a selection dialog placed over this
' form. If the balance covers the sale, they move focus to the finish button; otherwise they lower
' the total shown by the amount applied. The public routines run SQL through a ConexionBD passed
' in. One adjusts a client's stored deposit balance, one writes the amount used on an invoice, and
' one logs each use under a number taken from ObtenerMaxConsumoDinDep.
Imports Ticket
Imports Utilidades
Imports System.Drawing.Printing
Imports System.Math
Imports CustomerDebtSupport

Partial Public Class frmCobro
    Inherits System.Windows.Forms.Form

    Private Sub ShowGiftCardSelector(sender As Object, e As EventArgs) Handles cmdPagoTarjetaRegalo.Click

        Dim ubicacionScreen As New Point(Me.Left, Me.Top)
        Dim tamScreen As New Size(Me.Width, Me.Height)
        Dim frm As New frmSelTarjetaRegalo(ubicacionScreen, tamScreen)
        Dim resultado As Integer = frm.ShowDialog()
        ' Any result other than OK leaves the amounts and the shown total untouched.
        If resultado = DialogResult.OK Then
            _cashierCode = frm.codigoTarjRegalo

            Dim valorVenta As String
            ' An empty total is read as 0, so any non-negative balance covers it.
            valorVenta = CDbl(IIf(txtTotal.Text.Length > 0, txtTotal.Text, "0"))
            _cardAmount = frm.saldoTarjReg
            ' _giftCardAmount keeps the full card balance, while _cardAmount is later capped to
            ' what the sale uses.
            _giftCardAmount = _cardAmount
            ' Example: a total of 50 and a balance of 80 give change of 30 and an applied amount
            ' of 50. Rounding uses SharedState.MaxRows decimals, the same count used for display.
            If _cardAmount >= valorVenta Then
                _changeAmount = Round(_cardAmount - valorVenta, SharedState.MaxRows)
                _cardAmount = valorVenta
                valorVenta = 0
                lblNomFPago.Text = "Pago con Tarjeta Regalo"
                ' Tag 2 marks the payment method for other code; the deposit handler sets 5.
                lblNomFPago.Tag = 2
                txtEntrega.Text = txtTotal.Text
                PosicionaUnControl(cmdTerminarVenta, EventArgs.Empty)
            Else
                ' Example: a balance of 30 against a total of 50 leaves 20 in txtTotal and
                ' txtEntrega, and the label shows 30 in place of its XXXXXX marker.
                _changeAmount = 0
                valorVenta = valorVenta - _cardAmount
                txtTotal.Text = FormatNumber(valorVenta, SharedState.MaxRows, TriState.False, TriState.False, TriState.False)
                txtEntrega.Text = txtTotal.Text
                lblInfoTarjetaRegalo.Text = lblInfoTarjetaRegalo.Text.Replace("XXXXXX", FormatNumber(_cardAmount, SharedState.MaxRows, TriState.False, TriState.False, TriState.False))
                lblInfoTarjetaRegalo.Visible = True
            End If
        End If
    End Sub

    Private Sub ShowDepositSelector(sender As Object, e As EventArgs) Handles cmdPagoDinDeposito.Click

        Dim ubicacionScreen As New Point(Me.Left, Me.Top)
        Dim tamScreen As New Size(Me.Width, Me.Height)
        Dim frm As New frmDinDeposito(ubicacionScreen, tamScreen, _clientCode)

        Dim resultado As Integer = frm.ShowDialog()
        If resultado = DialogResult.OK Then

            Dim valorVenta As String
            valorVenta = CDbl(IIf(txtTotal.Text.Length > 0, txtTotal.Text, "0"))

            _depositBalance = frm.Amount
            ' No change is computed for deposits; when the balance exceeds the total, the applied
            ' amount is simply capped to the total.
            _isLoaded = True

            If _depositBalance >= valorVenta Then

                _depositBalance = valorVenta
                valorVenta = 0
                lblNomFPago.Text = "Pago con Din y Depósitos"
                lblNomFPago.Tag = 5
                txtEntrega.Text = txtTotal.Text
                PosicionaUnControl(cmdTerminarVenta, EventArgs.Empty)
            Else
                valorVenta = valorVenta - _depositBalance

                txtTotal.Text = FormatNumber(valorVenta, SharedState.MaxRows, TriState.False, TriState.False, TriState.False)
                txtEntrega.Text = txtTotal.Text
                lblInfoDinDepsito.Text = lblInfoDinDepsito.Text.Replace("XXXXXX", FormatNumber(_depositBalance, SharedState.MaxRows, TriState.False, TriState.False, TriState.False))
                lblInfoDinDepsito.Visible = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Adds importe, which may be negative, to the client's stored saldo; a client with no
    ''' Dinero_Deposito row is left as is. A null saldo counts as 0, and the result is floored at 0,
    ''' so a saldo of 20 with an importe of -30 stores 0.
    ''' </summary>
    Public Sub AumentarDinDeposito(bd As ConexionBD, codigoCliente As Long, importe As Double)
        Dim dr As DataTableReader
        Dim consulta As String
        consulta = "SELECT * FROM Dinero_Deposito WHERE codCliente=" & codigoCliente
        dr = bd.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then
            Dim importeAcumulado As Double
            importeAcumulado = IIf(IsDBNull(dr("saldo")), 0, dr("saldo"))
            Dim Comando As String

            Dim SaldoReal = importeAcumulado + importe
            If SaldoReal < 0 Then
                SaldoReal = 0
            End If
            Comando = "UPDATE Dinero_Deposito SET saldo='" & SaldoReal & "',"
            bd.Update_BD_Local("Dinero_Deposito", Comando, "", True, "codCliente=" & codigoCliente)
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Stores the deposit amount used on invoice numFactura in the DinDeposito column of its año
    ''' row.
    ''' </summary>
    Public Sub VentaConDinDeposito(bd As ConexionBD, numFactura As Long, ValorConsumoDinDeposito As Double)
        Dim Comando As String = "UPDATE año SET DinDeposito='" & ValorConsumoDinDeposito & "',"

        bd.Update_BD_Local("año", Comando, "", True, "numero=" & numFactura)

    End Sub

    ''' <summary>
    ''' Logs one use of deposit money. The seller code comes from the sale row in año, or in año_b
    ''' when esBoleta is set, and is empty if no row matches. The terminal column gets 1 for a
    ''' boleta and 0 otherwise.
    ''' </summary>
    Public Sub GuardarConsumoDinDep(bd As ConexionBD, numVenta As Long, codcliente As Long,
                                    importe As Double, esBoleta As Boolean)
        Dim Consulta As String
        Consulta = "SELECT * FROM año WHERE numero=" & numVenta

        If esBoleta Then Consulta = "SELECT * FROM año_b WHERE numero=" & numVenta

        Dim dr As DataTableReader
        dr = bd.ConsultaBD_DataTableReader(Consulta)
        Dim codvendedor As String
        If dr.Read Then
            codvendedor = dr("codvendedor")
        Else
            codvendedor = ""
        End If
        dr.Close()

        Dim Cad As String
        Dim numConsumo As Long = ObtenerMaxConsumoDinDep(bd)
        Cad = "INSERT INTO consumo_dinyDep " &
            "(numero,fecha,factura,codcliente,importe,codvendedor,terminal) " &
            "VALUES ('" & numConsumo & "',"
        Cad &= "'" & Date.Now.ToShortDateString & "',"
        Cad &= "'" & numVenta & "',"
        Cad &= "'" & codcliente & "',"
        Cad &= "'" & importe & "',"
        ' Quotes in the seller code are doubled so that it stays inside its SQL literal.
        Cad &= "'" & codvendedor.Replace("'", "''") & "',"

        If esBoleta Then
            Cad &= "'" & 1 & "',"
        Else
            Cad &= "'" & 0 & "',"
        End If

        bd.Insert_BD_Local("consumo_dinyDep", Cad, SharedState.Notes, SharedState.ShowDetails, "")

    End Sub

    ''' <summary>
    ''' GuardarConsumoDinDep calls this just before each insert to number the new consumo_dinyDep
    ''' row.
    ''' </summary>
    Public Function ObtenerMaxConsumoDinDep(bd As ConexionBD) As Long
        'Se obtiene el valor máximo del contador entre los movimientos del Sistema
        Dim maxconsumo As Long = 0
        Dim Consulta As String

        Consulta = "SELECT MAX(numero) FROM consumo_dinyDep"
        Dim dr As DataTableReader
        dr = bd.ConsultaBD_DataTableReader(Consulta)
        If dr.Read Then
            If IsDBNull(dr.Item(0)) = False Then
                ' A missing or negative maximum returns 0. Otherwise the next number is the
                ' maximum plus one, so 41 gives 42.
                If dr.Item(0) >= 0 Then maxconsumo = dr.Item(0) + 1
            End If
        End If
        Return maxconsumo
    End Function

End Class
