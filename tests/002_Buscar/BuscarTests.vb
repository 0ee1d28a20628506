Imports Xunit

Public Class BuscarTests

    <Fact>
    Public Sub Clientes_busca_por_apellidos_y_devuelve_cp_y_codigo()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO CLIENTES (Codigo, Nombre, Apellidos, CodPostal) VALUES (3, 'Ana', 'Ruiz Gil', '28001')",
                 "INSERT INTO CLIENTES (Codigo, Nombre, Apellidos, CodPostal) VALUES (4, 'Eva', 'Soto', '28002')",
                 "INSERT INTO CLIENTES (Codigo, Nombre, Apellidos, CodPostal, Status) VALUES (5, 'Ana', 'Ruiz', '28003', 0)")
        Dim filas As Integer
        Dim r = EnDialogo(Function() New Buscar.Clientes().Buscar(con),
                          Sub(f)
                              Ctl(Of TextBox)(f, "txtApellidos").Text = "Ruiz"
                              Pulsar(f, "cmdBuscar")
                              filas = Ctl(Of DataGridView)(f, "grid_resultado").Rows.Count
                              DobleClic(f, 0)
                          End Sub)
        Assert.Equal(1, filas)
        Assert.Equal("28001-3", r)
    End Sub

    <Fact>
    Public Sub Empleados_busca_por_nombre_y_devuelve_codigo_y_nombre()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO regional (id_regional, nombre) VALUES (1, 'España')",
                 "INSERT INTO EMPLEADOS (Codigo, cod_empleado, Nombre, apellidos, id_pais, fecha_alta) VALUES (9, 'E9', 'Luis', 'Pérez', 1, '2024-03-01')",
                 "INSERT INTO EMPLEADOS (Codigo, cod_empleado, Nombre, apellidos) VALUES (10, 'E10', 'Marta', 'Gómez')")
        Dim r = EnDialogo(Function() New Buscar.Empleados().Buscar(con),
                          Sub(f)
                              Ctl(Of TextBox)(f, "txtNomEmp").Text = "Lu"
                              Pulsar(f, "cmdBuscar")
                              DobleClic(f, 0)
                          End Sub)
        Assert.Equal("9 - Luis", r)
    End Sub

    <Fact>
    Public Sub Proveedores_devuelve_codigo_y_nombre_o_CANCEL()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Proveedores (Codigo, Nombre, Telefono) VALUES (7, 'Textiles Sur', '600111222')",
                 "INSERT INTO Proveedores (Codigo, Nombre, Telefono) VALUES (8, 'Papelera Norte', '700')")
        Dim r = EnDialogo(Function() New Buscar.Proveedores().Buscar(con),
                          Sub(f)
                              Ctl(Of TextBox)(f, "txtTlfProv").Text = "600"
                              Pulsar(f, "cmdBuscar")
                              DobleClic(f, 0)
                          End Sub)
        Assert.Equal("7||Textiles Sur", r)
        Assert.Equal("CANCEL", EnDialogo(Function() New Buscar.Proveedores().Buscar(con), Sub(f) Pulsar(f, "cmd_Salir")))
    End Sub

    <Fact>
    Public Sub Productos_cuenta_y_lista_los_que_coinciden()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Productos (Codigo, Nombre, Precio) VALUES (12, 'Camisa lino', 39.9)",
                 "INSERT INTO Productos (Codigo, Nombre, Precio) VALUES (13, 'Pantalón', 40)")
        Dim aviso As String = "", precio As Object = Nothing
        Dim r = EnDialogo(Function() New Buscar.Productos().Buscar(con),
                          Sub(f)
                              Ctl(Of TextBox)(f, "txtNomProd").Text = "Pijama"
                              Pulsar(f, "cmdBuscar")
                              aviso = Ctl(Of Label)(f, "Label11").Text
                              Ctl(Of TextBox)(f, "txtNomProd").Text = "Cam"
                              Pulsar(f, "cmdBuscar")
                              Ctl(Of TextBox)(f, "txtNomProd").Text = ""
                              Ctl(Of TextBox)(f, "txtPrecioProd").Text = "39" & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "9"
                              Pulsar(f, "cmdBuscar")
                              precio = Ctl(Of DataGridView)(f, "grid_resultado").Rows(0).Cells("prod_precio8v").Value
                              DobleClic(f, 0)
                          End Sub)
        Assert.Equal("No hay registros que coincidan", aviso)
        Assert.Equal("39,9", precio)
        Assert.Equal("12-Camisa lino", r)
    End Sub

    <Fact>
    Public Sub El_teclado_escribe_en_la_ultima_caja_y_Intro_busca()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Proveedores (Codigo, Nombre) VALUES (1, 'AB Textil')")
        Dim texto As String = "", filas As Integer
        EnDialogo(Function() New Buscar.Proveedores().Buscar(con),
                  Sub(f)
                      Ctl(Of TextBox)(f, "txtNomProv").Focus()
                      Pulsar(f, "bt_letra65") : Pulsar(f, "bt_letra66") : Pulsar(f, "bt_letra67") : Pulsar(f, "bt_letra8")
                      texto = Ctl(Of TextBox)(f, "txtNomProv").Text
                      Pulsar(f, "bt_letra13")
                      filas = Ctl(Of DataGridView)(f, "grid_resultado").Rows.Count
                      Pulsar(f, "cmd_Salir")
                  End Sub)
        Assert.Equal("AB", texto)
        Assert.Equal(1, filas)
    End Sub

End Class
