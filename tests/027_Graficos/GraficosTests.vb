Imports System.Data.OleDb
Imports System.IO
Imports App.Resources
Imports Graficos
Imports Listados_Estadisticas_Stock_Agenda_Bonos
Imports Xunit

''' <summary>
''' The sales charts as a host runs them: the host sets the connections in AppConfig (the sales database and the
''' informes database the chart tables live in, temp files from the shipped schema) and calls a chart.
''' </summary>
Public Class GraficosTests

    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "graficos027_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly ventas As OleDbConnection
    Private ReadOnly informes As OleDbConnection

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        AppDomain.CurrentDomain.SetData("DataDirectory", carpeta)
        ventas = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(carpeta, "Ventas.mdb"))
        ventas.Open()
        informes = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(carpeta, "Informes.mdb"))
        informes.Open()
        AppConfig.SQLCONEXION = ventas
        AppConfig.OLECONEXION2 = informes
        AppConfig.Colorear = New Utilidades.Colorear(ventas, "1", "1", "Graficos")
        AppConfig.Redimensionar = New Utilidades.Redimensionar(ventas, "1", "1")
        AppConfig.gc_BD_Trabajo = ventas : AppConfig.gc_BD_Actual = informes : AppConfig.miConexion = informes
        AppConfig.gc_Colorear = AppConfig.Colorear : AppConfig.gc_Redimensionar = AppConfig.Redimensionar
        For Each s As String In {"insert into EMPRESA (RazonSocialEmpre, NombreEmpre) values ('Sol SL', 'Peluquería Sol')",
                                 "insert into formapago (codigo, nombre) values (1, 'Efectivo')",
                                 "insert into formapago (codigo, nombre) values (2, 'Tarjeta')",
                                 "insert into formapago (codigo, nombre) values (3, 'Cheque')",
                                 "insert into COBROS (FECHA, TIPO, FORMAPAGO, IMPORTETOTAL, ELIMINADO) values ('2024-03-05', 'T', 3, 30, 0)",
                                 "insert into COBROS (FECHA, TIPO, FORMAPAGO, IMPORTETOTAL, ELIMINADO) values ('2024-03-05', 'T', 3, 99, 1)",
                                 "insert into COBROS (FECHA, TIPO, FORMAPAGO, IMPORTETARJETA, IMPORTERECIBIDO, IMPORTETOTAL, ELIMINADO) values ('2024-04-02', 'T', 2, 25, 5, 30, 0)",
                                 "insert into COBROS (FECHA, TIPO, FORMAPAGO, IMPORTETOTAL, ELIMINADO) values ('2023-04-02', 'T', 3, 12, 0)",
                                 "insert into TIENDAS (Codigo, Address, Telephone) values (1, 'Mayor 1', '900100200')",
                                 "insert into MovimientosCaja (Fecha, Tipo, TipoObjetivo, Ingreso, Ticsa) values ('2024-03-05', 'COBRO', 1, 40, 0)",
                                 "insert into MovimientosCaja (Fecha, Tipo, TipoObjetivo, Ingreso, Ticsa) values ('2024-05-05', 'COBRO', 1, 60, 0)",
                                 "insert into MovimientosCaja (Fecha, Tipo, TipoObjetivo, Ingreso, Ticsa) values ('2023-05-05', 'COBRO', 0, 70, 0)"}
            Call New OleDbCommand(s, ventas).ExecuteNonQuery()
        Next
    End Sub

    <Fact>
    Public Sub VentasPorFormaDePagoLlenanLaTablaDelGraficoYLaMuestran()
        Dim grafico As New GraficosVentasXFormaPago(New Point(0, 0), New Size(400, 100), "Español", False)

        grafico.MostrarReportXFormasDePago("Ventas por forma de pago", 2024, 0, 0, False, "")

        Dim ventana As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
        ventana.Close()
        Assert.Equal("Graficos.InfVentasXClientesComparacionDosAños_v1.rdlc", ventana.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim filas = CType(ventana.ReportViewer1.LocalReport.DataSources.Single(Function(d) d.Name = "TEMPORAL_FORMASPAGO").Value, DataTable).Rows.Cast(Of DataRow) _
            .Select(Function(r) r("TIPOPAGO") & "=" & CDbl(r("PRECIO")) & "@" & r("PERIODO")).ToList()
        Assert.Contains("Cheque=30@2024", filas)
        Assert.Contains("Tarjeta=25@2024", filas)
        Assert.Contains("Efectivo=5@2024", filas)
        Assert.DoesNotContain("Cheque=99@2024", filas)
        Assert.DoesNotContain("Cheque=12@2024", filas)
    End Sub

    <Fact>
    Public Sub ElListadoRegistraElPeriodoElegido()
        Dim grafico As New GraficosVentasXFormaPago(New Point(0, 0), New Size(400, 100), "Español", False)

        grafico.MostrarReportXFormasDePago("Ventas de marzo", 2024, 0, 3, False, "")

        Application.OpenForms.OfType(Of frmGrafico)().Last().Close()
        Assert.Equal("Desde " & New Date(2024, 3, 1).ToShortDateString & " hasta " & New Date(2024, 3, 31).ToShortDateString,
                     New OleDbCommand("select PERIODO from LISTADOSGRAFICOS", informes).ExecuteScalar())
    End Sub

    <Fact>
    Public Sub LasVentasDeMostradorDeLaNubeSumanComoLasLocales()
        Dim nube As String = Path.Combine(Application.StartupPath, "Nube.mdb")
        Try
            Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & nube)
                cn.Open()
                For Each s As String In {"insert into formapago (codigo, nombre) values (3, 'Cheque')",
                                         "insert into COBROS (FECHA, TIPO, FORMAPAGO, IMPORTETOTAL, ELIMINADO) values ('2024-06-01', 'M', 3, 40, 0)"}
                    Call New OleDbCommand(s, cn).ExecuteNonQuery()
                Next
            End Using
            Call New OleDbCommand("insert into UA (NOMBRETABLA, FECHULACT) values ('VENCIMIENTOS', '2024-01-01 10:00:00.00')", ventas).ExecuteNonQuery()
            Dim grafico As New GraficosVentasXFormaPago(New Point(0, 0), New Size(400, 100), "Español", False)

            grafico.MostrarReportXFormasDePago("Ventas por forma de pago", 2024, 0, 0, False, "")

            Dim ventana As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
            ventana.Close()
            Dim filas = CType(ventana.ReportViewer1.LocalReport.DataSources.Single(Function(d) d.Name = "TEMPORAL_FORMASPAGO").Value, DataTable).Rows.Cast(Of DataRow) _
                .Select(Function(r) r("TIPOPAGO") & "=" & CDbl(r("PRECIO")) & "@" & r("PERIODO")).ToList()
            Assert.Contains("Cheque=40@2024", filas)
            Assert.DoesNotContain("Cheque=-40@2024", filas)
        Finally
            If File.Exists(nube) Then File.Delete(nube)
        End Try
    End Sub

    <Fact>
    Public Sub ComparacionDeAñosSumaLosCobrosDeCadaAño()
        Dim grafico As New GraficosCaja(New Point(0, 0), New Size(400, 100), "Español", False)

        grafico.MostrarComparacionAnyos("Cobros", 2024, 2023, False, "", Comunes.GRAFICO_BARRAS)

        Dim ventana As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
        ventana.Close()
        Assert.Equal("Graficos.GraficoComparacionBarras.rdlc", ventana.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim filas = CType(ventana.ReportViewer1.LocalReport.DataSources.Single(Function(d) d.Name = "GRAFICOCAJA").Value, DataTable).Rows.Cast(Of DataRow) _
            .Where(Function(r) CDbl(r("Importe")) <> 0).Select(Function(r) r("IDGrafico") & ":" & r("Texto") & "=" & CDbl(r("Importe"))).ToList()
        Assert.Equal({"2024:1=100", "2023:0=70"}, filas)
        Assert.Equal("Mayor 1", New OleDbCommand("select Descripcion from CABECERAGRAFICO", informes).ExecuteScalar())
    End Sub

End Class
