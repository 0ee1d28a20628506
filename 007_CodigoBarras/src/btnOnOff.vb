''' <summary>
''' Two-button on/off toggle that paints the active button light green and the other silver, and
''' shows the chkCentrado box only while on. Setting Valor from code repaints without raising
''' CambiaValor. Clicking a button raises it only on a real change.
''' </summary>
Public Class btnOnOff

    Dim colorOn As Color = Color.FromArgb(192, 255, 192)
    Dim colorOff As Color = Color.Silver

    Dim _valor As Boolean
    Public Property Valor As Boolean
        Get
            Return _valor
        End Get
        Set(value As Boolean)
            _valor = value
            If value = True Then
                cmdOn.BackColor = colorOn
                cmdOff.BackColor = colorOff
                chkCentrado.Visible = True
            Else
                cmdOn.BackColor = colorOff
                cmdOff.BackColor = colorOn
                chkCentrado.Visible = False
                chkCentrado.Checked = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Not read within this class; it stays -1 until a caller sets it.
    ''' </summary>
    Public Property Linea As Integer = -1

    Public Event CambiaValor()
    Public Event Centrado_CheckedChanged()
    Private Sub cmdOn_Click(sender As Object, e As EventArgs) Handles cmdOn.Click
        ' Clicking the already-active button does nothing, so CambiaValor fires once per change.
        If Not _valor Then
            cmdOn.BackColor = colorOn
            cmdOff.BackColor = colorOff
            chkCentrado.Visible = True
            _valor = True
            RaiseEvent CambiaValor()
        End If
    End Sub

    Private Sub cmdOff_Click(sender As Object, e As EventArgs) Handles cmdOff.Click
        If _valor Then
            cmdOn.BackColor = colorOff
            cmdOff.BackColor = colorOn
            chkCentrado.Visible = False
            _valor = False
            ' _valor is already False here, so a Centrado_CheckedChanged raised by this uncheck
            ' sees the off state, and it arrives before CambiaValor.
            chkCentrado.Checked = False
            RaiseEvent CambiaValor()
        End If
    End Sub

    Private Sub chkCentrado_CheckedChanged(sender As Object, e As EventArgs) Handles chkCentrado.CheckedChanged
        RaiseEvent Centrado_CheckedChanged()
    End Sub
End Class
