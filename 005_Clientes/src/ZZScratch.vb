Namespace Global.PanelTactil
    Public Class ObjetoPanel
        Inherits Control
        Public Property ImagenPictureBox As Image
        Public Property ColorBoton As Color
        Public Property AlineacionTextoLabel As ContentAlignment
        Public Property ColorLetraLabel As Color
        Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode
        Public Property FuenteTextoBoton As Font
    End Class
    Public Class PanelTactil
        Inherits Panel
        Public Event ColorActivadoChanged(sender As Object, e As EventArgs)
        Public Property NumFilasPanelInterno As Integer
    End Class
End Namespace
Namespace Global.Microsoft.Reporting.WinForms
    Public Class ReportViewer
        Inherits Control
        Public Property LocalReport As New LocalReport
        Public Sub RefreshReport()
        End Sub
    End Class
    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public Property DataSources As New List(Of ReportDataSource)
        Public Event SubreportProcessing As SubreportProcessingEventHandler
    End Class
    Public Delegate Sub SubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)
    Public Class SubreportProcessingEventArgs
        Public Property DataSources As New List(Of ReportDataSource)
    End Class
    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class
End Namespace
