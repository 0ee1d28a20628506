' Reads the disk and processor numbers from the first row of the Configuracion table in the Access
' database under the BD folder, returning them through the ByRef arguments.
Imports Utilidades

Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Cleared first, so callers get empty strings when the table has no rows.
        disco = ""
        procesador = ""
        Dim ConStringSQLITE As String
        ConStringSQLITE = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source = " + Application.StartupPath + "\BD\" + "clientes.mdb;Jet OLEDB:Database Password=<database-password>;"
        Dim con As New OleDb.OleDbConnection(ConStringSQLITE)
        con.Open()
        Try
        Dim ConexionBD As New ConexionBD(con)
        Dim rs As DataTableReader
        rs = ConexionBD.ConsultaBD_DataTableReader("Select * from Configuracion")
        ' Only the first row is used.
        If rs.Read Then
            disco = rs("NumeroDisco")
            procesador = rs("NumeroProcesador")
        End If
        Finally
        ' Runs even if the query throws, so the connection is not left open.
        con.Close()
        End Try
    End Sub
End Class
