' Reads the disk and processor values from the first row of Configuracion in the Config.mdb Access
' file in the application folder.
Imports Utilidades
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Cleared first, so both stay empty when the table has no rows.
        disco = ""
        procesador = ""

        Dim CadenaConexion As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Config.mdb"
        Dim Conexion As OleDbConnection = New OleDbConnection(CadenaConexion)
        Conexion.Open()
        Dim dtValidar As DataTableReader = Nothing
        Try
            Dim BD As ConexionBD = New ConexionBD(Conexion)

            dtValidar = BD.ConsultaBD_DataTableReader("Select * from Configuracion")
            If dtValidar.Read = True Then
                disco = dtValidar("Disco")
                procesador = dtValidar("Procesador")
            End If
        Finally
            ' Runs even if the query or reads throw, releasing the reader and connection.
            If dtValidar IsNot Nothing Then dtValidar.Close()
            Conexion.Close()
        End Try
    End Sub

End Class
