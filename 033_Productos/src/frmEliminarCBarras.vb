' Confirmation the product windows open when a barcode of the grid is clicked: OK deletes it.
Public Class frmEliminarCBarras
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCodigo As Label
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmdCancelar As Button

    Public Sub New(conexion As OleDb.OleDbConnection, posicion As Point, tamano As Size, tamaño As Utilidades.Redimensionar, colores As Utilidades.Colorear, codigo As String)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        Location = posicion
        Size = New Size(Math.Max(tamano.Width, 260), 90)
        lblCodigo = New Label With {.Name = "lblCodigo", .Text = "¿Eliminar el código de barras " & codigo & "?", .Location = New Point(8, 8), .Size = New Size(Width - 16, 36)}
        cmdAceptar = New Button With {.Name = "cmdAceptar", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Location = New Point(8, 50), .Size = New Size(95, 30)}
        cmdCancelar = New Button With {.Name = "cmdCancelar", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(110, 50), .Size = New Size(95, 30)}
        Controls.AddRange(New Control() {lblCodigo, cmdAceptar, cmdCancelar})
        AcceptButton = cmdAceptar
        CancelButton = cmdCancelar
        If colores IsNot Nothing Then colores.ColorearFormulario(Me)
    End Sub
End Class
