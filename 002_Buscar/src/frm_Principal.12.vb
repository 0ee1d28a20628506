' Rescales the main form whenever its size changes. ResizeBegin and Resize record the starting
' size in Inicio_ANCHO and Inicio_ALTO. ResizeEnd, maximize and restore put the form back to that
' size and pass both sizes to redimension.CambiarTamaño, then save the result as the new starting
' size. Other handlers reduce resolution, run RestaurandoBD.exe, and cycle the form's colors.
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Sub Principal_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        Inicio_ANCHO = Me.Width
        Inicio_ALTO = Me.Height
    End Sub

    Private Sub Principal_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim Ancho_form As Double = Me.Width
        Dim Alto_form As Double = Me.Height
        ' Puts the form back to its starting size so CambiarTamaño scales from that size to the
        ' new one.
        Me.Width = Inicio_ANCHO
        Me.Height = Inicio_ALTO
        redimension.CambiarTamaño(Me, Inicio_ANCHO, Inicio_ALTO, Ancho_form, Alto_form, gl_RestaurarResolucion)

        ' The resulting size becomes the baseline for the next resize.
        Inicio_ANCHO = Me.Width
        Inicio_ALTO = Me.Height

    End Sub

    Private Sub Principal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Static lastState As FormWindowState = FormWindowState.Normal
        ' True only when the form goes from Maximized to Normal; lastState is Static, so it keeps
        ' its value between calls.
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Maximizing and restoring raise Resize but not ResizeBegin or ResizeEnd, so both are handled
        ' here.
        ' Inicio_ANCHO and Inicio_ALTO must already hold the pre-maximize size.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim Ancho_form As Double = Me.Width
            Dim Alto_form As Double = Me.Height
            Me.Width = Inicio_ANCHO
            Me.Height = Inicio_ALTO
            redimension.CambiarTamaño(Me, Inicio_ANCHO, Inicio_ALTO, Ancho_form, Alto_form, gl_RestaurarResolucion)

            Inicio_ANCHO = Me.Width
            Inicio_ALTO = Me.Height
        End If
    End Sub

    Private Sub Principal_Load_1(sender As Object, e As EventArgs)
        redimension.ReducirResolucion(Me)
    End Sub

    Private Sub cmd_restaurar_Click(sender As Object, e As EventArgs)
        Dim ventana As Process
        ventana = Process.Start(Application.StartupPath & "\RestaurandoBD.exe")
        ' Blocks the UI thread until the restore program exits.
        ventana.WaitForExit()
        ventana.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' The index is advanced first, so ColorearFormulario applies the next color.
        Call coloreador.AumentarIndicecol()
        Call coloreador.ColorearFormulario(Me)
    End Sub

End Class
