Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Productos
    Public Function Buscar(con As OleDbConnection) As String
        Return Busqueda.Abrir(con, "Productos")
    End Function
End Class
Public Class ProductosTextilGenerico
    Public Function Buscar(con As OleDbConnection) As String
        Return Busqueda.Abrir(con, "ProductosTextilGenerico")
    End Function
End Class
Public Class ProductosTextil_TallaColor
    Public Function Buscar(con As OleDbConnection) As String
        Return Busqueda.Abrir(con, "ProductosTextil_TallaColor")
    End Function
End Class
