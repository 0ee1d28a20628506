Imports System.Data.OleDb
Imports Xunit

Public Class SeccionesTests

    ''' <summary>The window as a host opens it, with the store's connection, shown.</summary>
    Private Shared Function Abrir(con As OleDbConnection) As Secciones.frm_Principal
        Dim f As New Secciones.frm_Principal(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "")
        f.Show()
        Return f
    End Function

    Private Shared Function Nombre(f As Form) As String
        Return Ctl(Of TextBox)(f, "txtnombre").Text
    End Function

    <Fact>
    Public Sub Nueva_seccion_se_guarda_con_el_codigo_siguiente()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (4, 'Caballero', 1)")
        Dim f = Abrir(con)
        Pulsar(f, "cmdNuevo")
        Assert.Equal("5", Ctl(Of TextBox)(f, "txtcodigo").Text)
        Ctl(Of TextBox)(f, "txtnombre").Text = "Señora"
        Pulsar(f, "bt_botonSig")
        Pulsar(f, "cmdAceptar")
        Assert.Equal("Señora", Valor(con, "SELECT Nombre FROM Secciones WHERE Codigo = 5 AND Status = 1"))
        Assert.Equal(1L, CLng(Valor(con, "SELECT Posicion FROM Secciones WHERE Codigo = 5")))
        Assert.Equal("Señora", Nombre(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub Navega_cambia_y_cancela()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (1, 'Hogar', 1)",
                 "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (2, 'Baño', 1)",
                 "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (3, 'Viejo', 0)",
                 "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (4, 'Jardín', 1)")
        Dim f = Abrir(con)
        Assert.Equal("Hogar", Nombre(f))
        Pulsar(f, "cmdUltimo") : Assert.Equal("Jardín", Nombre(f))
        Pulsar(f, "cmdSiguiente") : Assert.Equal("Jardín", Nombre(f))
        Pulsar(f, "cmdAnterior") : Assert.Equal("Baño", Nombre(f))
        Ctl(Of TextBox)(f, "txtnombre").Text = "Aseo"
        Assert.True(Ctl(Of Panel)(f, "fm_boton").Visible)
        Pulsar(f, "cmdCancelar")
        Assert.Equal("Baño", Nombre(f))
        Ctl(Of TextBox)(f, "txtnombre").Text = "Aseo"
        Pulsar(f, "cmdAceptar")
        Assert.Equal("Aseo", Valor(con, "SELECT Nombre FROM Secciones WHERE Codigo = 2"))
        Assert.True(f.BuscarNombre("jard"))
        Assert.Equal("4", Ctl(Of TextBox)(f, "txtcodigo").Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Eliminar_la_marca_borrada_y_Recuperar_la_devuelve()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (7, 'Ofertas', 1)",
                 "INSERT INTO Secciones (Codigo, Nombre, Status) VALUES (8, 'Niños', 1)")
        Dim f = Abrir(con)
        Pulsar(f, "cmdEliminar")
        Assert.True(Ctl(Of Label)(f, "lblMensajeEliminar").Visible)
        Pulsar(f, "cmdAceptar")
        Assert.Equal(0L, CLng(Valor(con, "SELECT Status FROM Secciones WHERE Codigo = 7")))
        Assert.Equal("Niños", Nombre(f))
        EnDialogo(Function()
                      Pulsar(f, "cmdRecuperar")
                      Return ""
                  End Function, Sub(d) Pulsar(d, "cmdAceptar"))
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM Secciones WHERE Codigo = 7")))
        Assert.Equal("Ofertas", Nombre(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub Sin_nombre_no_se_guarda()
        Dim con = Conexion()
        Dim f = Abrir(con)
        Assert.Equal("", Nombre(f))
        Pulsar(f, "cmdNuevo")
        Assert.Equal("1", Ctl(Of TextBox)(f, "txtcodigo").Text)
        EnDialogo(Function()
                      Pulsar(f, "cmdAceptar")
                      Return ""
                  End Function, Sub(d) d.Close())
        Assert.Equal(0, CInt(Valor(con, "SELECT COUNT(*) FROM Secciones")))
        f.Close()
    End Sub

End Class
