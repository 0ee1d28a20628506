' The two table adapters of InformesDataSet that frmMostrarInforme and frmGrafico fill: all rows of Informes.accdb's
' Informes / SubInformes tables, on the part's own setting.
Namespace InformesDataSetTableAdapters

    Public Class InformesTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Overridable Function Fill(ByVal dataTable As InformesDataSet.InformesDataTable) As Integer
            Return LlenarTabla(dataTable, "SELECT * FROM Informes", ClearBeforeFill)
        End Function

        Friend Shared Function LlenarTabla(ByVal dataTable As DataTable, ByVal sql As String, ByVal limpiar As Boolean) As Integer
            If limpiar Then dataTable.Clear()
            Using con As New Global.System.Data.OleDb.OleDbConnection(Global.Clientes.My.MySettings.Default.InformesConnectionString)
                Return New Global.System.Data.OleDb.OleDbDataAdapter(sql, con).Fill(dataTable)
            End Using
        End Function
    End Class

    Public Class SubInformesTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Overridable Function Fill(ByVal dataTable As InformesDataSet.SubInformesDataTable) As Integer
            Return InformesTableAdapter.LlenarTabla(dataTable, "SELECT * FROM SubInformes", ClearBeforeFill)
        End Function
    End Class

End Namespace
