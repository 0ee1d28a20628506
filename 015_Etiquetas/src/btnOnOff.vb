Public Class btnOnOff
    Dim ColorOn As Color = Color.FromArgb(192, 255, 192)
    Dim ColorOff As Color = Color.Silver
    Dim bValor As Boolean
    Public Property Linea As Integer = -1

    Public Property Valor As Boolean
        Get
            Return bValor
        End Get
        Set(value As Boolean)
            ' Setting Valor from code repaints both buttons and the checkbox but raises no
            ' CambiaValor, unlike the clicks; switching off also unchecks chkCentrado, which can
            ' raise Centrado_CheckedChanged.
            bValor = value
            If value Then
                Me.cmdOn.BackColor = ColorOn
                Me.cmdOff.BackColor = ColorOff
                Me.chkCentrado.Visible = True
            Else
                Me.cmdOn.BackColor = ColorOff
                Me.cmdOff.BackColor = ColorOn
                Me.chkCentrado.Visible = False
                Me.chkCentrado.Checked = False
            End If
        End Set
    End Property
    Public Event CambiaValor()
    Public Event Centrado_CheckedChanged()

    Private Sub cmdOn_Click(sender As Object, e As EventArgs) Handles cmdOn.Click
        ' Clicking the side that is already active does nothing, so CambiaValor fires only on a
        ' real change.
        If Me.bValor = False Then
            Me.cmdOn.BackColor = ColorOn
            Me.cmdOff.BackColor = ColorOff
            Me.chkCentrado.Visible = True
            Me.bValor = True
            RaiseEvent CambiaValor()
        End If
    End Sub

    Private Sub cmdOff_Click(sender As Object, e As EventArgs) Handles cmdOff.Click
        If Me.bValor Then
            Me.cmdOn.BackColor = ColorOff
            Me.cmdOff.BackColor = ColorOn
            Me.chkCentrado.Visible = False
            Me.bValor = False
            ' If the box was checked, unchecking it here raises Centrado_CheckedChanged before
            ' CambiaValor, with bValor already False.
            Me.chkCentrado.Checked = False
            RaiseEvent CambiaValor()
        End If
    End Sub

    Private Sub chkCentrado_CheckedChanged(sender As Object, e As EventArgs) Handles chkCentrado.CheckedChanged
        ' Forwards every check change, including the resets made when switching off.
        RaiseEvent Centrado_CheckedChanged()
    End Sub
End Class
