' Each method builds a new GraficosCaja worker from the caller's values and runs one of its
' methods on a background thread. It then polls that thread with Application.DoEvents until it
' ends, shows a frmEspera dialog modally, and finally opens a frmGrafico with an embedded report
' resource taken from StringTable. Worker and WorkerThread are shared fields that each call
' replaces.
Imports System.Threading

Imports Microsoft.Reporting.WinForms

Imports Utilidades
Imports PanelTactil
Imports App.Resources

Partial Public Class GraficosCaja

    Sub MostrarVentasXAnyos(ByVal _titulo As String, ByVal tiendasel As String)
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)

        Worker.Observations = _titulo

        ' The worker is fully configured before the thread starts, so the worker method sees the
        ' title.
        WorkerThread = New Thread(AddressOf Worker.FillCashBoxReport)
        WorkerThread.Start()

        Dim p As New frmEspera(AppConfig.WaitMessage, Location, FormSize, _
                                           AppConfig.WaitText1, _
                                           AppConfig.WaitText2, _
                                           AppConfig.WaitText3, _
                                           EmbeddedData.ReadInt32At(14620) <> 0)
        p.Show()

        Dim hiloTermino As Boolean = EmbeddedData.ReadInt32At(14624) <> 0

        ' The body runs at least once, so the initial value of hiloTermino is overwritten before
        ' it is tested. DoEvents keeps the window responsive while waiting.
        Do
            hiloTermino = WorkerThread.IsAlive
            Application.DoEvents()
            ' Progress advances only when the alive state, as 1 or 0, equals the stored value.
            If If(hiloTermino, 1, 0) = EmbeddedData.ReadInt32At(14628) Then
                p.IncrementProgress()
            End If
        Loop While (hiloTermino)

        p = New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle, _
                                           EmbeddedData.ReadInt32At(14632) <> 0)

        ' ShowDialog blocks until the dialog closes, so the chart opens only afterwards.
        p.ShowDialog()

        Dim f As New frmGrafico
        f.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.Lookup(115)

        f.Show()
    End Sub

    Sub MostrarReportClientesMasVentas(ByVal _titulo As String, ByVal _desde As DateTime, ByVal _hasta As DateTime, ByVal List_Completo As Boolean, ByVal tiendaSel As String)
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)
        ' The dates and IncludeAll are set before the thread starts, so RebuildTicketTable reads
        ' them.
        Worker._fromDate = _desde
        Worker._toDate = _hasta
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo

        WorkerThread = New Thread(AddressOf Worker.RebuildTicketTable)
        WorkerThread.Start()

        Dim hiloTermino As Boolean = EmbeddedData.ReadInt32At(14636) <> 0

        Do
            hiloTermino = WorkerThread.IsAlive
            Application.DoEvents()
            If If(hiloTermino, 1, 0) = EmbeddedData.ReadInt32At(14640) Then
            End If
        Loop While (hiloTermino)

        Dim p As New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle)

        p.ShowDialog()

        Dim f As New frmGrafico
        f.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.Lookup(50899)

        f.Show()
    End Sub

End Class
