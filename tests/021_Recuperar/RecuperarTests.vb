Imports Xunit

Public Class RecuperarTests

    Private Shared Function Grid(f As Form) As DataGridView
        Return Ctl(Of DataGridView)(f, "grid_resultado")
    End Function

    <Fact>
    Public Sub Empleados_recupera_el_elegido_de_los_eliminados()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO EMPLEADOS (Codigo, Nombre, Status) VALUES (4, 'Luis', 0)",
                 "INSERT INTO EMPLEADOS (Codigo, Nombre, Status) VALUES (5, 'Marta', 0)",
                 "INSERT INTO EMPLEADOS (Codigo, Nombre, Status) VALUES (6, 'Activo', 1)")
        Dim filas As Integer
        Dim r = EnDialogo(Function() New Recuperar.Empleados().Recuperar(con),
                          Sub(f)
                              filas = Grid(f).Rows.Count
                              Grid(f).CurrentCell = Grid(f).Rows(1).Cells(0)
                              Pulsar(f, "cmdAceptar")
                          End Sub)
        Assert.Equal(2, filas)
        Assert.Equal("5 - Marta", r)
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM EMPLEADOS WHERE Codigo = 5")))
        Assert.Equal(0L, CLng(Valor(con, "SELECT Status FROM EMPLEADOS WHERE Codigo = 4")))
    End Sub

    <Fact>
    Public Sub Secciones_recupera_por_codigo_solo()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (2, 'Caballero', 0)")
        Dim r = EnDialogo(Function() New Recuperar.Secciones().Recuperar(con), Sub(f) Pulsar(f, "cmdAceptar"))
        Assert.Equal("2 - Caballero", r)
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM Secciones WHERE Codigo = 2")))
    End Sub

    <Fact>
    Public Sub Cancelar_no_recupera_nada()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Proveedores (Codigo, Nombre, Status) VALUES (7, 'Textiles Sur', 0)")
        Dim r = EnDialogo(Function() New Recuperar.Proveedores().Recuperar(con), Sub(f) Pulsar(f, "cmdCancelar"))
        Assert.Equal("", r)
        Assert.Equal(0L, CLng(Valor(con, "SELECT Status FROM Proveedores WHERE Codigo = 7")))
    End Sub

    <Fact>
    Public Sub Con_migracion_pendiente_recupera_y_anota_la_sentencia()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO _AUDITORIA_MIGRACIONES (campo) VALUES ('')",
                 "INSERT INTO EMPLEADOS (Codigo, Nombre, Status) VALUES (9, 'Ana', 0)")
        Dim pendientes As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Utilidades.ConexionBD).Assembly.Location), "GB5T0000.txt")
        IO.File.Delete(pendientes)
        Dim r = EnDialogo(Function() New Recuperar.Empleados().Recuperar(con), Sub(f) Pulsar(f, "cmdAceptar"))
        Assert.Equal("9 - Ana", r)
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM EMPLEADOS WHERE Codigo = 9")))
        Assert.True(IO.File.Exists(pendientes))
        IO.File.Delete(pendientes)
    End Sub

    <Fact>
    Public Sub Un_nombre_con_apostrofo_se_recupera()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO EMPLEADOS (Codigo, Nombre, Status) VALUES (8, 'O''Neill', 0)")
        Dim r = EnDialogo(Function() New Recuperar.Empleados().Recuperar(con), Sub(f) Pulsar(f, "cmdAceptar"))
        Assert.Equal("8 - O'Neill", r)
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM EMPLEADOS WHERE Codigo = 8")))
    End Sub

End Class
