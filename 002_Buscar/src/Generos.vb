Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Generos
    Public Function Buscar(con As OleDbConnection) As String
        ' Returned unchanged when the dialog is closed without OK.
        Dim myResultado As String = "Empty"
        Dim f As New frm_Principal(con, "Formas_pago_generico")
        Dim result As DialogResult = f.ShowDialog()
        If (result = DialogResult.OK) Then
            myResultado = f.MyResultado
        End If
        ' Disposed only after reading MyResultado, because a form shown with ShowDialog is not
        ' disposed automatically on close.
        f.Dispose()

        Return myResultado
    End Function
End Class
