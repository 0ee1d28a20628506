''' <summary>
''' Shows a local report in ReportViewer1 backed by the Informes dataset. On load both tables are
''' filled, a subreport handler is attached and the Informes table is bound as the main source; each
''' subreport request then receives the SubInformes table.
''' </summary>
Public Class frmGrafico
    Dim tValor1 As Double
    Dim tValor2 As Double

    Sub New()

        ' Llamada necesaria para el diseñador.
        lanzarPrincipal()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()
    End Sub

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.InformesTableAdapter.Fill(Me.InformesDataSet.Informes)
        Me.SubInformesTableAdapter.Fill(Me.InformesDataSet.SubInformes)
        ' Attached before RefreshReport so the first render already finds subreport data.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing,
          New Microsoft.Reporting.WinForms.SubreportProcessingEventHandler(AddressOf infoParametros)

        Dim cab As New Microsoft.Reporting.WinForms.ReportDataSource

        cab.Name = "Informes"
        cab.Value = InformesDataSet.Informes
        ReportViewer1.LocalReport.DataSources.Add(cab)
        ReportViewer1.RefreshReport()

    End Sub

    Sub infoParametros(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)

        Dim info As New Microsoft.Reporting.WinForms.ReportDataSource

        ' Same source name as the main report, but filled from SubInformes.
        info.Name = "Informes"
        info.Value = InformesDataSet.SubInformes
        e.DataSources.Add(info)
    End Sub

End Class
