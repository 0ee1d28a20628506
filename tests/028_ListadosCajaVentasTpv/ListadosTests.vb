Imports System.Data.OleDb
Imports System.IO
Imports Listados_Caja_Ventas_Tpv
Imports Listados_Estadisticas_Stock_Agenda_Bonos
Imports Utilidades
Imports Xunit

''' <summary>
''' The listings as a host runs them, on temp databases made from the shipped schema: the main database, the informes
''' database the report tables live in, and the earlier/spooler database the listings read.
''' </summary>
Public Class ListadosTests

    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "listados028_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly conexion As OleDbConnection
    Private ReadOnly informes As OleDbConnection

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        AppDomain.CurrentDomain.SetData("DataDirectory", carpeta)
        conexion = Abrir(Path.Combine(carpeta, "Datos.mdb"))
        informes = Abrir(Path.Combine(carpeta, "Informes.mdb"))
    End Sub

    Private Shared Function Abrir(archivo As String) As OleDbConnection
        Dim c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & archivo)
        c.Open()
        Return c
    End Function

    Private Shared Sub Ejecutar(c As OleDbConnection, ParamArray sql As String())
        For Each s As String In sql
            Using cmd As New OleDbCommand(s, c)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function Tabla(c As OleDbConnection, sql As String) As DataTable
        Dim t As New DataTable
        Dim da As New OleDbDataAdapter(sql, c)
        da.Fill(t)
        Return t
    End Function

    <Fact>
    Public Sub OcupacionPorHorasCuentaLosClientesDeCadaHora()
        Ejecutar(conexion, "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:15:00', 1, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:40:00', 2, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 14:05:00', 3, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 14:05:00', 4, 'Norte')")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .hasta = #3/31/2024#, .tiendaSel = "Centro",
            .Emp_Nombre = "Peluquería Sol", .espacio = "Mayor 1"}

        listado.CrearListadoOcupacionXHoras()

        Dim dia As DataRow = Tabla(informes, "select * from OCUPHORAS where DIAN_FLD = 65").Rows(0)
        Assert.Equal(2L, CLng(dia("HORA4")))
        Assert.Equal(1L, CLng(dia("HORA8")))
        Assert.Equal(3L, CLng(dia("ClientesN_FLD")))
        Assert.Equal("Peluquería Sol", dia("EMP_NOM_FLD"))
        ' The till and sales listings stop as they are built, at their hidden strings.
        Assert.ThrowsAny(Of Exception)(Function() New Listados_Caja(conexion, informes, New Point(0, 0), New Size(400, 100), Nothing, Nothing, "", "", False))
    End Sub

    <Fact>
    Public Sub OcupacionPorHorasDaUnaFilaPorDiaYPorSemana()
        Ejecutar(conexion, "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:15:00', 1, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:40:00', 2, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:50:00', 3, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 14:05:00', 4, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-06', '2024-03-06 10:20:00', 5, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-06', '2024-03-06 10:45:00', 6, 'Centro')")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .hasta = #3/31/2024#, .tiendaSel = "Centro",
            .Emp_Nombre = "", .espacio = ""}

        listado.CrearListadoOcupacionXHoras()

        ' A day whose hours have different counts is one row.
        Dim dia As DataRow = Tabla(informes, "select * from OCUPHORAS where DIAN_FLD = 65").Rows.Cast(Of DataRow).Single()
        Assert.Equal(3L, CLng(dia("HORA4")))
        Assert.Equal(1L, CLng(dia("HORA8")))
        Assert.Equal(4L, CLng(dia("ClientesN_FLD")))
        ' Both days fall in week 10, which sums their hours.
        Dim semana As DataRow = Tabla(informes, "select * from OCUPHORAS where DIAN_FLD = 10").Rows.Cast(Of DataRow).Single()
        Assert.Equal(5L, CLng(semana("HORA4")))
        Assert.Equal(6L, CLng(semana("ClientesN_FLD")))
    End Sub

    <Fact>
    Public Sub OcupacionPorHorasGuardaElPeriodoEnUnPuestoEnEspañol()
        Ejecutar(conexion, "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:15:00', 1, 'Centro')")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .hasta = #3/11/2024#, .tiendaSel = "Centro",
            .Emp_Nombre = "", .espacio = ""}
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            listado.CrearListadoOcupacionXHoras()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try

        Dim dia As DataRow = Tabla(informes, "select * from OCUPHORAS where DIAN_FLD = 65").Rows(0)
        Assert.Equal(#3/1/2024#, CDate(dia("FEcha_Desde_fld")))
        Assert.Equal(#3/11/2024#, CDate(dia("Fecha_Hasta_fld")))
    End Sub

    <Fact>
    Public Sub RankingDeFacturacionSumaLasVentasDelPeriodo()
        ' No schema holds these tables: they get the columns the listing reads and writes.
        Ejecutar(conexion, "create table ventas (fecha DATETIME, tienda TEXT, numfact INTEGER, Total REAL, liq TEXT, art_id INTEGER, idarticulo INTEGER, nombre TEXT)",
                 "insert into ventas values ('2024-03-05', 'Centro', 7, 10, 'False', 1, 1, 'Corte')",
                 "insert into ventas values ('2024-03-05', 'Centro', 7, 5, 'True', 2, 2, 'Tinte')")
        Ejecutar(informes, "create table Estadisticas_tiendas (idmomento INTEGER, Tiendas TEXT, Facturacion TEXT, Transacciones INTEGER, Total REAL, Pendientes REAL, Liquidados REAL)",
                 "create table Estadisticas_GlobalTienda (empresa TEXT, espacio TEXT)", "create table Estadisticas_fechas (desde TEXT, hasta TEXT)")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .hasta = #3/31/2024#, .tiendaSel = "Centro",
            .Emp_Nombre = "", .espacio = ""}

        listado.CrearListadoRankingFacturacion()

        Dim fila As DataRow = Tabla(informes, "select * from Estadisticas_tiendas").Rows.Cast(Of DataRow).Single()
        Assert.Equal(2L, CLng(fila("Transacciones")))
        Assert.Equal(15.0, CDbl(fila("Total")))
        Assert.Equal(10.0, CDbl(fila("Pendientes")))
    End Sub

    <Fact>
    Public Sub ClientesPerdidosSonLosQueNoVuelvenDesdeLaFecha()
        Ejecutar(conexion, "insert into clientes (ficha_fld, NOM_FLD, APELLIDOS_FLD, TIENDA) values (1, 'Ana', 'Ruiz', 'Centro')",
                 "insert into clientes (ficha_fld, NOM_FLD, APELLIDOS_FLD, localidad_fld, CP_FLD, TIENDA) values (2, 'Luis', 'Gil', 'Soria', '42001', 'Centro')",
                 "insert into clientes (ficha_fld, NOM_FLD, APELLIDOS_FLD, localidad_fld, CP_FLD, TIENDA) values (3, 'Eva', 'Sanz', 'Soria', '42001', 'Centro')",
                 "insert into Localidades (localidades_fld, CP_FLD, Prov_Fld) values ('Soria', '42001', 'Soria')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-03-05', '2024-03-05 10:15:00', 2, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-01-10', '2024-01-10 10:15:00', 2, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2024-01-20', '2024-01-20 10:15:00', 3, 'Centro')",
                 "insert into movimientos (FECHA, HORAsolo, ficha, tienda) values ('2023-12-01', '2023-12-01 10:15:00', 3, 'Centro')")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .tiendaSel = "", .Emp_Nombre = "", .espacio = ""}

        listado.CrearListadoClientesPerdidos()

        Dim filas As DataRow() = Tabla(informes, "select * from OCUPHORAS order by NOMBRE_FLD").Rows.Cast(Of DataRow).ToArray()
        Assert.Equal({"Ana Ruiz", "Eva Sanz"}, filas.Select(Function(f) CStr(f("NOMBRE_FLD"))))
        Assert.Equal(0L, CLng(filas(0)("cp2_fld")))
        Assert.Equal(#1/20/2024#, CDate(filas(1)("FICHA_FLD")))
    End Sub

    <Fact>
    Public Sub ClientesPerdidosDeUnaTiendaSonSoloLosSuyos()
        Ejecutar(conexion, "insert into clientes (ficha_fld, NOM_FLD, APELLIDOS_FLD, TIENDA) values (1, 'Ana', 'Ruiz', 'Centro')",
                 "insert into clientes (ficha_fld, NOM_FLD, APELLIDOS_FLD, TIENDA) values (2, 'Luis', 'Gil', 'Norte')")
        Dim listado As New Listados_Estadisticas With {.bdInformes = New ConexionBD(informes), .conexionInformes = informes,
            .bd_anterior = New ConexionBD(conexion), .desde = #3/1/2024#, .tiendaSel = "Centro", .Emp_Nombre = "", .espacio = ""}

        listado.CrearListadoClientesPerdidos()

        Assert.Equal("Ana Ruiz", Tabla(informes, "select * from OCUPHORAS").Rows.Cast(Of DataRow).Single()("NOMBRE_FLD"))
    End Sub

    <Fact>
    Public Sub AgendaDeBonosListaLosPendientesYLaMuestra()
        Dim marca As String = Path.Combine(Application.StartupPath, "Spooler_SQLite.txt")
        Dim spooler As String = Path.Combine(Application.StartupPath, "Spooler_SQLite_Agenda_Bonos.mdb")
        File.WriteAllText(marca, "")
        Try
            Using bonos As OleDbConnection = Abrir(spooler)
                Ejecutar(bonos, "delete from Seguimientos_Bonos", "delete from relacion_bonos_descuento",
                         "insert into Seguimientos_Bonos (Codigo, tipo, desde, hasta, tienda, contador_tiendas, recogido, total_pendiente_dev, usuario, num_albaran, num_factura) values ('B7', 'Bono', '" & Format(Today.AddDays(-30), "yyyy-MM-dd") & "', '" & Format(Today.AddDays(-1), "yyyy-MM-dd") & "', '', 'T1', 20, 30, 1, 55, 0)",
                         "insert into relacion_bonos_descuento (cod_vta_real, tienda, fecha_recogido, usuario, num_factura, tipo) values ('B7', '', '2024-03-05', 'Eva', 120, 'Factura')")
            End Using
            Ejecutar(conexion, "insert into configuracion_ventas (contador_tiendas, Idioma, empresa) values ('T1', 'ES', 'Peluquería Sol')")
            Dim listado As New Listados_Agenda_Bonos(conexion, informes, "Español", "Peluqueria", False, Today.AddDays(-60), Today)

            listado.CrearListadoAgendaBonos(New Point(0, 0), New Size(400, 100), New Colorear(conexion, "1", "1", "Listados"), New Redimensionar(conexion, "1", "1"))

            Dim grafico As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
            grafico.Close()
            Dim fila As DataRow = CType(grafico.ReportViewer1.LocalReport.DataSources(0).Value, DataTable).Rows.Cast(Of DataRow).Single()
            Assert.Equal("B7", fila("idiomas"))
            Assert.Equal("55", fila("albaran"))
            Assert.Equal("Vta: 1", fila("descripcion"))
            Assert.Equal("120 F", fila("num_factura"))
            Assert.Equal("Solo Activos", Tabla(informes, "select Tipo_Filtro from Listados where Nombre = 'Agenda_Bonos'").Rows(0)(0))
        Finally
            For Each f As String In {marca, spooler, spooler & "-wal", spooler & "-shm"}
                File.Delete(f)
            Next
        End Try
    End Sub

    ''' <summary>Runs a voucher agenda with the spooler file beside the program holding the given rows: the rows it shows.</summary>
    Private Function AgendaMostrada(principal As OleDbConnection, listado As Func(Of Listados_Agenda_Bonos), ParamArray filas As String()) As DataRow()
        Dim marca As String = Path.Combine(Application.StartupPath, "Spooler_SQLite.txt")
        Dim spooler As String = Path.Combine(Application.StartupPath, "Spooler_SQLite_Agenda_Bonos.mdb")
        File.WriteAllText(marca, "")
        Try
            Using bonos As OleDbConnection = Abrir(spooler)
                Ejecutar(bonos, "delete from Seguimientos_Bonos", "delete from relacion_bonos_descuento")
                Ejecutar(bonos, filas)
            End Using
            Ejecutar(principal, "insert into configuracion_ventas (contador_tiendas, Idioma, empresa) values ('T1', 'ES', 'Peluquería Sol')")

            listado().CrearListadoAgendaBonos(New Point(0, 0), New Size(400, 100), New Colorear(principal, "1", "1", "Listados"), New Redimensionar(principal, "1", "1"))

            Dim grafico As frmGrafico = Application.OpenForms.OfType(Of frmGrafico)().Last()
            grafico.Close()
            Return CType(grafico.ReportViewer1.LocalReport.DataSources(0).Value, DataTable).Rows.Cast(Of DataRow).ToArray()
        Finally
            For Each f As String In {marca, spooler, spooler & "-wal", spooler & "-shm"}
                File.Delete(f)
            Next
        End Try
    End Function

    <Fact>
    Public Sub AgendaDeBonosSinTiendaMuestraLasVentasDeCadaTienda()
        Dim filas As DataRow() = AgendaMostrada(conexion, Function() New Listados_Agenda_Bonos(conexion, informes, "Español", "Peluqueria", False, Today.AddDays(-60), Today),
            "insert into Seguimientos_Bonos (Codigo, tipo, desde, hasta, tienda, contador_tiendas, recogido, total_pendiente_dev, usuario, num_albaran, num_factura) values ('B8', 'Bono', '" & Format(Today.AddDays(-30), "yyyy-MM-dd") & "', '" & Format(Today.AddDays(-1), "yyyy-MM-dd") & "', 'Centro', 'T1', 20, 30, 1, 56, 0)",
            "insert into relacion_bonos_descuento (cod_vta_real, tienda, fecha_recogido, usuario, num_factura, tipo) values ('B8', 'Centro', '2024-03-05', 'Eva', 121, 'Factura')")

        Dim fila As DataRow = filas.Single()
        Assert.Equal("B8", fila("idiomas"))
        Assert.Equal("Vta: 1", fila("descripcion"))
        Assert.Equal("121 F", fila("num_factura"))
    End Sub

    <Fact>
    Public Sub AgendaDeBonosDelSpoolerSQLiteOrdenaPorTipo()
        Using torsato As OleDbConnection = Abrir(Path.Combine(carpeta, "torsato.mdb"))
            Dim filas As DataRow() = AgendaMostrada(torsato, Function() New Listados_Agenda_Bonos(torsato, informes, "Español", "Peluqueria", False, #2/13/2024#, #4/20/2024#, "", "1"),
                "insert into Seguimientos_Bonos (Codigo, tipo, desde, hasta, tienda, usuario, num_albaran, num_factura) values ('B9', 'Bono', '2024-03-15', '2024-03-20', '', 1, 57, 0)",
                "insert into Seguimientos_Bonos (Codigo, tipo, desde, hasta, tienda, usuario, num_albaran, num_factura) values ('B10', 'Abono', '2024-03-16', '2024-03-20', '', 0, 0, 0)")

            Assert.Equal({"B10", "57"}, filas.Select(Function(f) CStr(f("albaran"))).ToArray())
            Assert.Equal("Código, Idiomas", Tabla(informes, "select Tipo_Filtro from Listados where Nombre = 'Agenda_Bonos'").Rows(0)(0))
        End Using
    End Sub

End Class
