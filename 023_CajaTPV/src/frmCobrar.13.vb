' Handles the checkout form's payment-side events: paying with a gift card, choosing a customer
' and delivery driver for a home-delivery order, blinking highlights, and reacting to
' document-type and payment-panel changes. Most handlers open a modal picker placed over the area
' right of the vertical separator and below the top separator, then act only when it returns OK.
' Choices are stored in form fields and written to the local database with Update_BD_Local calls
' keyed on the till number. The gift-card fields are set by the gift-card handler.
Imports VB = Microsoft.VisualBasic
Imports Utilidades

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "

    Private ClienteSel As Cliente
    Private colores As Colorear
    Private empleadoActual As Empleado
    ''' <summary>
    ''' Identifier of the gift card chosen in the picker; set only when that dialog returns OK.
    ''' </summary>
    Private idTarjetaRegalo As Long
    ''' <summary>
    ''' Card balance left over after the card covers the whole sale; zero when the card falls short.
    ''' </summary>
    Private restoTarjetaRegalo As Double
    ''' <summary>
    ''' Full card balance as read from the picker, kept before importeTarjetaRegalo is capped to the
    ''' sale total.
    ''' </summary>
    Private saldoTarjetaRegalo As Double
    ''' <summary>
    ''' Gates lblDisponibles_Click: the mail dialog opens only while this is True.
    ''' </summary>
    Private correoPendiente As Boolean
    ''' <summary>
    ''' Number of copies returned by the delivery-driver picker.
    ''' </summary>
    Private copiasRepartidor As Integer

#End Region

    ''' <summary>
    ''' Returns True only when the text splits into a non-empty first part and a second part that
    ''' itself splits into two non-empty pieces. Empty input returns False without splitting.
    ''' </summary>
    Private Function ValidarFormato(texto As String) As Boolean
        Dim valido As Boolean = False
        If texto.Length > 0 Then
            If texto.Contains("") Then
                Dim parte1 As String = Split(texto, "", -1, CompareMethod.Binary)(0)
                Dim parte2 As String = Split(texto, "", -1, CompareMethod.Binary)(1)
                If parte1.Length > 0 And parte2.Length > 0 Then
                    If parte2.Contains("") Then
                        If Split(parte2, "", -1, CompareMethod.Binary)(0).Length > 0 And Split(parte2, "", -1, CompareMethod.Binary)(1).Length > 0 Then
                            valido = True
                        End If
                    End If
                End If
            End If
        End If
        Return valido
    End Function

    ''' <summary>
    ''' Opens the mail service dialog modally, then reloads the mail data once it closes so the form
    ''' shows the result.
    ''' </summary>
    Private Sub lblDisponibles_Click(sender As System.Object, e As System.EventArgs) Handles lblDisponibles.Click
        If correoPendiente = True Then
            Dim frmCorreo As New ServicioCorreos.frmPrincipal(_conexion, IdEmpresa, IdTerminal, UsuarioBD)
            frmCorreo.ShowDialog()
            CargarDatosCorreo()
        End If
    End Sub

    ''' <summary>
    ''' Example: total 50 and card balance 80 give a remainder of 30, an applied amount of 50 and a
    ''' total of 0. Balance 20 against total 50 gives a remainder of 0 and a displayed total of 30.
    ''' </summary>
    Private Sub cmdPagoTarjetaRegalo_Click(sender As System.Object, e As System.EventArgs) Handles cmdPagoTarjetaRegalo.Click
        Dim posicion = New Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
        Dim tamano = New Size(Me.Width - posicion.X, Me.Height - fr_SeparacionH1.Height)

        Dim selTarjeta = New frmSelTarjetaRegalo(posicion, tamano)
        If selTarjeta.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            idTarjetaRegalo = selTarjeta.IdTarjeta
            Dim total As String = CStr(CDbl(IIf(txtTotal.Text.Length > 0, txtTotal.Text, "")))
            importeTarjetaRegalo = selTarjeta.Saldo
            saldoTarjetaRegalo = importeTarjetaRegalo
            ' Card covers the sale: cap the applied amount to the total, keep the surplus in
            ' restoTarjetaRegalo, and offer the finish-sale button.
            If importeTarjetaRegalo >= CDbl(total) Then
                restoTarjetaRegalo = Math.Round(importeTarjetaRegalo - CDbl(total), NDecimales)
                importeTarjetaRegalo = CDbl(total)
                total = CStr(0)
                SeleccionFPago(CStr(6), "")
                cmdTerminarVenta.Visible = True
                CambiarEstadoBoton(cmdTerminarVenta, EstadoBoton.Resaltado)
            Else
                ' Card falls short: the whole balance is applied, the displayed total drops by it,
                ' and the info label is moved over the voucher label's position and size to show
                ' the applied amount.
                restoTarjetaRegalo = 0
                total = CStr(CDbl(total) - importeTarjetaRegalo)
                txtTotal.Text = FormatNumber(total, NDecimales, TriState.True, TriState.False, TriState.True)
                lblInfoTarjetaRegalo.Location = lblInfoVale.Location
                lblInfoTarjetaRegalo.Size = lblInfoVale.Size
                lblInfoTarjetaRegalo.Text = lblInfoTarjetaRegalo.Text.Replace("", FormatNumber(importeTarjetaRegalo, NDecimales, TriState.True, TriState.False, TriState.True))
                lblInfoTarjetaRegalo.Visible = True
            End If
        End If
    End Sub

#Region " Pedido a domicilio "

    ''' <summary>
    ''' A customer is required before the driver step. If none is set, the client picker runs first,
    ''' and cancelling it skips the driver picker entirely.
    ''' </summary>
    Private Sub btnPedidoDomicilio_Click(sender As System.Object, e As System.EventArgs) Handles btnPedidoDomicilio.Click

        Dim banActivarSelCliente As Boolean = True

        If ClienteSel Is Nothing Then

            banActivarSelCliente = False

            Dim posicion = New Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
            Dim tamano = New Size(Me.Width - posicion.X, Me.Height - fr_SeparacionH1.Height)

            Dim selCliente = New frmSelClienteFactura(posicion, tamano, empleadoActual, True)
            If selCliente.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ClienteSel = selCliente.ClienteSel
                lblNomCliente.Text = ClienteSel.Nombre & " " & ClienteSel.Apellidos
                lblNomCliente.Visible = True
                ' Records the till number in the local document's customer data and starts
                ' blinking the delivery button to flag the pending order.
                BD_Local.Update_BD_Local("Documentos", "FORMASPAGO", "", True, "CLIENTE = " & CStr(NCaja), False, "", "", "", 0)
                tmrResaltoPedidoDom.Enabled = True
                banActivarSelCliente = True
            End If
        Else
            lblNomCliente.Text = ClienteSel.Nombre & " " & ClienteSel.Apellidos
            lblNomCliente.Visible = True
            BD_Local.Update_BD_Local("Documentos", "FORMASPAGO", "", True, "CLIENTE = " & CStr(NCaja), False, "", "", "", 0)
            tmrResaltoPedidoDom.Enabled = True
            banActivarSelCliente = True
        End If

        If banActivarSelCliente Then

            Dim posicion = New Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
            Dim tamano = New Size(Me.Width - posicion.X, Me.Height - fr_SeparacionH1.Height)

            Dim selRepartidor = New frmRepartidor(posicion, tamano, empleadoActual)
            If selRepartidor.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                copiasRepartidor = selRepartidor.copias

                ' With no driver chosen, the document's driver is written as '0'. Single quotes in
                ' the code are doubled so the SQL literal stays intact.
                If selRepartidor.Valor.Count > 0 Then
                    Dim rep As Empleado = selRepartidor.Valor(0)
                    BD_Local.Update_BD_Local("Documentos", "REPARTIDOR = '" & Replace(rep.Codigo, "'", "''") & "'", "", True, "CAJA = " & CStr(NCaja), False, "", "", "", 0)
                Else
                    BD_Local.Update_BD_Local("Documentos", "REPARTIDOR = '" & CStr(0) & "'", "", True, "CAJA = " & CStr(NCaja), False, "", "", "", 0)
                End If

                ' A driver note replaces the sale note and is stored with quotes escaped.
                If selRepartidor.Observacion.Length > 0 Then
                    txtObsVenta.Text = selRepartidor.Observacion
                    BD_Local.Update_BD_Local("Documentos", "OBSERVACION = '" & Replace(txtObsVenta.Text, "'", "''") & "'", "", True, "CLIENTE = " & CStr(NCaja), False, "", "", "", 0)
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Each tick swaps the button between the highlight and normal colours, so it blinks while the
    ''' timer runs.
    ''' </summary>
    Private Sub tmrResaltoPedidoDom_Tick(sender As System.Object, e As System.EventArgs) Handles tmrResaltoPedidoDom.Tick
        If btnPedidoDomicilio.BackColor = colores.ObtenerColor_Resalto Then
            btnPedidoDomicilio.BackColor = colores.ObtenercolorFondoBoton
        Else
            btnPedidoDomicilio.BackColor = colores.ObtenerColor_Resalto
        End If
    End Sub

    ''' <summary>
    ''' Same blink for the payment-method frame, alternating the child and focus colours.
    ''' </summary>
    Private Sub tmrResaltoFormas_Tick(sender As System.Object, e As System.EventArgs) Handles tmrResaltoFormas.Tick
        If frFormasPago.BackColor = colores.ObtenercolorHijo Then
            frFormasPago.BackColor = colores.ObtenerColor_Foco
        Else
            frFormasPago.BackColor = colores.ObtenercolorHijo
        End If
    End Sub

    Private Sub cmbRepDom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRepDom.SelectedIndexChanged
        ' Converts the zero-based index to a one-based number, so the first entry gives 1 and no
        ' selection (-1) gives 0.
        NRepartidor = cmbRepDom.SelectedIndex + 1
        RepartidoraDomicilio = cmbRepDom.Text
    End Sub

    Private Sub panelFormasPago_ColorActivadoChanged(sender As System.Object, e As System.EventArgs) Handles panelFormasPago.ColorActivadoChanged
        ' Stores the panel's activated state as '1' or '0' and mirrors it in
        ' FormasPagoEstaActivado.
        BD_Local.Update_BD_Local("", "etiqueta='" & IIf(panelFormasPago.ColorActivado, 1, 0) & "'", "", True, "caja=" & IdEmpresa & IdTerminal & "", False, "", "", "", 0)
        FormasPagoEstaActivado = panelFormasPago.ColorActivado
    End Sub

#Region " Tipo Documento "

    ''' <summary>
    ''' Does nothing unless electronic invoicing or receipts are on. err starts True, so only when
    ''' SSTipo is 1 is the closed-sale check run.
    ''' </summary>
    Private Sub rbFactura_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbFactura.CheckedChanged
        If (FacturacionElectronica Or BoletaElectronica) Then
            Dim err As Boolean = True

            Dim pTipoDoc As Long = 0
            Dim pedidoDomicilio As Boolean = False

            If TipoPedido = "" Then pedidoDomicilio = True

            If SSTipo = 1 Then
                err = pro.VentaYaCerrada(BD_Local, NCaja, pTipoDoc, pedidoDomicilio)
            End If

            ' The invoice is activated only if that check passed, SSTipo is 1, the receipt/invoice
            ' frame is visible and optFactura is checked.
            If err And SSTipo = 1 Then
                If frBoletaFactura.Visible Then
                    If optFactura.Checked Then
                        ActivarFactura(sender)
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
