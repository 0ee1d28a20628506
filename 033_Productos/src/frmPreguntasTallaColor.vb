Public Class frmPreguntasTallaColor

    Public Sub New(texto As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Label1.Text = texto
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Setting DialogResult ends ShowDialog; vbOK has the same value as DialogResult.OK.
        DialogResult = vbOK
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        DialogResult = vbCancel
    End Sub
End Class
