Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Empleados
    Public Function Buscar(con As OleDbConnection) As String
        Return Busqueda.Abrir(con, "Empleados")
    End Function
End Class
