Imports System.Data.OleDb
Imports System.Reflection
Imports Caja_TPV
Imports Xunit

''' <summary>The till's jobs on a temp data file made from the shipped schemas: the sale screen's lines by code,
''' payment, the return window and the gift card the payment windows read.</summary>
Public Class CajaTests

    Private ReadOnly con As OleDbConnection

    Public Sub New()
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "caja_" & Guid.NewGuid.ToString("N") & ".mdb")
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta)
        con.Open()
        GlobalesComunes._conexion = con
        GlobalesComunes._discoconex = "1"
        GlobalesComunes._procconex = "1"
        GlobalesComunes._ConexionBD = New Utilidades.ConexionBD(con)
        GlobalesComunes._redimensionar = New Utilidades.Redimensionar(con, "", "")
        Globales.cl_Ventas = New Venta(GlobalesComunes._ConexionBD)
        Ejecutar("INSERT INTO articulos (codigo, codigoBarras, descripcion, precio, iva) VALUES ('101', '8400000000011', 'Pan', 1.5, 10)",
                 "INSERT INTO articulos (codigo, codigoBarras, descripcion, precio, iva) VALUES ('102', '8400000000028', 'Leche', 2, 10)")
    End Sub

    Private Sub Ejecutar(ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Function Valor(sql As String) As Object
        Using cmd As New OleDbCommand(sql, con)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Sells codes as the sale screen does on Enter in txtCod / txtCodBarras.</summary>
    Private Function Vender(ParamArray lineas() As Tuple(Of String, Double)) As DataGridView
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        Venta.DefinirColumnasVenta(grid)
        Dim total As New TextBox
        Dim empleados As New List(Of Object) From {New Item_Venta(1, "Ana")}
        cl_Ventas.AbrirNuevaVenta(_ConexionBD, 0, "Ana", 0)
        For Each l In lineas
            cl_Ventas.VentaItem(_ConexionBD, cl_Ventas.ObtenerItemXCodigo(_ConexionBD, l.Item1), empleados, l.Item2, grid, total, "F")
        Next
        grid.Tag = total.Text
        Return grid
    End Function

    <Fact>
    Public Sub Venta_de_varias_lineas_por_codigo_y_codigo_de_barras()
        Dim grid = Vender(Tuple.Create("101", 1.0), Tuple.Create("8400000000028", 3.0), Tuple.Create("101", 1.0))

        Assert.Equal(2, grid.Rows.Count)
        Assert.Equal(2.0, CDbl(grid.Rows(0).Cells("gc_Unidades_Det").Value))
        Assert.Equal(FormatNumber(9, 2), CStr(grid.Tag))
        Assert.Equal(2L, CLng(Valor("SELECT COUNT(*) FROM Detalle_Factura_Temp")))
        Assert.Equal(9.0, CDbl(Valor("SELECT SUM(Total) FROM Detalle_Factura_Temp")))
    End Sub

    <Fact>
    Public Sub Un_codigo_desconocido_no_llega_a_la_venta()
        Assert.Null(cl_Ventas.ObtenerItemXCodigo(_ConexionBD, "ZZ"))
        Assert.False(cl_Ventas.VentaItem(_ConexionBD, Nothing, 1, "F", New DataGridView, False))
    End Sub

    <Fact>
    Public Sub Una_promocion_de_precio_fijo_cambia_el_precio_de_la_linea()
        Ejecutar("INSERT INTO Promociones_Articulo (Codigo, TipoPromocion, Descuento, Cantidad, Precio) VALUES ('102', " & CInt(eTIPO_PROMOCION.PRECIO_FIJO) & ", 0, 0, 1.25)")
        Dim grid = Vender(Tuple.Create("102", 2.0))
        Assert.Equal(2.5, CDbl(grid.Rows(0).Cells("gc_Total_Det").Value))
    End Sub

    ''' <summary>Without VAT included, a line sold again adds only the new unit's surcharge to the sale's header.</summary>
    <Fact>
    Public Sub Sin_iva_incluido_la_linea_sumada_anade_solo_el_recargo_de_la_nueva_unidad()
        Ejecutar("UPDATE articulos SET recargo = 5.2 WHERE codigo = '101'")
        Constantes.INCLUYE_IVA = False
        Try
            Vender(Tuple.Create("101", 1.0), Tuple.Create("101", 1.0))
        Finally
            Constantes.INCLUYE_IVA = True
        End Try
        Assert.Equal(0.16, CDbl(Valor("SELECT Recargo FROM Factura_Temp")), 2)
    End Sub

    <Fact>
    Public Sub Un_cobro_mixto_cierra_la_venta()
        Vender(Tuple.Create("101", 2.0), Tuple.Create("102", 3.0))
        Dim numFactura As Long = cl_Ventas.CerrarVenta(_ConexionBD, "1", 5, 4, False, 0, 0)

        Assert.Equal(1L, numFactura)
        Assert.Equal(9.0, CDbl(Valor("SELECT total FROM FacturasEntregadas WHERE numFactura = 1")))
        Assert.Equal(5.0, CDbl(Valor("SELECT efectivo FROM FacturasEntregadas WHERE numFactura = 1")))
        Assert.Equal(4.0, CDbl(Valor("SELECT tarjeta FROM FacturasEntregadas WHERE numFactura = 1")))
        Assert.Equal(2L, CLng(Valor("SELECT COUNT(*) FROM FacturasDetalle WHERE numFactura = 1")))
        Assert.Equal(1L, CLng(Valor("SELECT numFacturaQueCierraVenta FROM Ventas")))
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM Detalle_Factura_Temp")))
        Dim cerrada As Long
        Assert.True(cl_Ventas.VentaYaCerrada(_ConexionBD, cl_Ventas.UltimaVentaCerrada, cerrada))
        Assert.Equal(1L, cerrada)
    End Sub

    <Fact>
    Public Sub Devolucion_mueve_una_linea_y_la_guarda_en_negativo()
        Vender(Tuple.Create("101", 1.0), Tuple.Create("102", 1.0))
        cl_Ventas.CerrarVenta(_ConexionBD, "2", 3.5, 0, False, 0, 0)
        Dim abono As New frmAbonoVenta(Point.Empty, New Size(800, 600), New modGeneral.Empleado With {.Codigo = 1}, False)
        abono.FacturaAbonar = 1
        Dim lineas As Integer
        EnDialogo(abono, Sub(f)
                             Dim venta = Ctl(Of DataGridView)(f, "grid_Detalles")
                             lineas = venta.Rows.Count
                             GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(venta, {New DataGridViewCellEventArgs(0, 1)})
                             Ctl(Of Button)(f, "cmdAceptar").PerformClick()
                         End Sub)

        Assert.Equal(2, lineas)
        Assert.Equal(DialogResult.OK, abono.DialogResult)
        Assert.Equal(-2.0, CDbl(Valor("SELECT Total FROM Detalle_Factura_Temp WHERE cod_art = '102'")))
        Assert.Equal(-1.0, CDbl(Valor("SELECT Cantidad FROM Detalle_Factura_Temp WHERE cod_art = '102'")))
    End Sub

    <Fact>
    Public Sub El_ticket_de_la_venta_cerrada_se_imprime_al_fichero_pedido()
        Vender(Tuple.Create("101", 2.0), Tuple.Create("102", 1.0))
        cl_Ventas.CerrarVenta(_ConexionBD, "2", 5, 0, False, 0, 0)
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "ticket_" & Guid.NewGuid.ToString("N") & ".ps")
        Dim ft As New Caja_TPV.Ticket.ImprimirFactura(con, con, Point.Empty, Size.Empty, Nothing, Nothing, "", ruta)
        ft.CrearTicket(cl_Ventas.UltimaVentaCerrada)
        Assert.True(New IO.FileInfo(ruta).Length > 0)
    End Sub

    <Fact>
    Public Sub En_el_reparto_se_elige_un_empleado_sin_apellidos()
        Ejecutar("INSERT INTO mpersonal (codigo, nombre, apellidos, Activo) VALUES (1, 'Ana', '', 1)",
                 "INSERT INTO Configuracion (CopiasPorDefecto) VALUES (1)")
        Dim reparto As New frmRepartidor(Point.Empty, New Size(800, 600), Nothing)
        Dim nombre As String = ""
        EnDialogo(reparto, Sub(f)
                               Ctl(Of Button)(f, "cmdBoton").PerformClick()
                               nombre = Ctl(Of Label)(f, "lblNomEmpledo").Text
                           End Sub)

        Assert.Equal("Ana ", nombre)
    End Sub

    <Fact>
    Public Sub La_tarjeta_regalo_elegida_da_su_codigo_y_saldo()
        Ejecutar("INSERT INTO tpv_tarjetasregalo (codigo, importe, fcaduc, numfactura) VALUES (77, 30, '2005-01-01', 5)")
        Dim sel As New frmSelTarjetaRegalo(Point.Empty, New Size(600, 400))
        EnDialogo(sel, Sub(f)
                           Ctl(Of TextBox)(f, "txtnumVale").Text = "77"
                           Ctl(Of Button)(f, "cmdAplicaTRegalo").PerformClick()
                       End Sub)

        Assert.Equal(DialogResult.OK, sel.DialogResult)
        Assert.Equal(77L, sel.codigoTarjRegalo)
        Assert.Equal(30.0, sel.saldoTarjReg)
    End Sub

    <Fact>
    Public Sub Una_tarjeta_regalo_ya_cobrada_muestra_su_caducidad()
        Ejecutar("INSERT INTO tpv_tarjetasregalo (codigo, importe, fcaduc, numfactura) VALUES (78, 0, '2030-05-01', 5)",
                 "INSERT INTO tpv_facturas (numfactura, fecha, hora, nombre) VALUES (5, '02/01/2026', '10:00', 'Ana')")
        Dim sel As New frmSelTarjetaRegalo(Point.Empty, New Size(600, 400))
        Dim caducidad As String = ""
        EnDialogo(sel, Sub(f)
                           Ctl(Of TextBox)(f, "txtnumVale").Text = "78"
                           Ctl(Of Button)(f, "cmdAplicaTRegalo").PerformClick()
                           caducidad = Ctl(Of Label)(f, "lblCaducidad").Text
                       End Sub)

        Assert.Equal(New Date(2030, 5, 1).ToShortDateString, caducidad)
    End Sub

    ''' <summary>At the till's start: version 90 asks for the update and counts the reminder.</summary>
    <Fact>
    Public Sub En_la_version_90_el_aviso_de_actualizar_sale_y_cuenta_un_reintento()
        Ejecutar("INSERT INTO Comprobar_Actualizacion (version_actual, fecha_sig_actualiacion, reintentos_act) VALUES (90, '01/01/2000', 0)")
        Dim recordatorio As New RenbeDex.ComprobarActualizacion(con, "1", "1")
        Assert.True(recordatorio.EsDiaDeActualizacion())
        Assert.Equal(1L, CLng(Valor("SELECT reintentos_act FROM Comprobar_Actualizacion")))
    End Sub

    ''' <summary>A reminder date that has passed (the till was not opened that day) still moves the count on.</summary>
    <Fact>
    Public Sub Una_fecha_de_aviso_pasada_sigue_contando_los_dias()
        Ejecutar("INSERT INTO Comprobar_Actualizacion (version_actual, fecha_sig_actualiacion, reintentos_act) VALUES (5, '01/01/2000', 0)")
        Dim recordatorio As New RenbeDex.ComprobarActualizacion(con, "1", "1")
        Assert.False(recordatorio.EsDiaDeActualizacion())
        Assert.Equal(6L, CLng(Valor("SELECT version_actual FROM Comprobar_Actualizacion")))
    End Sub

    ''' <summary>Shows the window modally and, once it is up, runs accion on it.</summary>
    Private Shared Sub EnDialogo(ventana As Form, accion As Action(Of Form))
        Dim fallo As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If Not ventana.Visible Then Return
                               t.Stop()
                               Try
                                   accion(ventana)
                               Catch ex As Exception
                                   fallo = ex
                               End Try
                               If ventana.Visible Then ventana.Close()
                           End Sub
        t.Start()
        ventana.ShowDialog()
        t.Dispose()
        If fallo IsNot Nothing Then Throw New Exception("En la ventana: " & fallo.Message, fallo)
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

End Class
