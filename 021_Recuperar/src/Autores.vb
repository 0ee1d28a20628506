' Opens frm_Principal modally with the given connection and "AUTORES", and returns that form's
' MyResultado text.
Imports System.Data.OleDb

Public Class Autores

    Public Function Recuperar(ByVal con As OleDbConnection) As String
        Dim Resultado As String = ""

        Dim frm As New frm_Principal(con, "AUTORES")
        Dim ret As DialogResult = frm.ShowDialog

        ' MyResultado is read only on OK; any other dialog result returns an empty string.
        If ret = DialogResult.OK Then
            Resultado = frm.MyResultado
        End If

        Return Resultado
    End Function

End Class
