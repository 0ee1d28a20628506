' Keeps the form's layout scaled to its window size, and also handles colour cycling, translation
' and the clock display. dblAnchoAnterior and dblAltoAnterior hold the size the layout was last
' scaled for. Drag resizes pass through ResizeBegin and ResizeEnd, while maximize and restore pass
' through Resize. Both paths put the form back to that stored size, hand old and new sizes to
' gResolucion.CambiarTamaño, and then store the resulting size as the new baseline.
Partial Class frm_Caja
    Inherits System.Windows.Forms.Form

    Private Sub frm_Caja_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        dblAnchoAnterior = Me.Width
        dblAltoAnterior = Me.Height
    End Sub

    Private Sub frm_Caja_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim dblAnchoNuevo As Double = Me.Width
        Dim dblAltoNuevo As Double = Me.Height
        ' The old size is put back before scaling, so CambiarTamaño receives the form at the
        ' baseline it scales from.
        Me.Width = CInt(dblAnchoAnterior)
        Me.Height = CInt(dblAltoAnterior)
        gResolucion.CambiarTamaño(Me, dblAnchoAnterior, dblAltoAnterior, dblAnchoNuevo, dblAltoNuevo, True)
        dblAnchoAnterior = Me.Width
        dblAltoAnterior = Me.Height
    End Sub

    Private estadoVentanaAnterior As FormWindowState = FormWindowState.Normal

    Private Sub frm_Caja_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Only maximizing and restoring from maximized are handled here, because neither raises
        ' ResizeBegin or ResizeEnd. The baseline is the size from the last drag, maximize or restore.
        Dim blnRestaurado As Boolean = (WindowState = FormWindowState.Normal AndAlso estadoVentanaAnterior = FormWindowState.Maximized)
        ' Minimized is never stored. So Normal, then Minimized, then Normal leaves the previous
        ' state at Normal, and no rescale happens.
        If WindowState <> FormWindowState.Minimized Then estadoVentanaAnterior = WindowState
        If WindowState = FormWindowState.Maximized OrElse blnRestaurado Then
            Dim dblAnchoNuevo As Double = Me.Width
            Dim dblAltoNuevo As Double = Me.Height
            Me.Width = CInt(dblAnchoAnterior)
            Me.Height = CInt(dblAltoAnterior)
            gResolucion.CambiarTamaño(Me, dblAnchoAnterior, dblAltoAnterior, dblAnchoNuevo, dblAltoNuevo, True)
            dblAnchoAnterior = Me.Width
            dblAltoAnterior = Me.Height
        End If
    End Sub

    Private Sub AjustarResolucion(sender As Object, e As EventArgs)
        gResolucion.ReducirResolucion(Me)
    End Sub

    Private Sub ManejadorSinAccion(sender As Object, e As EventArgs)
    End Sub

    Private Sub CambiarColor(sender As Object, e As EventArgs)
        objColorear.AumentarIndicecol()
        objColorear.ColorearFormulario(Me)
        RefrescarColores()
        ' The base colour is read only after the form is recoloured, so ActualizarAspecto uses the
        ' new colour set.
        gColorBase = ObtenerColorBase(gColorConfig)
        ActualizarAspecto()
    End Sub

    Private Sub ManejadorSinAccion2(sender As Object, e As EventArgs)
    End Sub

    Private Sub Traducir()
        If gIdioma <> "" Then
            gIdiomas = New Utilidades.Idiomas()
            gIdiomas.TraducirFormulario(gConexion, Me)
        End If
    End Sub

    Private Sub tmrHora_Tick(sender As Object, e As EventArgs) Handles tmrHora.Tick
        lblHora.Text = DateTime.Now.ToShortTimeString()
        If tmrResaltoTipoCaja.Enabled Then
            ' The highlight is checked only on clock ticks. It ends on the first tick more than 5
            ' whole seconds after dtInicioResalto.
            If DateDiff(DateInterval.Second, dtInicioResalto, DateTime.Now) > 5 Then
                tmrResaltoTipoCaja.Enabled = False
                cmdCambioTactil.BackColor = objColorear.ObtenercolorFondoBoton
            End If
        End If
    End Sub

End Class
