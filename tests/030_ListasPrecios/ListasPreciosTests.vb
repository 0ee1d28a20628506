Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports Xunit

Public Class ListasPreciosTests
    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function Valor(cn As OleDbConnection, sql As String) As Object
        Return New OleDbCommand(sql, cn).ExecuteScalar()
    End Function

    ' A click on a row of a grid, as the user makes it.
    Private Shared Sub Clic(f As Form, grid As String, fila As Integer)
        Dim g = Ctl(Of DataGridView)(f, grid)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    ' Runs accion (which opens a modal window) and, once the window is up and its Shown has loaded the products (no
    ' wait window left, whose loop would otherwise run enVentana before the list's own rows are read), enVentana on it.
    Private Shared Sub EnDialogo(accion As Action, enVentana As Action(Of Form))
        Dim fallo As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If Application.OpenForms.OfType(Of Form)().Any(Function(w) w.GetType().Name = "frmEspera") Then Exit Sub
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       t.Stop()
                                       Try
                                           enVentana(f)
                                       Catch ex As Exception
                                           fallo = ex
                                           f.Close()
                                       End Try
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        accion()
        t.Dispose()
        If fallo IsNot Nothing Then Throw New Exception("En la ventana: " & fallo.Message, fallo)
    End Sub

    ' The products are loaded once the window is shown (behind the wait notice).
    Private Shared Sub EsperarFilas(f As Form, grid As String, filas As Integer)
        Dim limite = Date.Now.AddSeconds(10)
        While Ctl(Of DataGridView)(f, grid).Rows.Count < filas AndAlso Date.Now < limite
            Application.DoEvents()
        End While
    End Sub

    Private Shared Sub Elegir(d As Form, fila As Integer, precio As String)
        Clic(d, "gridProductos", fila)
        Ctl(Of TextBox)(d, "txtNuevoPrecio").Text = precio
        Ctl(Of Button)(d, "cmdAceptarProducto").PerformClick()
    End Sub

    ''' <summary>
    ''' A price list with two products is made with its name, period and new prices; it is then modified (renamed, one
    ''' product removed, another added) and deleted with its lines.
    ''' </summary>
    <Fact>
    Public Sub UnaListaConDosProductosSeCreaModificaYElimina()
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "lis_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each s In {"INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, CODIGO_PRODUCTO) VALUES ('C1', 'Anillo', 20, '101')",
                       "INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, CODIGO_PRODUCTO, CODIGO_TALLA, CODIGO_COLOR) VALUES ('C2', 'Blusa', 30, '102', 'M', 'Rojo')",
                       "INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, CODIGO_PRODUCTO) VALUES ('C3', 'Collar', 40, '103')"}
            Call New OleDbCommand(s, cn).ExecuteNonQuery()
        Next
        Using f As New ListasPrecios.frmPrincipal(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "Español")
            f.Show()
            EnDialogo(Sub() Ctl(Of Button)(f, "cmdNueva").PerformClick(),
                      Sub(d)
                          EsperarFilas(d, "gridProductos", 3)
                          Ctl(Of TextBox)(d, "txtNomTarifa").Text = "Verano"
                          Ctl(Of Button)(d, "cmdAceptarNombre").PerformClick()
                          Elegir(d, 0, "18")
                          Elegir(d, 1, "25")
                          Ctl(Of Button)(d, "cmdAceptar").PerformClick()
                      End Sub)
            Assert.Equal(1, Ctl(Of DataGridView)(f, "gridPromosDescuentos").Rows.Count)
            Assert.Equal(2L, CLng(Valor(cn, "SELECT nProd FROM Promo WHERE NombrePromo = 'Verano'")))
            Assert.Equal(25.0, CDbl(Valor(cn, "SELECT PRECIO_VENTA FROM DetPromo WHERE CODIGO_INTERNO = 'C2' AND CODIGO_TALLA = 'M' AND CODIGO_COLOR = 'Rojo'")))

            Clic(f, "gridPromosDescuentos", 0)
            EnDialogo(Sub() Ctl(Of Button)(f, "cmdModificar").PerformClick(),
                      Sub(d)
                          EsperarFilas(d, "gridSeleccionados", 2)
                          Assert.Equal("Verano", Ctl(Of TextBox)(d, "txtNomTarifa").Text)
                          Ctl(Of TextBox)(d, "txtNomTarifa").Text = "Otoño"
                          Ctl(Of Button)(d, "cmdAceptarNombre").PerformClick()
                          EsperarFilas(d, "gridProductos", 3)
                          Clic(d, "gridSeleccionados", 0)
                          Elegir(d, 2, "35")
                          Ctl(Of Button)(d, "cmdAceptar").PerformClick()
                      End Sub)
            Assert.Equal(1L, CLng(Valor(cn, "SELECT COUNT(*) FROM Promo")))
            Dim id = CLng(Valor(cn, "SELECT identificador FROM Promo WHERE NombrePromo = 'Otoño' AND nProd = 2"))
            Assert.Equal(0L, CLng(Valor(cn, "SELECT COUNT(*) FROM DetPromo WHERE CODIGO_INTERNO = 'C1'")))
            Assert.Equal(35.0, CDbl(Valor(cn, "SELECT PRECIO_VENTA FROM DetPromo WHERE identificador = " & id & " AND CODIGO_INTERNO = 'C3'")))

            Call New OleDbCommand("INSERT INTO Promo_aguja (idPromo) VALUES (" & id & ")", cn).ExecuteNonQuery()
            Clic(f, "gridPromosDescuentos", 0)
            ' The first button of the question is Yes.
            EnDialogo(Sub() Ctl(Of Button)(f, "cmdEliminar").PerformClick(),
                      Sub(aviso) aviso.Controls.OfType(Of Button)().First().PerformClick())
            Assert.Equal(0, Ctl(Of DataGridView)(f, "gridPromosDescuentos").Rows.Count)
            Assert.Equal(0L, CLng(Valor(cn, "SELECT (SELECT COUNT(*) FROM Promo) + (SELECT COUNT(*) FROM DetPromo) + (SELECT COUNT(*) FROM Promo_aguja)")))
        End Using
    End Sub
    ''' <summary>
    ''' Once a list is deleted, Delete and Modify wait for a row to be chosen again: pressed at once, the button acts
    ''' on no other list (the last row gone, it ended in an index out of range).
    ''' </summary>
    <Fact>
    Public Sub TrasEliminarUnaListaLosBotonesNoActuanSobreOtra()
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "lis_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each s In {"INSERT INTO Promo (identificador, NombrePromo, Desde, Hasta, nProd) VALUES (1, 'Invierno', '2024-01-01', '2024-01-31', 0)",
                       "INSERT INTO Promo (identificador, NombrePromo, Desde, Hasta, nProd) VALUES (2, 'Verano', '2024-07-01', '2024-07-31', 0)"}
            Call New OleDbCommand(s, cn).ExecuteNonQuery()
        Next
        Using f As New ListasPrecios.frmPrincipal(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "Español")
            f.Show()
            Clic(f, "gridPromosDescuentos", 1)
            EnDialogo(Sub() Ctl(Of Button)(f, "cmdEliminar").PerformClick(),
                      Sub(aviso) aviso.Controls.OfType(Of Button)().First().PerformClick())
            Assert.Equal(1, Ctl(Of DataGridView)(f, "gridPromosDescuentos").Rows.Count)

            EnDialogo(Sub() Ctl(Of Button)(f, "cmdEliminar").PerformClick(),
                      Sub(aviso) aviso.Controls.OfType(Of Button)().First().PerformClick())
            Assert.Equal("Invierno", CStr(Valor(cn, "SELECT NombrePromo FROM Promo")))
            Assert.Equal(1L, CLng(Valor(cn, "SELECT COUNT(*) FROM Promo")))
        End Using
    End Sub
    ''' <summary>
    ''' A supplier's button leaves in the products grid only that supplier's products; cancelling saves no list.
    ''' </summary>
    <Fact>
    Public Sub ElBotonDeUnProveedorFiltraLosProductosYCancelarNoGuarda()
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "lis_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each s In {"INSERT INTO proveedores (codigo, nombre) VALUES (1, 'Joyas')", "INSERT INTO proveedores (codigo, nombre) VALUES (2, 'Modas')",
                       "INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, Proveedor) VALUES ('C1', 'Anillo', 20, '1')",
                       "INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, Proveedor) VALUES ('C2', 'Blusa', 30, '2')",
                       "INSERT INTO VistaProductosTarifa (CODIGO_INTERNO, NOMBRE, PRECIO_VENTA, Proveedor) VALUES ('C3', 'Falda', 40, '2')"}
            Call New OleDbCommand(s, cn).ExecuteNonQuery()
        Next
        Using f As New ListasPrecios.frmPrincipal(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "Español"),
              d As New ListasPrecios.frmAltaTarifa(0)
            d.Show()
            Dim tipo = GetType(ListasPrecios.frmAltaTarifa), flags = BindingFlags.NonPublic Or BindingFlags.Instance
            tipo.GetMethod("CargarProductosGrid", flags).Invoke(d, Nothing)
            Assert.Equal(3, Ctl(Of DataGridView)(d, "gridProductos").Rows.Count)
            ' The last button made is the last supplier by name: Modas.
            Dim boton = tipo.GetProperty("objpanel_Prov", flags).GetValue(d)
            tipo.GetMethod("objpanel_Prov_ClickBoton", flags).Invoke(d, {boton, boton})
            Assert.Equal({"Blusa", "Falda"}, Ctl(Of DataGridView)(d, "gridProductos").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("NOMBRE").Value.ToString))

            Ctl(Of TextBox)(d, "txtNomTarifa").Text = "Invierno"
            Ctl(Of Button)(d, "cmdCancelarNombre").PerformClick()
            Assert.Equal(DialogResult.Cancel, d.DialogResult)
            Assert.Equal(0L, CLng(Valor(cn, "SELECT COUNT(*) FROM Promo")))
        End Using
    End Sub
End Class
