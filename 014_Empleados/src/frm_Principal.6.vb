' Keeps the form's controls scaled to the window size and handles the hover captions, zoom, colour
' and language options of the main form. Resizing relies on V_AnchoForm and V_AltoForm holding the
' last scaled size: ResizeBegin records it, and each rescale puts the form back to that size,
' passes old and new sizes to tamaño.CambiarTamaño, and then stores whatever size results. Each
' hover control shows its caption label on MouseMove and hides it on MouseLeave.
Imports Utilidades

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Sub frm_Principal_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Records the size before a drag starts, so ResizeEnd knows which dimensions to scale
        ' from.
        V_AnchoForm = Me.Width
        V_AltoForm = Me.Height
    End Sub

    Private Sub frm_Principal_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim AnchoNuevo As Double = Me.Width
        Dim AltoNuevo As Double = Me.Height
        ' Puts the form back to the stored size before rescaling, so the form matches the old
        ' dimensions passed in. For example, dragging from 800x600 to 1000x750 captures 1000 and
        ' 750, returns the form to 800x600, then asks for scaling from 800x600 to 1000x750.
        Me.Width = CInt(V_AnchoForm)
        Me.Height = CInt(V_AltoForm)
        tamaño.CambiarTamaño(Me, V_AnchoForm, V_AltoForm, AnchoNuevo, AltoNuevo, True)
        ' Reread after the call, so whatever size CambiarTamaño leaves becomes the baseline for
        ' the next resize.
        V_AnchoForm = Me.Width
        V_AltoForm = Me.Height
    End Sub

    Private Sub frm_Principal_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Static keeps the previous window state between Resize events. As a result, only
        ' Maximized to Normal counts as a restore, and returning from Minimized does not rescale.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' ResizeEnd is not raised when the window is maximised or restored, so both are rescaled here.
        ' The old size comes from the last stored V_AnchoForm and V_AltoForm.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim AnchoNuevo As Double = Me.Width
            Dim AltoNuevo As Double = Me.Height
            Me.Width = CInt(V_AnchoForm)
            Me.Height = CInt(V_AltoForm)
            tamaño.CambiarTamaño(Me, V_AnchoForm, V_AltoForm, AnchoNuevo, AltoNuevo, True)
            V_AnchoForm = Me.Width
            V_AltoForm = Me.Height
        End If
    End Sub

    Private Sub fr_Zoom1_Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        tamaño.ReducirResolucion(Me)
    End Sub

    Private Sub fr_Zoom1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        Me.LblInfo_Zoom1.Visible = True
    End Sub
    Private Sub fr_Zoom1_MouseLeave(sender As Object, e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        Me.LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub fr_Zoom2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        Me.LblInfo_Zoom2.Visible = True
    End Sub
    Private Sub fr_Zoom2_MouseLeave(sender As Object, e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        Me.LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub fr_Zoom3_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        Me.LblInfo_Zoom3.Visible = True
    End Sub
    Private Sub fr_Zoom3_MouseLeave(sender As Object, e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        Me.LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub fr_Zoom4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        Me.LblInfo_Zoom4.Visible = True
    End Sub
    Private Sub fr_Zoom4_MouseLeave(sender As Object, e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        Me.LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub fr_Zoom4_Click(sender As Object, e As EventArgs) Handles fr_Zoom4.Click

    End Sub

    Private Sub Bandera_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        Me.lblInfo_bandera.Visible = True
    End Sub
    Private Sub Bandera_MouseLeave(sender As Object, e As System.EventArgs) Handles Bandera.MouseLeave
        Me.lblInfo_bandera.Visible = False
    End Sub

    Private Sub fr_Zoom2_Click(sender As Object, e As System.EventArgs) Handles fr_Zoom2.Click
        ' Advances the colour index before repainting, so each click applies the next colour.
        p_Colorear.AumentarIndicecol()
        p_Colorear.ColorearFormulario(Me)
    End Sub

    Private Sub fr_Zoom3_Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click

    End Sub

    Private Sub TraducirFormulario()

        Dim conex As New ConexionBD(p_OleDbConnection)

        ' Castilian is the default when the query returns no row.
        idioma = "CAS"

        Dim dr As System.Data.DataTableReader

        ' Only the first returned row is read, even if PRINCIPAL has several entries.
        dr = conex.ConsultaBD_DataTableReader("SELECT V_Idioma FROM NombresFormularios WHERE NomForm = '" & "PRINCIPAL" & "'")


        'Si no hay traducciones para el formulario actual, se muestra en castellano.
        If dr.Read() Then idioma = IIf(IsDBNull(dr("V_Idioma")), "CAS", dr("V_Idioma"))
        If idioma <> "CAS" Then
            trad = New Idiomas()

            trad.TraducirFormulario(p_OleDbConnection, Me)
        End If

    End Sub

    Private Sub tmrIdiomas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdiomas.Tick
        ' Disabling the timer on its first tick makes the Frame4 adjustment run once, leaving a
        ' 10-pixel gap above lbIdiomas.
        tmrIdiomas.Enabled = False
        Frame4.Height = lbIdiomas.Top - 10
    End Sub
End Class
