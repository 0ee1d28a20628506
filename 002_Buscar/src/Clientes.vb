Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Clientes
    Public Function Buscar(con As OleDbConnection) As String
        Return Busqueda.Abrir(con, "Clientes")
    End Function
End Class
