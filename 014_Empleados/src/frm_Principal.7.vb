' Reads two columns from the first row of a database query and hands them back through ByRef
' parameters.
Imports System.Data.OleDb

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form


    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' Cleared first, so callers get empty strings when no row comes back.
        disco = ""
        procesador = ""



        Dim c_bd As String = sLit1 + Application.StartupPath + sLit11
        Dim conexionBD As New OleDbConnection(c_bd)
        conexionBD.Open()
        Try

        Dim sSQL As String
        Dim dr As DataTableReader

        Dim bd As New Utilidades.ConexionBD(conexionBD)

        sSQL = sLit23
        dr = bd.ConsultaBD_DataTableReader(sSQL)
        ' Only the first row is used; any later rows are ignored.
        If dr.Read() Then
            disco = dr(sLit92)
            procesador = dr(sLit93)
        End If

        Finally
        'Cerramos la conexión
        conexionBD.Close()
        End Try

    End Sub
End Class
