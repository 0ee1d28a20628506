' Keeps the payment form's amounts consistent while the cashier types. The txtMixtoTarjeta and
' txtMixtoEfectivo boxes fill each other in. Every edit ends in CE_CalcularCambio, which derives
' txtCambio and decides whether cmdTerminarVenta or cmdDeuda appears. The CE_CambioFPMixto and
' CE_ImporteFPMixto flags stop one mixed-payment handler from recomputing when the other writes
' into its box. CE_RpVentasNormales.ImporteDinDep can either settle the whole sale and close the
' form or be subtracted from txtTotal. Two checkboxes save cashier preferences to
' CajeroUtilidades, and the optAlbaran panel appears only after a licence check.
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read here only through tests against zero: cmdDeuda can be shown only when this is positive.
    ''' </summary>
    Private CE_TotalVenta As Long
    Private CE_RpVentasNormales As ConfigurarRpVenta
    Private CE_PrimeraCarga As Boolean
    ''' <summary>
    ''' Set by the card handler while it rewrites txtMixtoEfectivo, so the cash handler skips its
    ''' body. CE_ImporteFPMixto plays the mirror role, so neither TextChanged handler can feed the
    ''' other endlessly.
    ''' </summary>
    Private CE_CambioFPMixto As Boolean
    Private CE_ImporteFPMixto As Boolean
    Private CE_DinDepRecordado As Boolean
    ''' <summary>
    ''' Holds the part of the sale settled by ImporteDinDep: the full total when that amount
    ''' suffices, otherwise all of ImporteDinDep.
    ''' </summary>
    Private CE_ImporteFraTarjeta As Double
    Private CE_NoVendemos As Boolean

    Private Sub txtMixtoTarjeta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMixtoTarjeta.TextChanged
        Dim ImporteVenta As Double
        Dim ImporteEntregado As Double
        Dim ImporteTarjeta As Double
        If CE_ImporteFPMixto = False Then
            CE_CambioFPMixto = True
            If txtMixtoTarjeta.Text.Length > 0 Then
                ImporteTarjeta = CDbl(txtMixtoTarjeta.Text)
                ImporteEntregado = 0
                If txtMixtoEfectivo.Text.Length > 0 Then
                    ImporteEntregado = CDbl(txtMixtoEfectivo.Text)
                End If
                ImporteVenta = CDbl(txtTotal.Text)
                ' The cash box gets whatever the card leaves. For example, with a total of 50, a
                ' card amount of 20 gives cash 30 and change 0, while a card amount of 60 gives
                ' cash 0 and change 10.
                ImporteEntregado = ImporteVenta - ImporteTarjeta
                If ImporteEntregado < 0 Then
                    'si el efectivo introducido supera el total de la venta
                    txtMixtoEfectivo.Text = FormatNumber(0, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.False)
                    txtMixtoCambio.Text = FormatNumber(-ImporteEntregado, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Else
                    'mostramos el resto en efectivo
                    txtMixtoEfectivo.Text = FormatNumber(ImporteEntregado, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    txtMixtoCambio.Text = FormatNumber(0, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If
            Else
                ' Clearing the card box puts the full total back into the cash box.
                txtMixtoEfectivo.Text = txtTotal.Text
            End If
            CE_CambioFPMixto = False
        End If
        ' Called even when the guard skipped the body, so txtCambio follows every edit.
        Call CE_CalcularCambio()
    End Sub

    ''' <summary>
    ''' Unlike the card handler, this one only recomputes txtMixtoCambio and leaves the card amount
    ''' as typed.
    ''' </summary>
    Private Sub txtMixtoEfectivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMixtoEfectivo.TextChanged
        Dim ImporteTotalPagado As Double
        Dim ImporteVenta As Double
        Dim ImporteEntregado As Double
        Dim ImporteDatafono As Double
        If CE_CambioFPMixto = False Then
            CE_ImporteFPMixto = True
            If txtMixtoEfectivo.Text.Length > 0 Then
                ImporteEntregado = CDbl(txtMixtoEfectivo.Text)
                ImporteDatafono = 0
                If txtMixtoTarjeta.Text.Length > 0 Then
                    ImporteDatafono = CDbl(txtMixtoTarjeta.Text)
                End If
                ImporteVenta = CDbl(txtTotal.Text)
                ImporteTotalPagado = ImporteEntregado + ImporteDatafono
                ' For example, a total of 50 with cash 40 and card 20 gives 60 paid and change 10.
                ' With cash 20 instead, the change is 0.
                If ImporteTotalPagado >= ImporteVenta Then
                    txtMixtoCambio.Text = FormatNumber(ImporteTotalPagado - ImporteVenta, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                Else
                    txtMixtoCambio.Text = FormatNumber(0, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If
            Else
                ' Emptying the cash box moves the full total to the card box. CE_ImporteFPMixto is
                ' still True during this write, so the card handler does not refill the cash box.
                txtMixtoTarjeta.Text = txtTotal.Text
            End If
            CE_ImporteFPMixto = False
        End If
        Call CE_CalcularCambio()
    End Sub

    Private Sub CE_CalcularCambio()
        Dim Importe As Double
        Dim Total As Double

        Importe = 0
        If Me.frPagoMixto.Visible = True Then
            ' In mixed mode both boxes must be filled, otherwise Importe stays 0. Every text read
            ' here must parse with CDbl, or it throws.
            If txtMixtoTarjeta.Text.Length > 0 And txtMixtoEfectivo.Text.Length > 0 Then
                Importe = CDbl(txtMixtoEfectivo.Text) + CDbl(txtMixtoTarjeta.Text)
            End If
        ElseIf txtEntrega.Text.Length > 0 Then
            Importe = CDbl(txtEntrega.Text)
        End If
        Total = CDbl(txtTotal.Text)
        ' Equality counts as fully paid: 50 paid against 50 gives change 0 and hides cmdDeuda.
        If Importe >= Total Then
            txtCambio.Text = FormatNumber(Importe - Total, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            cmdDeuda.Visible = False
            If lblNomFPago.Tag = 2 Then
                '---para que no se cierre la venta automáticamente al pasar la tarjeta
                tmrFormasPago.Enabled = False
            Else
                cmdTerminarVenta.Visible = True
            End If
        Else
            txtCambio.Text = FormatNumber(0, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' cmdDeuda is hidden first. It comes back only on first load, while VentaYaCerrada
            ' reports gNumTicket as still open, and with a positive CE_TotalVenta.
            If gDeudaYa = True Then
                cmdDeuda.Visible = False
                Dim VentaCerrada As Boolean = gVentas.VentaYaCerrada(CE_ConsultaBD1, gNumTicket, 0, False)
                If CE_PrimeraCarga = True And VentaCerrada = False Then
                    If CE_TotalVenta > 0 Then cmdDeuda.Visible = True
                End If
            Else
                ' When CE_TotalVenta is zero or negative, cmdDeuda keeps whatever visibility it
                ' had.
                If CE_TotalVenta > 0 Then
                    'si la facturación en Clientes obligatoria no puede vender sin seleccionarlo
                    If (gForzarFacturaCliente.ToUpper() = "SI") = False And CE_NoVendemos = True Then
                        cmdDeuda.Visible = True
                    Else
                        cmdDeuda.Visible = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdCancelarDinDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarDinDep.Click
        ' Cancelling leaves txtTotal and CE_ImporteFraTarjeta untouched.
        frInfoDinDep.Visible = False
        txtEntrega.ReadOnly = False
    End Sub

    Private Sub cmdAceptarDinDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptarDinDep.Click
        CE_DinDepRecordado = True
        ' For example, with a total of 80, an ImporteDinDep of 100 settles everything. An
        ' ImporteDinDep of 30 instead gives CE_ImporteFraTarjeta 30 and a new txtTotal of 50,
        ' still to be paid.
        If CE_RpVentasNormales.ImporteDinDep >= CDbl(txtTotal.Text) Then
            CE_ImporteFraTarjeta = CDbl(txtTotal.Text)
            ' txtEntrega and the tag are set before FinalizarVenta runs, and the form closes with
            ' OK only afterwards.
            txtEntrega.Text = txtTotal.Text
            lblNomFPago.Tag = 1
            Call FinalizarVenta()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            CE_ImporteFraTarjeta = CE_RpVentasNormales.ImporteDinDep
            Dim total As Double = CDbl(txtTotal.Text) - CE_RpVentasNormales.ImporteDinDep
            txtTotal.Text = FormatNumber(total, CE_Usuario.cDecimales, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            frInfoDinDep.Visible = False
            txtEntrega.ReadOnly = False
        End If
    End Sub

    Private Sub chkImprimirTicket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImprimirTicket.CheckedChanged
        Dim chk As String = IIf(chkImprimirTicket.Checked, "SI", "NO")
        CE_ImprimirTicket = chkImprimirTicket.Checked
        ' Deleting before inserting leaves one row per option and cashier key. The key is
        ' gServidor & gRutaSQL with single quotes doubled, and Valor stores "SI" or "NO".
        CE_ConsultaBD1.GrabacionBD("DELETE FROM CajeroUtilidades WHERE Opcion = 'ImprimirTicket' AND Cajero = '" & Replace(gServidor & gRutaSQL, "'", "''") & "'")
        CE_ConsultaBD1.GrabacionBD("INSERT INTO CajeroUtilidades (Opcion, Cajero, Valor) VALUES ('ImprimirTicket', '" & Replace(gServidor & gRutaSQL, "'", "''") & "', '" & chk & "')")

    End Sub

    Private Sub chk_Cajetin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Cajetin.CheckedChanged
        Dim chk As String = IIf(chk_Cajetin.Checked, "SI", "NO")
        CE_Cajon = chk_Cajetin.Checked
        ' Same pattern as the ticket option, under Opcion 'Cajetin', after updating CE_Cajon in
        ' memory.
        CE_ConsultaBD1.GrabacionBD("DELETE FROM CajeroUtilidades WHERE Opcion = 'Cajetin' AND Cajero = '" & Replace(gServidor & gRutaSQL, "'", "''") & "'")
        CE_ConsultaBD1.GrabacionBD("INSERT INTO CajeroUtilidades (Opcion, Cajero, Valor) VALUES ('Cajetin', '" & Replace(gServidor & gRutaSQL, "'", "''") & "', '" & chk & "')")

    End Sub

    Private Sub optAlbaran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlbaran.CheckedChanged
        'OPCIÓN NOMBRE DE ALBARAN
        frAlbaran.Location = frFormasPago.Location
        If optAlbaran.Checked = True Then
            Dim NoHayLic As New Utilidades.Utilidades1(CE_ConsultaBD1, gServidor, gRutaSQL, gClave, Application.StartupPath)
            ' When ObtenerTipoLic returns "0", the modal frmModCaducado is shown and the panel
            ' stays hidden, even though optAlbaran remains checked.
            If NoHayLic.ObtenerTipoLic = "0" Then
                Dim sms As New Avisos.frmModCaducado(gPuertoOpinion, gServidor, gRutaSQL, gClaveAvisos, gModulosCaducados)
                sms.ShowDialog()
                frAlbaran.Visible = False
            Else
                ' ObtenerNombreAlbaran gets the sender before the panel becomes visible.
                Call ObtenerNombreAlbaran(sender)
                frAlbaran.Visible = optAlbaran.Checked
            End If
        Else
            frAlbaran.Visible = False
        End If
    End Sub

End Class
