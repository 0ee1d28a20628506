' Keeps the form's layout in step with a resizer helper and switches its colour and hint labels.
' `_baseWidth` and `_baseHeight` are shared state: ResizeBegin records them, and then ResizeEnd,
' or a Resize in the matching window state, reads them. That second step snaps the form back to
' the base size and passes both the old and the new dimensions to `_resizer.CambiarTamaño`. It
' then records the size that results as the new base. Label visibility, timer state and several
' other values come from integers read through `Helpers.EmbeddedDataReader`, where a nonzero value
' means true.
Partial Class frm_Precios
    Inherits System.Windows.Forms.Form

    Private Sub SaveFormSize(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin
        _baseWidth = Me.Width
        _baseHeight = Me.Height
    End Sub

    Private Sub RestoreFormSize(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        Dim currentWidth As Double = Me.Width
        Dim currentHeight As Double = Me.Height
        ' The form is put back to the base size before scaling so that `CambiarTamaño` starts from
        ' the size the controls were last laid out for, with the dragged size passed separately as
        ' the target.
        Me.Width = CInt(_baseWidth)
        Me.Height = CInt(_baseHeight)
        _resizer.CambiarTamaño(Me, _baseWidth, _baseHeight, currentWidth, currentHeight, Helpers.EmbeddedDataReader.ReadInt32(616) <> 0)
        ' Recording the size that results makes the next resize scale from where this one ended,
        ' not from an older size.
        _baseWidth = Me.Width
        _baseHeight = Me.Height
    End Sub

    Private Sub HandleWindowStateResize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' This only acts when the window state, as an integer, equals the stored value. Any other
        ' Resize leaves the base size and the layout untouched, and the body repeats the ResizeEnd
        ' steps.
        If CInt(WindowState) = Helpers.EmbeddedDataReader.ReadInt32(620) Then
            Dim currentWidth As Double = Me.Width
            Dim currentHeight As Double = Me.Height
            Me.Width = CInt(_baseWidth)
            Me.Height = CInt(_baseHeight)
            _resizer.CambiarTamaño(Me, _baseWidth, _baseHeight, currentWidth, currentHeight, Helpers.EmbeddedDataReader.ReadInt32(624) <> 0)
            _baseWidth = Me.Width
            _baseHeight = Me.Height
        End If
    End Sub

    Private Sub OnZoom1Click(sender As Object, e As System.EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

    Private Sub ShowZoom1Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        ' Each hint label's visibility comes from its own stored flag, so the show and hide
        ' handlers can differ without code changes.
        LblInfo_Zoom1.Visible = Helpers.EmbeddedDataReader.ReadInt32(628) <> 0
    End Sub

    Private Sub HideZoom1Info(sender As Object, e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = Helpers.EmbeddedDataReader.ReadInt32(632) <> 0
    End Sub

    Private Sub ShowZoom2Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = Helpers.EmbeddedDataReader.ReadInt32(636) <> 0
    End Sub

    Private Sub HideZoom2Info(sender As Object, e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = Helpers.EmbeddedDataReader.ReadInt32(640) <> 0
    End Sub

    Private Sub ShowZoom3Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = Helpers.EmbeddedDataReader.ReadInt32(644) <> 0
    End Sub

    Private Sub HideZoom3Info(sender As Object, e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = Helpers.EmbeddedDataReader.ReadInt32(648) <> 0
    End Sub

    Private Sub ShowZoom4Info(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = Helpers.EmbeddedDataReader.ReadInt32(652) <> 0
    End Sub

    Private Sub HideZoom4Info(sender As Object, e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = Helpers.EmbeddedDataReader.ReadInt32(656) <> 0
    End Sub

    Private Sub OnZoom4Click(sender As Object, e As System.EventArgs) Handles fr_Zoom4.Click
    End Sub

    Private Sub ShowFlagInfo(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = Helpers.EmbeddedDataReader.ReadInt32(660) <> 0
    End Sub

    Private Sub HideFlagInfo(sender As Object, e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = Helpers.EmbeddedDataReader.ReadInt32(664) <> 0
    End Sub

    Private Sub OnZoom2Click(sender As Object, e As System.EventArgs) Handles fr_Zoom2.Click
        ' The colour index is advanced before repainting, so `ColorearFormulario` applies the new
        ' colour, not the current one.
        _colorer.AumentarIndicecol()
        _colorer.ColorearFormulario(Me)
    End Sub

    Private Sub OnZoom3Click(sender As Object, e As System.EventArgs) Handles fr_Zoom3.Click
    End Sub

    Private Sub OnLanguageTimerTick(sender As Object, e As System.EventArgs) Handles tmrIdiomas.Tick
        tmrIdiomas.Enabled = Helpers.EmbeddedDataReader.ReadInt32(668) <> 0
        ' The frame's height follows the list's current top, less a stored amount, each time the
        ' timer fires.
        Frame4.Height = lbIdiomas.Top - Helpers.EmbeddedDataReader.ReadInt32(672)
    End Sub

End Class
