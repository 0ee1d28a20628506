Public Class frmNoHayDatos
    Private Sub frmNoHayDatos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Mono's WinForms raises LostFocus again while the closing window is disposed: it closes once.
        If Not Disposing Then Me.Close()
    End Sub

    ''' <summary>
    ''' The timer starts enabled at 5000 ms, so its first tick closes the form.
    ''' </summary>
    Private Sub tmrCierra_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCierra.Tick
        Me.Close()
    End Sub
End Class
