Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Idiomas

    Private _dbConnection As ConexionBD
    Private _conexion As OleDbConnection

    ''' <summary>
    ''' Each call replaces the connection wrapper with one built on Conexion.
    ''' </summary>
    Public Sub TraducirPrincipalWindows8(Conexion As OleDbConnection, ByRef form As Control)
        _dbConnection = New ConexionBD(Conexion)
        TraducirControles(form)
    End Sub

    ''' <summary>
    ''' Returns the input unchanged when no translation row is found.
    ''' </summary>
    Private Function Traduccion(texto As String) As String
        Dim resultado As String = texto
        ' Single quotes are doubled so the text stays inside the quoted literal of the query.
        Dim rd As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(12837) & Replace(texto, "'", "''") & StringPool.ReadString(13083))
        If rd.Read Then
            resultado = CStr(rd(StringPool.ReadString(13180)))
        End If
        rd.Close()
        Return resultado
    End Function

End Class
End Namespace
