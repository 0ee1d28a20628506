Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class RetiradasTests
    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>Ana (password 11) works here; the drawer took 500 in sales and paid 20 back today.</summary>
    Private Shared Function Abrir(ByRef cn As OleDbConnection) As Retiradas.frm_Retiradas
        cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "ret_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each consulta As String In {"INSERT INTO EMPLEADOS (Codigo, Nombre, apellidos, Clave) VALUES (3, 'Ana', 'Ruiz', '11')",
                "INSERT INTO ControlCajas (Tipo_Operacion_Ctrl_Caja, Moneda_Ctrl_Caja, Cobro_CtrlCaja, Fecha_CtrlCaja, Cargo_CtrlCaja, Cobros, Pagos) VALUES ('VENTAS', 'EUR', 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 'CAJA', 500, 20)"}
            Call New OleDbCommand(consulta, cn).ExecuteNonQuery()
        Next
        Return New Retiradas.frm_Retiradas(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "esp")
    End Function

    ''' <summary>Picks the employee on the touch panel, types the password and accepts.</summary>
    Private Shared Sub Entrar(f As Retiradas.frm_Retiradas, clave As String)
        Dim boton = Todos(f).OfType(Of PanelTactil.ObjetoPanel)().First(Function(o) o.TextoLabel = "Ana Ruiz")
        Todos(boton).OfType(Of Button)().First().PerformClick()
        Ctl(Of TextBox)(f, "txtClave").Text = clave
        Ctl(Of Button)(f, "cmdAceptarEmpleado").PerformClick()
    End Sub

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function

    ''' <summary>
    ''' With the right password the withdrawal side opens and the drawer's cash is read: the readable queries run and
    ''' the job stops at the first of the three blanked ones (hidden SQL, no reader).
    ''' </summary>
    <Fact>
    Public Sub ElEmpleadoEntraYLaCajaSeLeeHastaLasConsultasOcultas()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            f.Show()
            Dim ex = Assert.Throws(Of NullReferenceException)(Sub() Entrar(f, "11"))
            Assert.Contains("ObtenerEfectivo", ex.StackTrace)
            Assert.True(Ctl(Of GroupBox)(f, "GroupBox1").Enabled)
            Assert.Equal("Ana Ruiz", Ctl(Of Label)(f, "lblNomUsuario").Text)
        End Using
    End Sub

    ''' <summary>A wrong password leaves the withdrawal side closed; nothing can be taken out before.</summary>
    <Fact>
    Public Sub SinLaContraseñaNoSeRetiraNada()
        Dim cn As OleDbConnection = Nothing
        Using f = Abrir(cn)
            f.Show()
            Entrar(f, "12")
            Assert.False(Ctl(Of GroupBox)(f, "GroupBox1").Enabled)
            Assert.Equal("", Ctl(Of TextBox)(f, "txtClave").Text)
            Ctl(Of TextBox)(f, "txtImporte").Text = "10"
            Ctl(Of Button)(f, "cmdAceptar").PerformClick()
            Assert.Equal(1L, New OleDbCommand("SELECT COUNT(*) FROM ControlCajas", cn).ExecuteScalar())
        End Using
    End Sub
End Class
