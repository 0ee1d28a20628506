' Opens Jet OLE DB connections to two Access files and returns an uppercase name for the query
' database. obtenerNombreBD reads cnConsultar and _con._conexion, so AbroConexionConsulta must run
' and _con must be set before calling it.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Dim _con As Utilidades.ConexionBD

    Private cnConsultar As OleDb.OleDbConnection

    Dim _ConCajon As OleDb.OleDbConnection


    Public Sub AbroConexionInformes()


        Dim ConexionCajon As String = _
        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=" & Application.StartupPath & "\Informes.mdb"

        Me._ConCajon = New OleDb.OleDbConnection(ConexionCajon)
        ' Open failures propagate here, unlike the query connection.
        Me._ConCajon.Open()

    End Sub
    Private Sub AbroConexionConsulta()

        Dim ConexionCajon As String = _
        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Data Source=C:\confMoviles.mdb"

        Me.cnConsultar = New OleDb.OleDbConnection(ConexionCajon)
        ' Errors are swallowed, so cnConsultar can stay closed but non-Nothing.
        Try
            Me.cnConsultar.Open()
        Catch ex As Exception
        End Try
    End Sub

    Public Function obtenerNombreBD() As String
        Dim resultado As String = ""
        ' For example, "C:\confMoviles.mdb" yields "confMoviles.mdb", returned as
        ' "CONFMOVILES.MDB".
        resultado = Split(System.IO.Path.GetFileName(Me.cnConsultar.DataSource), "\")(0)

        If LCase(Me._con._conexion.ConnectionString).Contains("sharepoint") Or LCase(Me._con._conexion.ConnectionString).Contains("sharedrive") Then
            resultado = Me.cnConsultar.Database
        End If

        Return UCase(resultado)
    End Function

End Class
