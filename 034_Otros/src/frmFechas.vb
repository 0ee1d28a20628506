''' <summary>
''' Dialog for choosing a from date and an until date with two month calendars. Each calendar change
''' updates the matching field and label. The caller reads FromDate and UntilDate after the dialog
''' closes with OK or Cancel.
''' </summary>
Public Class frmFechas

    Friend FromDate As DateTime = DateTime.Now
    Friend UntilDate As DateTime = DateTime.Now

    Private Sub frmFechas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Copies the calendars' initial selections so the fields match what is shown even if the
        ' user changes nothing.
        FromDate = mcDesde.SelectionStart
        lblDesde.Text = FromDate.ToShortDateString
        UntilDate = mcHasta.SelectionStart
        lblHasta.Text = UntilDate.ToShortDateString

    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only SelectionStart is kept, so a multi-day selection yields just its first day.
    ''' </summary>
    Private Sub mcDesde_DateChanged(sender As Object, e As DateRangeEventArgs) Handles mcDesde.DateChanged
        FromDate = mcDesde.SelectionStart
        lblDesde.Text = FromDate.ToShortDateString
    End Sub

    Private Sub mcHasta_DateChanged(sender As Object, e As DateRangeEventArgs) Handles mcHasta.DateChanged
        UntilDate = mcHasta.SelectionStart
        lblHasta.Text = UntilDate.ToShortDateString
    End Sub
End Class
