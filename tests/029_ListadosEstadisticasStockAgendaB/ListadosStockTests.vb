Imports System.Data.OleDb
Imports System.IO
Imports Listados_Estadisticas_Stock_Agenda_Bonos
Imports Utilidades
Imports Xunit

''' <summary>
''' The stock movement listing as a host runs it: built with the main and informes databases (temp files from the
''' shipped schema), CrearListadoStock fills informes behind the wait window and shows it in frmGrafico.
''' </summary>
Public Class ListadosStockTests

    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "listados029_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly conexion As OleDbConnection
    Private ReadOnly informes As OleDbConnection

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        AppDomain.CurrentDomain.SetData("DataDirectory", carpeta)
        conexion = Abrir("Datos.mdb")
        informes = Abrir("Informes.mdb")
        Ejecutar(conexion, "insert into opciones (nombre, direccion, cif) values ('Peluquería Sol', 'Mayor 1', 'B123')",
                 "insert into proveedores (codigo, nombre) values (1, 'Cosmetica SA')",
                 "insert into empleados (codigo, nombre, apellidos) values (3, 'Ana', 'Ruiz')",
                 "insert into productos (codigo, nombre, coste, proveedor) values (10, 'Champú', 4.5, 1)",
                 "insert into historicoStock (tipo, fecha, codigo, nombre, Cantidad, coste, ticket, pedido, empleado) values (1, '2024-03-05', 10, 'Champú', 12, 4.5, 0, 77, 3)",
                 "insert into historicoStock (tipo, fecha, codigo, nombre, Cantidad, coste, ticket, pedido, empleado) values (2, '2024-03-06', 10, 'Champú', 2, 4.5, 125, 0, 3)",
                 "insert into historicoStock (tipo, fecha, codigo, nombre, Cantidad, coste, ticket, pedido, empleado) values (1, '2024-05-01', 10, 'Champú', 1, 4.5, 0, 0, 3)")
    End Sub

    Private Function Abrir(archivo As String) As OleDbConnection
        Abrir = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(carpeta, archivo))
        Abrir.Open()
    End Function

    Private Shared Sub Ejecutar(c As OleDbConnection, ParamArray sql As String())
        Array.ForEach(sql, Sub(s) Call New OleDbCommand(s, c).ExecuteNonQuery())
    End Sub

    Private Function Listado(migracion As Boolean) As Listados_Stock
        Return New Listados_Stock(conexion, informes, New Point(0, 0), New Size(400, 100), New Colorear(conexion, "1", "1", "Listados"),
                                  New Redimensionar(conexion, "1", "1"), "Español", "Peluqueria", migracion)
    End Function

    Private Shared Function Abierto(Of T As Form)() As T
        Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault()
        If f IsNot Nothing Then f.Close()
        Return f
    End Function

    <Fact>
    Public Sub ListadoDeEntradasLlenaInformesYLoMuestra()
        Listado(False).CrearListadoStock("ENTRADAS", #3/1/2024#, #3/31/2024#, "")

        Dim grafico As frmGrafico = Abierto(Of frmGrafico)()
        Assert.NotNull(grafico)
        Assert.Equal("Listados_Estadisticas_Stock_Agenda_Bonos.EntradaStock.rdlc", grafico.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim tabla As DataTable = grafico.ReportViewer1.LocalReport.DataSources(0).Value
        Dim fila As DataRow = tabla.Rows.Cast(Of DataRow).Single()
        Assert.Equal("Champú", fila("texto1"))
        Assert.Equal("Pedido Nº77", fila("texto22"))
        Assert.Equal("Cosmetica SA", fila("texto23"))
        Assert.Equal("Peluquería Sol", fila("texto35"))
        Assert.Equal("B123 -  Mayor 1", fila("texto34"))
        Assert.Equal("Desde: 01/03/2024 Hasta: 31/03/2024", fila("texto2"))
    End Sub

    <Fact>
    Public Sub VentasLlevanElTicketYLaTiendaConMigracion()
        Listado(True).CrearListadoStock("VENTAS", #3/1/2024#, #3/31/2024#, "Centro")

        Dim tabla As DataTable = Abierto(Of frmGrafico)().ReportViewer1.LocalReport.DataSources(0).Value
        Dim fila As DataRow = tabla.Rows.Cast(Of DataRow).Single()
        Assert.Equal("Nro. Venta 125", fila("texto22"))
        Assert.Equal("Ventas de Productos", fila("texto30"))
        Assert.Equal("Tienda = Centro", fila("texto33"))
    End Sub

    <Fact>
    Public Sub SinMovimientosMuestraNoHayDatos()
        Listado(False).CrearListadoStock("INVENTARIOS", #3/1/2024#, #3/31/2024#, "")

        Assert.NotNull(Abierto(Of frmNoHayDatos)())
        Assert.Null(Abierto(Of frmGrafico)())
    End Sub

End Class
