Imports Microsoft.Reporting.WinForms

''' <summary>
''' The report window of the listings (028, 029) and charts (027): the caller names the embedded report in
''' ReportViewer1.LocalReport.ReportEmbeddedResource and shows the form. Unless the caller has handed the viewer its
''' own data sources, Load hands it the informes tables (Informes, SubInformes) of the informes database.
''' </summary>
Public Class frmGrafico

    Private Const InformesConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\Informes.mdb"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmGrafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ReportViewer1.LocalReport.DataSources.Count = 0 Then
            Using con As New OleDb.OleDbConnection(InformesConnectionString)
                For Each nombre As String In {"Informes", "SubInformes"}
                    Dim tabla As New DataTable(nombre)
                    Dim da As New OleDb.OleDbDataAdapter("Select * from " & nombre, con)
                    da.Fill(tabla)
                    ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(nombre, tabla))
                Next
            End Using
        End If
        ReportViewer1.RefreshReport()
    End Sub

End Class
