Namespace Buscar_Actualizaciones
''' <summary>
''' The registration notice CompruebaAz shows (ShowDialog) after the online check registers a
''' licence: the message it is given and an OK button.
''' </summary>
Public Class frmMensajeRegistro
    Inherits Form

    Friend WithEvents lblMensaje As Label
    Friend WithEvents cmdAceptar As Button

    Sub New(mensaje As String)
        InitializeComponent()
        lblMensaje.Text = mensaje
    End Sub

    Private Sub InitializeComponent()
        lblMensaje = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        cmdAceptar = New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .Height = 32, .DialogResult = DialogResult.OK}
        Controls.Add(lblMensaje)
        Controls.Add(cmdAceptar)
        AcceptButton = cmdAceptar
        ClientSize = New Size(360, 150)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
    End Sub
End Class
End Namespace
