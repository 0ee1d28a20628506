Imports System.Data.OleDb ' libreria de OLEDB para la BD
Public Class Proveedores
    ''' <summary>Returns "code||name" of the chosen supplier, or "CANCEL".</summary>
    Public Function Buscar(con As OleDbConnection) As String
        Dim myResultado As String = Busqueda.Abrir(con, "Proveedores")
        If myResultado = "" Then Return "CANCEL"
        Dim partes() As String = Split(myResultado, "-", 2)
        Return partes(0) & "||" & partes(1)
    End Function
End Class
