' Handles the main form's rescaling, hover hints, colour cycling and translation. The resize
' handlers share _formWidth and _formHeight. ResizeBegin records the size. When a drag ends, or
' the form is maximized or restored, the form is set back to the recorded size, _resizer gets the
' old and new dimensions, and the record is updated to the resulting size. Each info label shows
' on MouseMove and hides on MouseLeave over its control.
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Sub SaveWindowSize(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        _formWidth = Me.Width
        _formHeight = Me.Height
    End Sub
    Private Sub ResizeToSavedSize(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        ' The new size is captured before the form is set back. Dragging from 800x600 to 1000x700
        ' passes 800, 600, 1000 and 700, and the form measures 800x600 when CambiarTamaño starts.
        Dim hSc As Double = Me.Width
        Dim vSc As Double = Me.Height

        Me.Width = _formWidth
        Me.Height = _formHeight

        _resizer.CambiarTamaño(Me, _formWidth, _formHeight, hSc, vSc)

        ' The record is refreshed after rescaling, so the next resize starts from the size that
        ' CambiarTamaño left.
        _formWidth = Me.Width
        _formHeight = Me.Height

    End Sub

    Private Sub ResizeWhenMaximized(sender As Object, e As EventArgs) Handles Me.Resize
        ' Static keeps the previous state between calls, so restored is true only on a Maximized
        ' to Normal change, not on every Normal resize.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Resize fires on every size change, but only maximizing, and restoring from it, are rescaled
        ' here. Drag resizing is handled on ResizeEnd.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then

            Dim hSc As Double = Me.Width
            Dim vSc As Double = Me.Height

            Me.Width = _formWidth
            Me.Height = _formHeight

            _resizer.CambiarTamaño(Me, _formWidth, _formHeight, hSc, vSc)

            _formWidth = Me.Width
            _formHeight = Me.Height

        End If
    End Sub



    Private Sub ReduceScreenResolution(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

    Private Sub ShowZoom1InfoOnMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub HideZoom1Info(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub ShowZoom2Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub HideZoom2Info(sender As Object, e As EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub ShowZoom3Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub HideZoom3Info(sender As Object, e As EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub ShowZoom4Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub HideZoom4Info(sender As Object, e As EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub HandleZoom4Click(sender As Object, e As EventArgs) Handles fr_Zoom4.Click

    End Sub

    Private Sub ShowFlagInfo(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub HideFlagInfo(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    'Aumenta indice color
    Private Sub IncreaseColorAndRecolor(sender As Object, e As EventArgs) Handles fr_Zoom2.Click

        ' The index is raised before ColorearFormulario runs, so each click recolours after one
        ' step.
        _colorizer.AumentarIndicecol()
        _colorizer.ColorearFormulario(Me)

    End Sub

    Private Sub HandleZoom3Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click

    End Sub

    Private Sub TranslateFormToLanguage()
        ' Translation runs only when _translationLanguage differs from ObtenerIdiomaDef's result
        ' and Mantenimiento is False. Each such call builds a new Idiomas.
        If _translationLanguage <> ObtenerIdiomaDef(_accessConnection) And Not Mantenimiento Then
            _languages = New Utilidades.Idiomas
            _languages.TraducirFormulario(_accessConnection, Me)
        End If
    End Sub

    Private Sub OnLanguageTimerTick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick

        ' Each tick re-reads activar_timer_idiomas, so setting it False stops the timer at the
        ' next tick.
        tmrIdiomas.Enabled = activar_timer_idiomas
        ' Frame4's height follows lbIdiomas.Top less 5, for example Top 200 gives 195.
        Frame4.Height = lbIdiomas.Top - 5

    End Sub
End Class
