' Keeps the main form's contents scaled to its size and runs a small set of zoom, color and
' language controls. The fields _discountValue and _depositBalance hold the last recorded width
' and height. ResizeBegin records them. ResizeEnd, or a maximize or restore, passes the old and
' new sizes to _resizer.CambiarTamaño and then stores the resulting size for the next change.
' Hover handlers show and hide info labels, and the language panel Frame4 is opened by one click
' and closed by a timer tick or after a selection.
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resize fires on every size change, including each step of a drag, but only a maximize, and
    ''' the restore from it, are scaled here; drags are handled once, at ResizeEnd.
    ''' </summary>
    Private Sub ScaleOnWindowStateChange(sender As Object, e As EventArgs) Handles Me.Resize
        ' Static keeps the previous window state between Resize calls, so a restore can be told
        ' apart from a drag, which also ends in Normal.
        Static lastState As FormWindowState = FormWindowState.Normal
        ' A restore counts only when going from Maximized to Normal; a Normal-to-Normal drag
        ' leaves restored False and is left to ResizeEnd.
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            ' The new size is captured, then the form is set back to the recorded size so the
            ' resizer gets both; maximizing from 800x600 to 1920x1040 passes 800, 600, 1920, 1040.
            Dim AnchoAntes As Double = Me.Width
            Dim AltoAntes As Double = Me.Height
            Me.Width = _discountValue
            Me.Height = _depositBalance
            _resizer.CambiarTamaño(Me, _discountValue, _depositBalance, AnchoAntes, AltoAntes, False)
            ' Storing the size left after scaling makes it the starting point for the next change.
            _discountValue = Me.Width
            _depositBalance = Me.Height
        End If
    End Sub

    ''' <summary>
    ''' Records the size before a drag; RestoreScaledFormSize relies on this having run first.
    ''' </summary>
    Private Sub SaveFormSize(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        _discountValue = Me.Width
        _depositBalance = Me.Height
    End Sub

    Private Sub RestoreScaledFormSize(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim AnchoAntes As Double = Me.Width
        Dim AltoAntes As Double = Me.Height
        Me.Width = _discountValue
        Me.Height = _depositBalance
        ' This follows the same steps as the maximize path, but the last argument comes from a
        ' resolved constant instead of False.
        _resizer.CambiarTamaño(Me, _discountValue, _depositBalance, AnchoAntes, AltoAntes, App.IntConstants.ResolveInt(10496) <> 0)
        _discountValue = Me.Width
        _depositBalance = Me.Height
    End Sub

    Private Sub ReduceResolution(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fr_Zoom1.Click
        Call _resizer.ReducirResolucion(Me)
    End Sub

    Private Sub ShowZoom1InfoOnHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub HideZoom1InfoOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub ShowZoom2InfoOnHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub HideZoom2InfoOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub ShowZoom3InfoOnHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub HideZoom3InfoOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub ShowZoom4InfoOnHover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub HideZoom4InfoOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub HandleZoom4Click(sender As Object, e As EventArgs) Handles fr_Zoom4.Click

    End Sub

    Private Sub ShowFlagInfoOnHover(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub HideFlagInfoOnLeave(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    Private Sub ApplyFormColoring(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        ' The color index is advanced before recoloring, so each click applies the next color.
        _colorizer.AumentarIndicecol()
        _colorizer.ColorearFormulario(Me)
    End Sub

    Private Sub ToggleLanguagePanelOnZoom3(sender As Object, e As EventArgs) Handles fr_Zoom3.Click
        ' When the resolved constant makes the timer run, its first tick closes the panel again.
        tmrIdiomas.Enabled = App.IntConstants.ResolveInt(10548) <> 0
        ' Grows Frame4 down to the list's bottom edge so lbIdiomas is fully visible.
        Frame4.Height = lbIdiomas.Top + lbIdiomas.Height
    End Sub

    Private Sub LanguageSelectionChanged(sender As Object, e As EventArgs) Handles lbIdiomas.SelectedIndexChanged
        Dim msg As String

        msg = App.StringTable.ResolveString(41039) & lbIdiomas.SelectedItem & App.StringTable.ResolveString(41090) _
          & App.StringTable.ResolveString(23794) & App.StringTable.ResolveString(41121)
        ' The choice is saved only on Yes; the panel closes either way.
        If MsgBox(msg, vbYesNo, App.StringTable.ResolveString(41279)) = vbYes Then
            ' The selected language text sits between two resolved strings in the second argument.
            _dbConnection.Update_BD_Local(App.StringTable.ResolveString(21563),
                     App.StringTable.ResolveString(41308) & lbIdiomas.SelectedItem & App.StringTable.ResolveString(3108),
                     "",
                     App.IntConstants.ResolveInt(10560) <> 0,
                     "",
                     App.IntConstants.ResolveInt(10564) <> 0,
                     "",
                     "",
                     "",
                     App.IntConstants.ResolveInt(10568))
        End If

        Frame4.Height = lbIdiomas.Top - 20

    End Sub

    Private Sub AnimateLanguagePanel(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick
        ' Disabling the timer first makes it fire once per panel opening.
        tmrIdiomas.Enabled = False
        ' Shrinks the panel to 20 pixels above the list's top, hiding it, the same height used
        ' after a selection.
        Frame4.Height = lbIdiomas.Top - 20
    End Sub

End Class
