Imports System.Data.OleDb
Imports System.Reflection
Imports Xunit

Public Class FormasPagoTests

    ''' <summary>The window as a host makes it, with the store's connection; not shown, so the licence check (Shown) is not run.</summary>
    Private Shared Function Abrir(con As OleDbConnection) As FormasPago.frm_Principal
        Return New FormasPago.frm_Principal(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "")
    End Function

    ''' <summary>A click on a button of the window, as its handler receives it.</summary>
    Private Shared Sub Clic(f As Form, boton As String)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of Button)(f, boton), {EventArgs.Empty})
    End Sub

    Private Shared Function Nombre(f As Form) As String
        Return Ctl(Of TextBox)(f, "txtnombre").Text
    End Function

    <Fact>
    Public Sub Nueva_forma_de_pago_con_codigo_siguiente_e_imagen()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (3, 'Efectivo', 1)")
        Dim f = Abrir(con)
        Clic(f, "cmdNuevo")
        Assert.Equal("4", Ctl(Of TextBox)(f, "txtcodigo").Text)
        Ctl(Of TextBox)(f, "txtnombre").Text = "Tarjeta"
        Ctl(Of RadioButton)(f, "optImagenes").Checked = True
        Clic(f, "cmdAceptar")
        Assert.Equal("Tarjeta", Valor(con, "SELECT Nombre FROM FORMAS_PAGO WHERE Codigo = 4 AND Status = 1"))
        Assert.Equal(1L, CLng(Valor(con, "SELECT VerImagen FROM FORMAS_PAGO WHERE Codigo = 4")))
        Assert.Equal("Tarjeta", Nombre(f))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Navega_cambia_y_busca()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (1, 'Efectivo', 1)",
                 "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (2, 'Cheque', 0)",
                 "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (3, 'Bizum', 1)",
                 "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (5, 'Vale', 1)")
        Dim f = Abrir(con)
        Assert.Equal("Efectivo", Nombre(f))
        Clic(f, "cmdUltimo") : Assert.Equal("Vale", Nombre(f))
        Clic(f, "cmdSiguiente") : Assert.Equal("Vale", Nombre(f))
        Clic(f, "cmdAnterior") : Assert.Equal("Bizum", Nombre(f))
        Ctl(Of TextBox)(f, "txtnombre").Text = "Bizum móvil"
        Clic(f, "cmdCancelar") : Assert.Equal("Bizum", Nombre(f))
        Ctl(Of TextBox)(f, "txtnombre").Text = "Bizum móvil"
        Clic(f, "cmdAceptar")
        Assert.Equal("Bizum móvil", Valor(con, "SELECT Nombre FROM FORMAS_PAGO WHERE Codigo = 3"))
        Clic(f, "cmdPrimero") : Assert.Equal("Efectivo", Nombre(f))
        Assert.True(f.BuscarNombre("VAL"))
        Assert.Equal("5", Ctl(Of TextBox)(f, "txtcodigo").Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Eliminar_la_marca_borrada_y_Recuperar_la_devuelve()
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (1, 'Efectivo', 1)",
                 "INSERT INTO FORMAS_PAGO (Codigo, Nombre, Status) VALUES (2, 'Cheque', 1)")
        Dim f = Abrir(con)
        Clic(f, "cmdEliminar")
        Clic(f, "cmdAceptar")
        Assert.Equal(0L, CLng(Valor(con, "SELECT Status FROM FORMAS_PAGO WHERE Codigo = 1")))
        Assert.Equal("Cheque", Nombre(f))
        EnDialogo(Function()
                      Clic(f, "cmdRecuperar")
                      Return ""
                  End Function, Sub(d) Pulsar(d, "cmdAceptar"))
        Assert.Equal(1L, CLng(Valor(con, "SELECT Status FROM FORMAS_PAGO WHERE Codigo = 1")))
        Assert.Equal("Efectivo", Nombre(f))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub La_comprobacion_de_licencia_para_en_los_textos_ocultos()
        Dim con = Conexion()
        Dim f = Abrir(con)
        Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() GetType(Form).GetMethod("OnShown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty}))
        Assert.IsType(Of TypeInitializationException)(ex.InnerException)
        f.Dispose()
    End Sub

End Class
