''' <summary>
''' Notice that this till has no ticket printer set up: Aceptar goes on (the caller reads the settings again and
''' prints), Cancelar leaves the ticket unprinted.
''' </summary>
Public Class frmAvisoImpresora
    Inherits System.Windows.Forms.Form

    Private lblMensaje As Label
    Private WithEvents cmdAceptar As Button
    Private WithEvents cmdCancelar As Button

    Public Sub New(conexion As OleDb.OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String)
        Text = "Aviso"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 130)
        lblMensaje = New Label With {.Text = "No hay ninguna impresora de tickets configurada en este puesto.", .Location = New Point(12, 12), .Size = New Size(336, 50)}
        cmdAceptar = New Button With {.Text = "Aceptar", .Location = New Point(170, 80), .Size = New Size(85, 35)}
        cmdCancelar = New Button With {.Text = "Cancelar", .Location = New Point(263, 80), .Size = New Size(85, 35)}
        Controls.AddRange({lblMensaje, cmdAceptar, cmdCancelar})
        Dim colores As New Utilidades.Colorear(conexion, disco, proc, Reflection.Assembly.GetExecutingAssembly().GetName().Name & Me.GetType.ToString)
        colores.ColorearFormulario(Me)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
