' Code-behind for part of a checkout form. Checking optFacturaA5 picks a print-layout routine by
' application type. Two handlers hide a notice panel, one also repositioning it. A voucher dialog
' changes the displayed total, and the field impCupones keeps the voucher amount last applied so a
' later voucher replaces it rather than stacking.
Option Compare Text

Imports BaseDatos.ClsDatos
Imports FacturacionElectronicaPV

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at zero, so the first voucher has nothing to add back.
    ''' </summary>
    Dim impCupones As Double

    Private Sub optFacturaA5_CheckedChanged(sender As Object, e As System.EventArgs) Handles optFacturaA5.CheckedChanged

        If sender Is optFacturaA5 Then
            If optFacturaA5.Checked = True Then
                If ClsVariables.gTipoApp = gTipoHOSTALIA Then

                    PictBImpSeparacion(sender)
                Else
                    BloqueaImpresion(sender)
                End If

            End If
        End If

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As System.EventArgs) Handles PictureBox2.Click
        ' Hidden first, then re-anchored under frBoletaFactura and aligned with fr_ImpTickets.
        frTicketAviso.Visible = False
        frTicketAviso.Left = fr_ImpTickets.Left
        frTicketAviso.Width = SeparacionV2.Width
        frTicketAviso.Top = frBoletaFactura.Top
    End Sub

    Private Sub Button14_Click(sender As Object, e As System.EventArgs) Handles Button14.Click
        frTicketAviso.Visible = False
    End Sub

    Public Sub MostrarBonoDenda()
        Dim posicion As Point
        Dim tamano As Size


        ' Form Left/Top are added so the dialog sits in screen coordinates beside fr_SeparacionV
        ' and below fr_SeparacionH1, filling the rest of the form.
        posicion = New Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
        tamano = New Size(Me.Width - posicion.X, Me.Height - fr_SeparacionH1.Height)

        Dim bonoDenda As New FacturacionElectronicaPV.frmBonoDenda( _
            ClsVariables.gdbRutaFichero, _
            ClsVariables.gSistemaBonoDenda, _
            ClsVariables.gTipoImpresora, _
            ClsVariables.gTipoConexion, _
            posicion, tamano)

        If bonoDenda.ShowDialog = DialogResult.OK Then
            ' Overwrites the previous voucher amount; the displayed total gets the previous amount
            ' back before the new one is subtracted, and can still go negative.
            Dim impCuponesAnterior As Double = impCupones
            impCupones = bonoDenda.importeBonoDenda

            ' An empty total counts as zero; non-numeric text makes CDbl throw.
            Dim impTotal As Double = If(txtTotal.Text.Length > 0, CDbl(txtTotal.Text), 0)
            ' Example: total 100, previous voucher 10, new 15 gives 100 + 10 - 15 = 95.
            impTotal = impTotal + impCuponesAnterior - impCupones

            ' No leading zero, no digit grouping, and negative totals appear in parentheses.
            txtTotal.Text = FormatNumber(impTotal, ClsVariables.gDecimalesTotales, TriState.False, TriState.True, TriState.False)


        End If
    End Sub


    Private Sub cmdBonoDenda_Click(sender As Object, e As System.EventArgs) Handles cmdBonoDenda.Click
        MostrarBonoDenda()

    End Sub

End Class
