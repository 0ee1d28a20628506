Partial Class frmSolicitar
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label
    Friend WithEvents rbNuevaCompra As RadioButton
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NumberButton8 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents NumberButton9 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents NumberButton6 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents NumberButton5 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents NumberButton4 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents NumberButton1 As Button
    Friend WithEvents NumberButton2 As Button
    Friend WithEvents NumberButton3 As Button
    Friend WithEvents NumberButton7 As Button
    Friend WithEvents cmdEnvio As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtOtros As TextBox
    Friend WithEvents rbOtros As RadioButton
    Friend WithEvents rbCambioFormateo As RadioButton
    Friend WithEvents rbRenovacion As RadioButton
    Friend WithEvents Button32 As Button
    Friend WithEvents NumberButton0 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents CeButton As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents tmrEspera As Timer
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents fr_botones As Panel
    Friend WithEvents lblTitulo As Label
End Class
