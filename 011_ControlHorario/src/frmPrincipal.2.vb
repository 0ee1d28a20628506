' Event handlers for the main form's zoom buttons, language timer and hover labels, plus helpers
' that resize the form. SaveFormSize records the form's size in SessionData.Width_Form_Actual and
' Height_Form_Actual. The two Scale methods apply that stored size, pass old and new sizes to
' MiResolucion.CambiarTamaño to rescale the controls, then store the size that actually resulted.
Imports App.Resources
Imports System.Data.SqlClient
Imports Utilidades
Imports System.Drawing.Drawing2D
Imports PanelTactil


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "DISEÑADOR"

    Private Sub IncreaseColumnAndColorize(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        ' The index is advanced before ColorearFormulario runs, so the recolouring sees the new
        ' value.
        SessionData.MiEstiloVisual.AumentarIndicecol()
        SessionData.MiEstiloVisual.ColorearFormulario(Me)
    End Sub

    Private Sub HandleZoom3Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click

    End Sub


    Private Sub OnLanguageTimerTick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick
        ' Disabling the timer first makes each Tick do the resize only once.
        tmrIdiomas.Enabled = False
        ' The frame ends one pixel above the language label; for example, with lbIdiomas.Top at
        ' 200, Frame4.Height becomes 199.
        Frame4.Height = lbIdiomas.Top - 1
    End Sub

    Private Sub SaveFormSize(sender As Object, e As EventArgs)
        SessionData.Width_Form_Actual = Me.Width
        SessionData.Height_Form_Actual = Me.Height
    End Sub

    Private Sub ScaleFormToSavedSize(sender As Object, e As EventArgs)
        ' The current size must be read before Width and Height are overwritten, because
        ' CambiarTamaño needs both the old and the new dimensions.
        Dim Width_Form_Anterior As Double = Me.Width
        Dim Height_Form_Anterior As Double = Me.Height
        Me.Width = CInt(SessionData.Width_Form_Actual)
        Me.Height = CInt(SessionData.Height_Form_Actual)
        SessionData.MiResolucion.CambiarTamaño(Me, SessionData.Width_Form_Actual, SessionData.Height_Form_Actual, Width_Form_Anterior, Height_Form_Anterior, True)
        ' The form can refuse the requested size, so the stored values are taken back from the
        ' form rather than kept as requested.
        SessionData.Width_Form_Actual = Me.Width
        SessionData.Height_Form_Actual = Me.Height
    End Sub

    ''' <summary>
    ''' Same steps as ScaleFormToSavedSize, but only while the window is maximized or just restored
    ''' from it. In any other state, neither the form nor the stored size is touched.
    ''' </summary>
    Private Sub ScaleFormWhenMaximized(sender As Object, e As EventArgs)
        ' Static keeps the previous window state between calls, starting as Normal, so the
        ' Maximized to Normal transition can be detected.
        Static lastState As FormWindowState = FormWindowState.Normal
        ' True only on that exact transition; a call while Normal after Normal gives False.
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim Width_Form_Anterior As Double = Me.Width
            Dim Height_Form_Anterior As Double = Me.Height
            Me.Width = CInt(SessionData.Width_Form_Actual)
            Me.Height = CInt(SessionData.Height_Form_Actual)
            SessionData.MiResolucion.CambiarTamaño(Me, SessionData.Width_Form_Actual, SessionData.Height_Form_Actual, Width_Form_Anterior, Height_Form_Anterior, True)
            SessionData.Width_Form_Actual = Me.Width
            SessionData.Height_Form_Actual = Me.Height
        End If
    End Sub

#End Region
#Region "  ---------------------> Control Zoom  <---------------------  "

    Private Sub OnZoom1ClickReduceResolution(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        ' Button 1 lowers the resolution; the other zoom buttons have their own Click handlers.
        SessionData.MiResolucion.ReducirResolucion(Me)
    End Sub


    Private Sub ShowZoom1Label(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove
        ' Each zoom button and the flag show their info label while the pointer moves over them
        ' and hide it on MouseLeave.
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub HideZoom1Label(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub ShowZoom2Label(sender As Object, e As MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub HideZoom2Label(sender As Object, e As EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub ShowZoom3Label(sender As Object, e As MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub HideZoom3Label(sender As Object, e As EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub ShowZoom4Label(sender As Object, e As MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub HideZoom4Label(sender As Object, e As EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub ShowFlagLabel(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub HideFlagLabel(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub
#End Region

End Class
