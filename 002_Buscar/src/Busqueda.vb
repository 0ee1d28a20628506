Imports System.Data.OleDb ' libreria de OLEDB para la BD
Friend Module Busqueda
    ''' <summary>
    ''' Opens the search window on one record kind, as Generos.Buscar does; "" when it closes
    ''' other than with OK.
    ''' </summary>
    Friend Function Abrir(con As OleDbConnection, queBusca As String) As String
        Dim myResultado As String = ""
        Dim f As New frm_Principal(con, queBusca)
        If (f.ShowDialog() = DialogResult.OK) Then
            myResultado = f.MyResultado
        End If
        f.Dispose()

        Return myResultado
    End Function
End Module
