' Sends one message to a list of addresses, either in a single send or in timed batches.
' Confirming starts the work: short lists go straight to SendEmail, and longer ones go to
' SendNextBatch, which tmrEnvios repeats on each tick until SendLimit reaches the address count.
' SendEmail runs Envio.Enviar on a worker thread and calls DoEvents until that thread ends, so
' timer ticks can fire during a send. mLoteEnCurso stops those ticks from starting another batch,
' and stops the finish state from showing too early. Other handlers gate the send button, animate
' progress and warnings, and manage attachments.
Imports System.Threading
Imports Utilidades
Imports Utilidades.ConexionBD
Imports System.Runtime.InteropServices
Imports Emails.Envio
Imports System.Data.OleDb
Imports ConfRegional

Partial Public Class frmEnvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while SendNextBatch waits on a batch. The tick handler and the wait loop in
    ''' SendEmail both read it.
    ''' </summary>
    Private mLoteEnCurso As Boolean

    ''' <summary>
    ''' Estimates the time left: remaining batches times the tick interval in minutes. For example,
    ''' a 120000 ms interval with 250 addresses left and RetryLimit 50 gives 5 batches × 2 = 10,
    ''' shown as "00:10".
    ''' </summary>
    Private Function EstimatedTimeText() As String
        Dim vResultado As String = ""

        Dim tiempoEspera As Double
        tiempoEspera = tmrEnvios.Interval / 60 / 1000
        Dim tInter As Integer
        tInter = (Me.AddressList.Count - SendLimit)

        Dim tInterEst As Double
        tInterEst = (tInter / RetryLimit) * tiempoEspera
        Dim vMin As Integer
        ' The first field is the estimate divided by 60 and the second is the remainder. Each
        ' single-digit field gets a leading zero.
        vMin = (tInterEst) \ 60
        Dim vSeg As Integer
        vSeg = tInterEst Mod 60

        vResultado = IIf(vMin.ToString.Length = 1, "0" & vMin, vMin) & ":" & IIf(vSeg.ToString.Length = 1, "0" & vSeg, vSeg)

        Return vResultado
    End Function

    Private Sub UpdateSendButtonVisibility(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtMensaje.TextChanged, _
        txtAsunto.TextChanged, _
        txtDirecciones.TextChanged
        ' The send button appears only when the subject, body and address box are all non-empty.
        If txtAsunto.Text.Length > 0 And txtMensaje.Text.Length > 0 And txtDirecciones.Text.Length > 0 Then
            Me.cmdEnviar.Visible = True
        Else
            Me.cmdEnviar.Visible = False
        End If
    End Sub

    Private Sub AdvanceProgress(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEspera.Tick
        ' Wraps to the minimum so the bar cycles for as long as the wait lasts.
        If progreso.Value = progreso.Maximum Then
            progreso.Value = progreso.Minimum
        Else
            progreso.Value = progreso.Value + 1
        End If
    End Sub

    Private Sub ToggleWarningColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdvertencias.Tick
        ' Alternates between two palette colours. Any other current colour switches to the focus
        ' colour.
        If Me.frAdvertencias.BackColor = Generated.Theme.ColorPalette.ObtenerColor_Foco Then
            frAdvertencias.BackColor = Generated.Theme.ColorPalette.ObtenercolorNieto
        Else
            frAdvertencias.BackColor = Generated.Theme.ColorPalette.ObtenerColor_Foco
        End If
    End Sub

    Private Sub CloseOrReturn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Once the finish label shows, this button closes the form. Otherwise it returns to the
        ' editing panels and stops the blinking warnings.
        If lblFin.Visible = True Then
            Me.Close()
        Else
            frConfirmacionEnvio.Visible = False
            _childPanel.Visible = True
            fr_botones.Visible = True
            tmrAdvertencias.Enabled = False
        End If
    End Sub


    Private Sub OnTermsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirmar.Click
        If chkCondiciones.Checked Then
            Me.cmdConfirmar.Visible = False
            Me.Button3.Visible = False

            ' Lists no longer than RetryLimit go out as one send of the raw address text. Passing
            ' 1 means True, so the call waits. Longer lists start the batch timers and send the
            ' first batch at once.
            If (AddressList.Count > RetryLimit) = False Then
                Call SendEmail(txtDirecciones.Text, 1)

            Else
                frEspera.Visible = True
                tmrEspera.Enabled = True
                tmrEnvios.Enabled = True

                Call SendNextBatch()
            End If
        End If
    End Sub

    Private Sub SendEmail(ByVal pListaDirecciones As String, Optional ByVal esperar As Boolean = True)

        CurrentSend = New Envio(txtNomRemitente.Text, StringFieldOne, StringFieldTwo, StringFieldThree, txtAsunto.Text, txtMensaje.Text, pListaDirecciones, AttachmentList)
        mThreadCarga = New Thread(New ThreadStart(AddressOf CurrentSend.Enviar))


        mThreadCarga.Start()
        ' DoEvents keeps the form responsive and lets timer ticks run during the loop. The finish
        ' state is shown only for a send outside a batch.
        If esperar = True Then
            frEspera.Visible = True
            tmrEspera.Enabled = True

            Dim cargando As Boolean = False
            Do
                cargando = mThreadCarga.IsAlive
                System.Windows.Forms.Application.DoEvents()
                If cargando = False And Not mLoteEnCurso Then
                    tmrEspera.Enabled = False

                    frEspera.Visible = False
                    lblFin.Visible = True
                    Button3.Visible = True

                End If
            Loop While cargando

            Button3.Visible = True
        End If

    End Sub


    Private Sub OnSendTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEnvios.Tick
        If mLoteEnCurso Then Exit Sub
        If (SendLimit < Me.AddressList.Count) = False Then
            tmrEnvios.Enabled = False
            frEspera.Visible = False
            tmrEspera.Enabled = False
            lblFin.Visible = True
            Button3.Visible = True
        Else
            SendNextBatch()
        End If
    End Sub

    Private Sub SendNextBatch()
        Dim pListaDirecciones As String = ""
        Dim cntEnvios As Integer = 0
        ' Takes up to RetryLimit addresses, starting at index SendLimit. With 120 addresses,
        ' RetryLimit 50 and SendLimit 100, it takes indexes 100–119, and the next tick then
        ' finishes.
        Do While cntEnvios < RetryLimit And CInt(SendLimit + cntEnvios) < Me.AddressList.Count
            pListaDirecciones = pListaDirecciones + Me.AddressList(SendLimit + cntEnvios) + ";"
            cntEnvios = cntEnvios + 1
        Loop
        ' Removes the trailing semicolon. This needs at least one address to remain, which the
        ' callers check first.
        pListaDirecciones = pListaDirecciones.Substring(0, pListaDirecciones.Length - 1)

        ' Set before sending so that ticks during the wait exit early. SendLimit advances only
        ' after the send returns.
        mLoteEnCurso = True
        Call SendEmail(pListaDirecciones)
        SendLimit = SendLimit + cntEnvios
        mLoteEnCurso = False
        lblCuentaEnvios.Text = SendLimit & " de " & Me.AddressList.Count
        lblTiempoEspera.Text = EstimatedTimeText()


    End Sub

    Private Sub LoadSmtpServer(ByVal pSiglas As String)
        ' Cleared first so that a missing row or a null value leaves it empty for the fallback
        ' below.
        StringFieldThree = ""
        Dim sql As String
        ' Compares the siglas without regard to case. Single quotes are doubled so that the SQL
        ' literal stays closed.
        sql = "SELECT Codigo_Grupo FROM Grupos where UCASE(Grupos.Siglas) = UCASE('" & Replace(pSiglas, "'", "''") & "')"
        Dim dr As OleDbDataReader
        dr = DatabaseConnection.ConsultaBD(sql)
        If dr.Read Then
            If IsDBNull(dr("Codigo_Grupo")) = False Then
                StringFieldThree = dr("Codigo_Grupo")
            End If
        End If
        dr.Close()

        ' When the lookup yields nothing, a fixed code is chosen by substring match. Checking
        ' "CPET" comes before checking "ULC".
        If StringFieldThree = "" Then
            If pSiglas.Contains("CPET") = True Then
                StringFieldThree = "44735"
            ElseIf pSiglas.Contains("ULC") = True Then
                StringFieldThree = "43381"
            End If
        End If
    End Sub

    Private Sub ClearAttachments(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrarArchivo.Click
        ' Empties the list that the next Envio receives, and hides this button until attachments
        ' are added again.
        AttachmentList.Clear()
        Me.lblNomAdjuntos.Text = ""
        cmdBorrarArchivo.Visible = False
    End Sub

    Private Sub UpdateUserLabel(sender As System.Object, e As System.EventArgs) Handles txtUsuario.TextChanged
        lblCorreo.Text = Me.txtUsuario.Text
    End Sub

End Class
