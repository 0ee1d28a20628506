Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class ConteoCierreCajaTests
    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>Types as the keyboard does: each key goes through the box's KeyPress, and what it lets through is inserted.</summary>
    Private Shared Sub Teclear(caja As TextBox, teclas As String)
        For Each tecla As Char In teclas
            Dim e As New KeyPressEventArgs(tecla)
            GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caja, {e})
            If Not Char.IsControl(e.KeyChar) Then caja.SelectedText = e.KeyChar
        Next
    End Sub

    Private Shared Function Valor(cn As OleDbConnection, sql As String) As Object
        Return New OleDbCommand(sql, cn).ExecuteScalar()
    End Function

    ''' <summary>User 7 counts in notes of 50, 20 and coins of 1; today's card takings are 30 and the float 100.</summary>
    Private Shared Function Abrir(ByRef cn As OleDbConnection, Optional conteo As String = "") As ConteoCierreCaja.frmPrincipal
        cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "cc_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        Dim hoy As String = Format(Date.Today, "yyyy-MM-dd")
        For Each consulta As String In {"INSERT INTO Usuarios (idUsuario, Decimales) VALUES (7, 2)",
                         "INSERT INTO Empresa (Codigo, co_almacen, conteoCierre) VALUES (3, 'A1', '" & conteo & "')",
                         "INSERT INTO TIPOS_PAGOS (id_tipo_pago, letra) VALUES (1, '50'), (2, '20'), (3, '1')",
                         "INSERT INTO TIPOS_PAGOS_USUARIOS (fk_id_usuario, fk_id_tipo_pago) VALUES (7, 1), (7, 2), (7, 3)",
                         "INSERT INTO ConFac_ConteoCierreCaja (Fac_NumFacturaEmpresa, SaldoIni) VALUES ('7', 100)",
                         "INSERT INTO cabecera_ventas (id_cab_vta, id_tp_doc_vta, num_doc_vta, NumServicioMesa, cod_forma_pago, Fecha, StatusCobro, total_neto) VALUES (1, 'T', 1, '0', '5', '" & hoy & "', 'C', 30)",
                         "INSERT INTO CONCil_CierreCaja (CamCod_Fecha, Tmv_Codigo, usu_CodigoIngreso, CamCav_ValorCaja, Id_Fondo) VALUES ('" & hoy & "', '9', '7', 100, '+')"}
            Call New OleDbCommand(consulta, cn).ExecuteNonQuery()
        Next
        ConteoCierreCaja.Parametros.id_usuario_conectado = 7
        Return New ConteoCierreCaja.frmPrincipal(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "esp")
    End Function

    <Fact>
    Public Sub CuentaPorTipoDePago()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            f.Show()
            Ctl(Of TextBox)(f, "txt_aux0").Text = "2"
            Ctl(Of TextBox)(f, "txt_aux1").Text = "3"
            Ctl(Of TextBox)(f, "txt_aux2").Text = "4"
            Assert.Equal("164.00", Ctl(Of TextBox)(f, "txt_total").Text)
            Assert.Equal("100", Ctl(Of TextBox)(f, "ct_inicial").Text)
            Assert.Equal("164.00", Ctl(Of TextBox)(f, "txtInicialEfectivo").Text)
        End Using
    End Sub

    ''' <summary>A user with no counted balance yet opens with an opening cash of 0.</summary>
    <Fact>
    Public Sub AbreSinSaldoInicial()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            Call New OleDbCommand("DELETE FROM ConFac_ConteoCierreCaja", cn).ExecuteNonQuery()
            f.Show()
            Assert.Equal("0", Ctl(Of TextBox)(f, "ct_inicial").Text)
        End Using
    End Sub

    ''' <summary>A user with no payment types of his own counts on the code's named list, each unit worth one.</summary>
    <Fact>
    Public Sub CuentaEnLaListaPorDefecto()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            Call New OleDbCommand("DELETE FROM TIPOS_PAGOS_USUARIOS", cn).ExecuteNonQuery()
            f.Show()
            Assert.Equal("Efectivo", Ctl(Of Label)(f, "lbl_aux0").Text)
            Ctl(Of TextBox)(f, "txt_aux0").Text = "12"
            Assert.Equal("12.00", Ctl(Of TextBox)(f, "txt_total").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Closing the till asks to confirm, records close number 1 with the counted cash, gives the
    ''' balances since yesterday its number and keeps the opening cash typed for the next day (an amount with decimals, then Enter);
    ''' the day's listing (028) then stops at its hidden strings.
    ''' </summary>
    <Fact>
    Public Sub CierraLaCaja()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            Call New OleDbCommand("INSERT INTO SALDO_2000 (Usuario, Fecha) VALUES ('7', '" & Format(Date.Today, "yyyy-MM-dd") & "')", cn).ExecuteNonQuery()
            f.Show()
            Ctl(Of TextBox)(f, "txt_aux0").Text = "3"
            Ctl(Of Button)(f, "cmdCerrarCaja").PerformClick()
            Assert.True(Ctl(Of Panel)(f, "fm_boton").Visible)
            Dim reloj As New Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       Dim caja = Application.OpenForms.OfType(Of ConteoCierreCaja.frmCajaInicial)().FirstOrDefault()
                                       If caja Is Nothing Then Return
                                       reloj.Stop()
                                       Teclear(Ctl(Of TextBox)(caja, "txtCajaInicial"), "8x0.50" & vbCr)
                                   End Sub
            reloj.Start()
            Dim ex = Assert.Throws(Of TypeInitializationException)(Sub() Ctl(Of Button)(f, "cmdAceptar").PerformClick())
            Assert.Contains("EmbeddedData.", ex.Message)
            Assert.False(Ctl(Of Panel)(f, "fm_boton").Visible)
        End Using
        Assert.Equal("1|150.0|7", CStr(Valor(cn, "SELECT NumCierre || '|' || TotalEfectivo || '|' || Usuario FROM CIERRE_CAJA")))
        Assert.Equal(1L, Valor(cn, "SELECT Recuento FROM SALDO_2000"))
        Assert.Equal(80.5, Valor(cn, "SELECT CIN_TOTAL FROM CAJA_INICIAL WHERE CIN_EMP_CODIGO = '7' AND LOC_NOMBRE = '3'"))
    End Sub

    ''' <summary>The opening-cash box, empty, takes a separator as 0 and the separator, then two decimals and no more.</summary>
    <Fact>
    Public Sub LaCajaInicialTomaDosDecimales()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn), caja As New ConteoCierreCaja.frmCajaInicial(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "esp", 2)
            caja.Show()
            Teclear(Ctl(Of TextBox)(caja, "txtCajaInicial"), ".505")
            Assert.Equal("0" & Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator & "50", Ctl(Of TextBox)(caja, "txtCajaInicial").Text)
        End Using
    End Sub

    ''' <summary>The opening cash saved again on the same day changes that day's row; a third save adds none.</summary>
    <Fact>
    Public Sub GuardaLaCajaInicialUnaVezAlDia()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            f.Show()
            f.GuardarCajaInicial(7, 80.5)
            f.GuardarCajaInicial(7, 90)
            f.GuardarCajaInicial(7, 95)
        End Using
        Assert.Equal("1|95.0", CStr(Valor(cn, "SELECT COUNT(*) || '|' || MAX(CIN_TOTAL) FROM CAJA_INICIAL")))
    End Sub

    ''' <summary>
    ''' Monedas y billetes brings the coin and note values forward; they are saved in order and the count comes back;
    ''' an empty one saves none; clearing empties them.
    ''' </summary>
    <Fact>
    Public Sub GuardaYBorraLosValoresDeMonedas()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            f.Show()
            Dim panel1 = Ctl(Of Panel)(f, "Panel1"), panel2 = Ctl(Of Panel)(f, "Panel2")
            Ctl(Of Button)(f, "Button2").PerformClick()
            Assert.True(panel2.Parent.Controls.GetChildIndex(panel2) < panel2.Parent.Controls.GetChildIndex(panel1))
            Ctl(Of TextBox)(f, "txtNumMonedas").Text = "2"
            Ctl(Of TextBox)(f, "txt_valor0").Text = "0.50"
            Ctl(Of TextBox)(f, "txt_valor1").Text = "20"
            Ctl(Of Button)(f, "Button4").PerformClick()
            Assert.Equal("0.50,20", CStr(Valor(cn, "SELECT group_concat(camval_valorCaja) FROM CONCil_CierreCaja_Resumen")))
            Assert.True(panel1.Parent.Controls.GetChildIndex(panel1) < panel1.Parent.Controls.GetChildIndex(panel2))
            Ctl(Of Button)(f, "Button1").PerformClick()
            Assert.Equal(0L, Valor(cn, "SELECT COUNT(*) FROM CONCil_CierreCaja_Resumen"))
            Ctl(Of TextBox)(f, "txtNumMonedas").Text = "1"
            Assert.Equal(1, f.Controls.Find("txt_valor0", True).Length + f.Controls.Find("txt_valor1", True).Length)
        End Using
    End Sub

    ''' <summary>
    ''' Today's collected card takings add up and the refunds (code 55) are taken off; a receipt with an incident
    ''' and an unpaid one do not count.
    ''' </summary>
    <Fact>
    Public Sub SumaLasTarjetasDelDia()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            Dim hoy As String = Format(Date.Today, "yyyy-MM-dd")
            For Each fila In {"2, 'T', 2, '0', '11', '" & hoy & "', 'C', 12.5", "3, 'T', 3, '0', '55', '" & hoy & "', 'C', 2.5",
                             "4, 'T', 4, '0', '5', '" & hoy & "', 'P', 99", "5, 'T', 5, '0', '5', '" & hoy & "', 'C', 7"}
                Call New OleDbCommand("INSERT INTO cabecera_ventas (id_cab_vta, id_tp_doc_vta, num_doc_vta, NumServicioMesa, cod_forma_pago, Fecha, StatusCobro, total_neto) VALUES (" & fila & ")", cn).ExecuteNonQuery()
            Next
            Call New OleDbCommand("INSERT INTO Incidencia_Tipo_Docto (ref1, ref2, ref3, Fecha) VALUES (5, 'T', 5, '" & hoy & "')", cn).ExecuteNonQuery()
            f.Show()
            f.CargarTotalTarjetas()
            Assert.Equal("40.00", Ctl(Of TextBox)(f, "ct_tarjeta").Text)
        End Using
    End Sub

    ''' <summary>The flag builds the regional settings window (009), which stops there at its hidden strings.</summary>
    <Fact>
    Public Sub LaBanderaAbreLaConfiguracionRegional()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            Dim clic = GetType(ConteoCierreCaja.frmPrincipal).GetMethod("Bandera_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim ex = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() clic.Invoke(f, {Nothing, EventArgs.Empty}))
            Assert.Contains("ConfRegional.frm_Principal..ctor", ex.InnerException.StackTrace)
        End Using
    End Sub
End Class
