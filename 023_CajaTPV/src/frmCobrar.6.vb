' Runs the payment step of a point-of-sale form: choosing a payment method, taking the amount
' handed over, working out change or outstanding debt, and closing the sale. SeleccionFPago stores
' the chosen method's code in lblNomFPago.Tag, and CalcularDeuda later uses that tag to choose
' between the mixed cash and card boxes and the single delivered amount. The Enter key in the
' delivered box, the exact-amount shortcut and the debt dialog all end in cmdTerminarVenta_Click
' or FinalizarVenta, and each closes the form with an OK result. The finish button's visibility
' also acts as a gate, because the ordinary sale path only finishes while that button is shown.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrinterSettings
Imports System.Math
Imports Utilidades
Imports PanelTactil
Imports System.Drawing.Printing

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The client code and name are passed to the debt dialog together with the computed amount.
    ''' </summary>
    Dim mCodCliente As Long
    Dim mNombreCliente As String
    Dim mColores As Utilidades.Colorear
    ''' <summary>
    ''' Set only when the debt dialog returns OK, before FinalizarVenta runs.
    ''' </summary>
    Dim bVentaConDeuda As Boolean
    ''' <summary>
    ''' Holds the payment name as displayed, after SeleccionFPago has removed the text up to the
    ''' first space.
    ''' </summary>
    Dim _nomFormaPago As String
    ''' <summary>
    ''' The finish handler checks this flag first and EsDineroDeposito second; a plain sale is
    ''' finished only when both are False.
    ''' </summary>
    Dim EsTarjetaRegalo As Boolean
    Dim EsDineroDeposito As Boolean

    '''''''''''''''''''''''''''''''''''''''''''''''''' Formas de pago '''''''''''''''''''''''''''''''''''''''''
    ' ACCESO DIRECTO

    Private Sub txtEntrega_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEntrega.KeyPress, txtMixtoEfectivo.KeyPress, txtMixtoTarjeta.KeyPress

        ' Enter in the mixed cash or card boxes does not match this test, so it falls through to
        ' the numeric key filter below.
        If sender.Name = "txtEntrega" _
        And e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If cmdTerminarVenta.Visible = True Then
                cmdTerminarVenta_Click(cmdTerminarVenta, New System.EventArgs())
            Else
                ' An empty or zero entry counts as paying the exact total, and an amount above the
                ' total is taken as cash. Any other amount leaves the form waiting.
                If txtEntrega.Text <> "" Then
                    If CDbl(txtEntrega.Text) = 0.0R Then
                        Entrega_Exacta()
                    ElseIf CDbl(txtEntrega.Text) > CDbl(txtTotal.Text) Then
                        SeleccionFPago(2, "EFECTIVO")
                        cmdTerminarVenta_Click(cmdTerminarVenta, New System.EventArgs())
                    End If
                Else
                    Entrega_Exacta()
                End If
            End If

        Else
            ' When the whole text is selected, the next key replaces it instead of being appended.
            If sender.SelectionLength = Len(sender.Text) Then _
            sender.Text = ""
            Dim p As New Comprobaciones
            e.KeyChar = p.textoNumerico(e.KeyChar, sender, gNumDecimales)
        End If

    End Sub

    ''' <summary>
    ''' Selecting code 2 makes the finish button visible, and cmdTerminarVenta_Click only completes
    ''' a plain sale while that button is shown.
    ''' </summary>
    Private Sub Entrega_Exacta()
        txtEntrega.Text = txtTotal.Text
        SeleccionFPago(2, "EFECTIVO")
        cmdTerminarVenta_Click(cmdTerminarVenta, New System.EventArgs())
    End Sub

    Public Sub SeleccionFPago(ByVal codigo As String, ByVal nombre As String)

        lblNomFPago.Tag = codigo

        ' Keeps only the text after the first space, so "PAGO MIXTO" is shown as "MIXTO" and "VALE
        ' EXACTO X" as "EXACTO X".
        If InStr(nombre, " ") > 0 Then nombre = Mid(nombre, InStr(nombre, " ") + 1)
        lblNomFPago.Text = nombre

        ' The code arrives as a string, so CDbl throws if it is not numeric. Code 1 opens the
        ' mixed-payment panel, code 2 pays the exact total, and any other code waits until the
        ' delivered amount reaches the total.
        If CDbl(codigo) = 1 Then
            'pagamixto
            frPagoMixto.Top = Label2.Top
            frPagoMixto.Visible = True
            ' Zeroes the single delivered amount, so mixed payments are read only from the cash
            ' and card boxes.
            txtEntrega.Text = FormatNumber(0, gNumDecimales)
            txtMixtoTarjeta.Focus()
        ElseIf CDbl(codigo) = 2 Then
            'pagovaleexacto
            txtEntrega.Text = txtTotal.Text
            ' The delivered text is set first, so its TextChanged handler runs before the button
            ' is made visible.
            cmdTerminarVenta.Visible = True
        Else
            If txtEntrega.Text.Length > 0 Then
                If (CDbl(txtEntrega.Text) >= CDbl(txtTotal.Text)) = True Then
                    cmdTerminarVenta.Visible = True
                Else
                    txtEntrega.Focus()
                End If
            Else
                txtEntrega.Focus()
            End If
        End If
        _nomFormaPago = lblNomFPago.Text
    End Sub

    Private Sub txtnumVale_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumVale.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmdAplicaVale_Click(cmdAplicaVale, New System.EventArgs())
        End If
    End Sub

    Private Sub txtObsVenta_LostFocus(sender As Object, e As EventArgs) _
    Handles txtObsVenta.LostFocus _
        , txtnumVale.LostFocus _
        , txtEntrega.LostFocus _
        , txtMixtoEfectivo.LostFocus _
        , txtMixtoTarjeta.LostFocus

        ' Restores the normal textbox colour for all five fields when they lose focus.
        sender.BackColor = mColores.ObtenercolorTextBox
    End Sub

    Private Sub txtEntrega_TextChanged(sender As Object, e As EventArgs) Handles txtEntrega.TextChanged
        ' When either box is empty, the change is reset to zero and the finish button is hidden,
        ' which blocks finishing from the Enter key.
        If txtEntrega.Text.Length > 0 And txtTotal.Text.Length > 0 Then
            CalcularCambio()
        Else
            txtCambio.Text = FormatNumber(0, gNumDecimales)
            cmdTerminarVenta.Visible = False
        End If
    End Sub

    'PANEL FPAGO
    Private Sub tmrFormasPago_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFormasPago.Tick
        ' Tag counts the ticks. Ticks 0 to 2 toggle between the focus colour and the background,
        ' and the fourth tick sets the focus colour and restarts the count. The timer stays
        ' enabled, so the blinking repeats every four ticks.
        If frFormasPago.Tag < 3 Then
            If frFormasPago.BackColor = mColores.ObtenerColor_Foco Then
                frFormasPago.BackColor = gColorFondo
            Else
                frFormasPago.BackColor = mColores.ObtenerColor_Foco
            End If
            frFormasPago.Tag = CInt(frFormasPago.Tag) + 1
        Else
            frFormasPago.BackColor = mColores.ObtenerColor_Foco
            tmrFormasPago.Enabled = True
            frFormasPago.Tag = 0
        End If
    End Sub

    Private Function TieneElProductoAlgoEnSeriesDeGarantias() As Boolean

        TieneElProductoAlgoEnSeriesDeGarantias = False

        Dim DatosProductos_tblLinTemporal As DataTableReader
        ' gTemporalVenta is appended as the WHERE condition that picks out the current sale's
        ' temporary lines.
        DatosProductos_tblLinTemporal = gsBaseCentralizada.ConsultaBD_DataTableReader("select Serie from tblLinTemporal where " & gTemporalVenta)

        ' The loop reads every row without stopping early, so the reader is fully consumed before
        ' it is closed. A null serial counts as empty.
        While DatosProductos_tblLinTemporal.Read
            Dim Serie_De_Producto As String = IIf(IsDBNull(DatosProductos_tblLinTemporal.Item("Serie")), "", DatosProductos_tblLinTemporal.Item("Serie"))
            If Serie_De_Producto <> "" = True Then
                TieneElProductoAlgoEnSeriesDeGarantias = True
            End If
        End While

        DatosProductos_tblLinTemporal.Close()

    End Function


    Private Function SonProductosGarantiasTiempoAntiguo() As Boolean

        SonProductosGarantiasTiempoAntiguo = False

        Dim DatosProductos_tblLinTemp As DataTableReader
        ' Uses the same query and test as the previous function, so both give the same result for
        ' the same temporary sale.
        DatosProductos_tblLinTemp = gsBaseCentralizada.ConsultaBD_DataTableReader("select Serie from tblLinTemporal where " & gTemporalVenta)

        While DatosProductos_tblLinTemp.Read
            Dim Serie_De_Producto As String = IIf(IsDBNull(DatosProductos_tblLinTemp.Item("Serie")), "", DatosProductos_tblLinTemp.Item("Serie"))
            If Serie_De_Producto <> "" = True Then
                SonProductosGarantiasTiempoAntiguo = True
            End If
        End While

        DatosProductos_tblLinTemp.Close()

    End Function


#Region "Finalizar Venta"

    ' FINALIZAR VENTA

    Private Sub cmdTerminarVenta_Click(sender As Object, e As EventArgs) _
    Handles cmdTerminarVenta.Click
        Dim ConImpresora As Boolean
        ConImpresora = True

        If EsTarjetaRegalo = True Then
            FinalizarTarjetaRegalo()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        ElseIf EsDineroDeposito = True Then
            FinalizarDineroDeposito()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' The already-closed check runs only for sales that contain multiproducts or packages
            ' and only for dispenser 9999. If an invoice is selected, it then opens the preview
            ' before finishing.
            If gHayMultiproductosAsociados = True Or gHayPaquetesEnVenta = True Then

                Dim CerradaAntes_Boleta As Boolean = False
                Dim NumFacturaReal As Long = 0
                Dim EsFactura As Boolean = False

                If gBolFactura = "F" Then EsFactura = True

                If gIdDispensador = 9999 Then
                    CerradaAntes_Boleta = gFacturacion.VentaYaCerrada(gsBaseCentralizada, _
                                                                      gTemporalVenta, NumFacturaReal, _
                                                                      EsFactura)
                End If

                If CerradaAntes_Boleta = True And gIdDispensador = 9999 Then
                    If frBoletaFactura.Visible Then
                        If optFactura.Checked = True Then
                            btnVistaPrevia_Click(sender)
                        End If
                    End If
                End If
            End If

            If ConImpresora Then
                ' The button is hidden before FinalizarVenta runs, so a repeated call finds it
                ' hidden and does not finish the sale a second time.
                If cmdTerminarVenta.Visible Then
                    cmdTerminarVenta.Visible = False
                    FinalizarVenta()
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                MsgBox(" No existe factura   " & _
                        vbCr & _
                        " Imposible terminar la venta." & vbCr & _
                        " Compruébela por favor     ", , _
                         "  Imposible cerrar Factura                   ")
            End If
        End If
    End Sub

    Private Sub cmdDeuda_Click(sender As Object, e As EventArgs) Handles cmdDeuda.Click
        ' Places the debt dialog to the right of the vertical separator and below the top
        ' separator, sized from the form's width and height.
        Dim Posicion As New System.Drawing.Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
        Dim Tamano As New System.Drawing.Size(Me.Width - Posicion.X, Me.Height - fr_SeparacionH1.Height)
        Dim Deuda As Double = CalcularDeuda()
        Dim frmDeuda As New frmInfoDeuda(Posicion, Tamano, mCodCliente, mNombreCliente, Deuda)
        Dim Resultado As DialogResult = frmDeuda.ShowDialog()
        If Resultado = DialogResult.OK Then
            bVentaConDeuda = True
            FinalizarVenta()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the total minus what was handed over. For example, a total of 50 with mixed cash 20
    ''' and card 15 gives 15. Overpayment gives a negative result, and empty boxes count as zero.
    ''' </summary>
    Private Function CalcularDeuda() As Double
        CalcularDeuda = 0.0R
        Dim Entregado As Double
        Dim TotalVenta As Double = CDbl(txtTotal.Text)
        ' Tag 1 is the mixed-payment code set by SeleccionFPago.
        If lblNomFPago.Tag = 1 Then
            Dim Efectivo As Double = 0.0R
            Dim Tarjeta As Double = 0.0R
            If txtMixtoEfectivo.Text.Length > 0 Then Efectivo = CDbl(txtMixtoEfectivo.Text)
            If txtMixtoTarjeta.Text.Length > 0 Then Tarjeta = CDbl(txtMixtoTarjeta.Text)
            Entregado = Efectivo + Tarjeta
        Else
            If txtEntrega.Text.Length > 0 Then
                Entregado = CDbl(txtEntrega.Text)
            Else
                Entregado = 0.0R
            End If
        End If
        CalcularDeuda = TotalVenta - Entregado
    End Function

#End Region

    Public Sub GraboFacturaAplicadaEnTarjetaRegalo(ByVal numTarjeta As Long, ByVal NumeroFacturaReal As Long)
        ' The statement ends at "where NumVenta=", and the row condition is passed separately. For
        ' card 1234 and invoice 567, Vale becomes 'Tarjeta_regalo:567' on rows matching
        ' "NumVenta=1234".
        Dim Str As String = "update tblLinFact set Vale='Tarjeta_regalo:" & NumeroFacturaReal & "' where NumVenta="
        gsBaseCentralizada.Update_BD_Local("tblLinFact", Str, gPuertoCentral, gEstaEnRed, "NumVenta=" & numTarjeta, False, "", "", "", 0)

    End Sub

End Class
