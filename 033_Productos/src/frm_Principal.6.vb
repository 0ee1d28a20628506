' Keeps the form's controls scaled to its size and drives the hover labels and buttons of the zoom
' frames. A drag is bracketed by ResizeBegin, which saves the starting size in
' _formWidth/_formHeight, and ResizeEnd, which passes old and new sizes to _resizer. Maximizing
' and restoring take the same path through the Resize handler. Each scaling pass stores the
' resulting size as the baseline for the next one.
Imports Utilidades

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once at the start of a drag. It records the size that ResizeEnd treats as the old size;
    ''' the height goes into _formHeight.
    ''' </summary>
    Private Sub SaveFormSize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        'Guardo el ancho y el alto
        _formWidth = Me.Width
        _formHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Reads the dragged size, then puts the form back to the saved size before calling the
    ''' resizer, so CambiarTamaño starts from the old dimensions and is given the new ones as its
    ''' target.
    ''' </summary>
    Private Sub ScaleFormOnResize(sender As System.Object, e As System.EventArgs) Handles Me.ResizeEnd
        Dim W As Double, h As Double
        W = Me.Width
        h = Me.Height
        Me.Width = _formWidth
        Me.Height = _formHeight

        ' Example: saved 800x600, dragged to 1000x750; the form is set back to 800x600 and
        ' receives (800, 600, 1000, 750, ActivarZoom).
        Call _resizer.CambiarTamaño(Me, _formWidth, _formHeight, W, h, ActivarZoom)

        'Guardo el ancho y el alto
        _formWidth = Me.Width
        ' Whatever size CambiarTamaño leaves becomes the baseline for the next resize.
        _formHeight = Me.Height

    End Sub

    Private Sub ScaleFormOnRestore(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim W As Double, h As Double

        ' Static, so it keeps the previous window state between Resize events; it starts as
        ' Normal.
        Static lastState As FormWindowState = FormWindowState.Normal
        ' True only on the Maximized to Normal transition. Maximizing sets lastState to Maximized,
        ' and the next restore then yields True.
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState

        ' Only maximizing and restoring from maximized are handled here; drags are left to ResizeEnd.
        If Me.WindowState = FormWindowState.Maximized = True OrElse restored Then
            ' Minimizing and plain drags fall outside this branch. The scaling steps match
            ' ScaleFormOnResize.
            W = Me.Width
            h = Me.Height
            Me.Width = _formWidth
            Me.Height = _formHeight

            Call _resizer.CambiarTamaño(Me, _formWidth, _formHeight, W, h, ActivarZoom)

            'Guardo el ancho y el alto
            _formWidth = Me.Width
            _formHeight = Me.Height

        End If
    End Sub

    ''' <summary>
    ''' Clicking the first zoom frame asks the resizer to reduce the form's resolution.
    ''' </summary>
    Private Sub ReduceResolutionOnLoad(sender As System.Object, e As System.EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

    ''' <summary>
    ''' Each info label is visible only while the pointer is over its frame and is hidden on
    ''' MouseLeave.
    ''' </summary>
    Private Sub ShowZoom1Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub HideZoom1Info(sender As System.Object, e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub ShowZoom2Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub HideZoom2Info(sender As System.Object, e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub ShowZoom3Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub HideZoom3Info(sender As System.Object, e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub ShowZoom4Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub HideZoom4Info(sender As System.Object, e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub HandleIgnoredEventA(sender As System.Object, e As System.EventArgs) Handles fr_Zoom4.Click

    End Sub

    Private Sub ShowFlagInfo(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub HideFlagInfo(sender As System.Object, e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    ''' <summary>
    ''' The colour index is advanced before recolouring, so each click applies the next colour.
    ''' </summary>
    Private Sub ColorizeFormAfterIndexIncrement(sender As System.Object, e As System.EventArgs) Handles fr_Zoom2.Click
        _colorizer.AumentarIndicecol()
        Call _colorizer.ColorearFormulario(Me)
    End Sub

    Private Sub HandleIgnoredEventB(sender As System.Object, e As System.EventArgs) Handles fr_Zoom3.Click
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so each enabling runs this adjustment once.
    ''' </summary>
    Private Sub UpdateLanguageFrame(sender As Object, e As System.EventArgs) Handles tmrIdiomas.Tick
        tmrIdiomas.Enabled = False
        ' Example: if lbIdiomas.Top is 200, Frame4 gets a height of 195.
        Frame4.Height = lbIdiomas.Top - 5
    End Sub

End Class
