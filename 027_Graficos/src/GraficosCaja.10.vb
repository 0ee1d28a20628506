Partial Public Class GraficosCaja

    ' The closing hour as TIENDAS holds it, and the folder of the report files beside the program.
    Private Const FORMATO_HORA_CIERRE As String = "HH:mm"
    Private Const RutaArchivosInformes As String = "\Informes\"

    ' The embedded chart reports: by day, by month, compared with the year before, and two periods side by side.
    Private Const REPORT_GRAFICO_DIA_TARTA As String = "Graficos.GraficoDiaTarta.rdlc"
    Private Const REPORT_GRAFICO_DIA_BARRAS As String = "Graficos.GraficoDiaBarras.rdlc"
    Private Const REPORT_GRAFICO_MES_TARTA As String = "Graficos.GraficoMesTarta.rdlc"
    Private Const REPORT_GRAFICO_MES_BARRAS As String = "Graficos.GraficoMesBarras.rdlc"
    Private Const REPORT_GRAFICO_COMPARADO_DIA_TARTA As String = "Graficos.GraficoComparadoDiaTarta.rdlc"
    Private Const REPORT_GRAFICO_COMPARADO_DIA_BARRAS As String = "Graficos.GraficoComparadoDiaBarras.rdlc"
    Private Const REPORT_GRAFICO_COMPARADO_MES_TARTA As String = "Graficos.GraficoComparadoMesTarta.rdlc"
    Private Const REPORT_GRAFICO_COMPARADO_MES_BARRAS As String = "Graficos.GraficoComparadoMesBarras.rdlc"
    Private Const REPORT_GRAFICO_COMPARACION_TARTA As String = "Graficos.GraficoComparacionTarta.rdlc"
    Private Const REPORT_GRAFICO_COMPARACION_BARRAS As String = "Graficos.GraficoComparacionBarras.rdlc"

End Class
