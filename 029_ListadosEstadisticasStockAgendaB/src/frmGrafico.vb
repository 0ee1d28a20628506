Imports Microsoft.Reporting.WinForms

''' <summary>
''' The report window of the listings (028, 029) and charts (027): the caller names the embedded report in
''' ReportViewer1.LocalReport.ReportEmbeddedResource and shows the form. Unless the caller has handed the viewer its
''' own data sources, Load hands it the report tables of the informes database (|DataDirectory|\Informes.mdb, where
''' the listings and charts write them) that hold rows.
''' </summary>
Public Class frmGrafico

    Private Const InformesConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\Informes.mdb"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmGrafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ReportViewer1.LocalReport.DataSources.Count = 0 Then
            Using con As New OleDb.OleDbConnection(InformesConnectionString)
                con.Open()
                For Each t As DataRow In con.GetSchema("Tables").Select("TABLE_TYPE = 'TABLE'", "TABLE_NAME")
                    Dim tabla As New DataTable(CStr(t("TABLE_NAME")))
                    Dim da As New OleDb.OleDbDataAdapter("Select * from [" & tabla.TableName & "]", con)
                    If da.Fill(tabla) > 0 Then ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(tabla.TableName, tabla))
                Next
            End Using
        End If
        ReportViewer1.RefreshReport()
    End Sub

End Class
