''' <summary>
''' The promotion notice: the update reminder's sliding window, headed with the promotion's code.
''' </summary>
Public Class frmPromocion
    Inherits frmActualizacion

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, disco As String, proc As String, _tam As RedimensionarNet, posicion As Point, tamaño As Size, _idioma As String, codPromo As String)
        MyBase.New(conexion, disco, proc, _tam, posicion, tamaño, _idioma)
        Label14.Text = "PROMOCIÓN " & codPromo
    End Sub
End Class
