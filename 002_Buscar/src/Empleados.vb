Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Empleados
    ''' <summary>Returns "code - name" of the chosen employee (as Recuperar.Empleados), or "".</summary>
    Public Function Buscar(con As OleDbConnection) As String
        Dim myResultado As String = Busqueda.Abrir(con, "Empleados")
        If myResultado = "" Then Return ""
        Dim partes() As String = Split(myResultado, "-", 2)
        Return partes(0) & " - " & partes(1)
    End Function
End Class
