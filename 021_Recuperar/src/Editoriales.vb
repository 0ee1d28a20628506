' Opens frm_Principal modally with the given connection and "EDITORIALES", and returns that form's
' MyResultado text.
Imports System.Data.OleDb

Public Class Editoriales

    Public Function Recuperar(ByVal con As OleDbConnection) As String
        Dim Resultado As String = ""

        Dim frm As New frm_Principal(con, "EDITORIALES")
        Dim ret As DialogResult = frm.ShowDialog

        ' Closing the dialog with Cancel or any other non-OK result returns an empty string.
        If ret = DialogResult.OK Then
            Resultado = frm.MyResultado
        End If

        Return Resultado
    End Function

End Class
