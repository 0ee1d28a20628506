' When the form loads, it fills the dataset's Informes table through its table adapter, then
' refreshes the report viewer.
Partial Public Class frmMostrarInforme

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMostrarInforme_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.InformesTableAdapter.Fill(Me.InformesDataSet.Informes)

        ReportViewer1.RefreshReport()

    End Sub

End Class
