Imports System.Data.OleDb
Imports Xunit

Public Class AsistenciaTests
    Private Shared ReadOnly Servicio As New CallCenter.ServidorCallCenter(8196)

    ' The services' stand-in on a port of its own, and this workstation's employee rut.
    Shared Sub New()
        Servicio.Iniciar()
        Dim ajustes = Asistencia.My.MySettings.Default
        ajustes("UrlCallCenter") = "http://127.0.0.1:8196/ServicioCallcenter.asmx"
        ajustes("UrlToken") = "http://127.0.0.1:8196/api/token"
        ajustes("RutFuncionario") = "11111111-1"
    End Sub

    ''' <summary>A fresh data file from the shipped schemas, with this workstation (disk 1, processor 1).</summary>
    Private Shared Function Conexion() As OleDbConnection
        Dim con As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "asistencia_" & Guid.NewGuid.ToString("N") & ".accdb"))
        con.Open()
        Using cmd As New OleDbCommand("INSERT INTO Equipo (Disco, Procesador) VALUES ('1', '1')", con)
            cmd.ExecuteNonQuery()
        End Using
        Return con
    End Function

    Private Shared Function Abrir() As Asistencia.frmPrincipal
        Dim con = Conexion()
        Dim f As New Asistencia.frmPrincipal(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "Español_Castellano")
        f.Show()
        Esperar(Function() Ctl(Of Button)(f, "cmdEnviar").Enabled)
        Return f
    End Function

    ''' <summary>Pumps the window's messages (the awaited web calls resume there) until the condition holds, 10 s at most.</summary>
    Private Shared Sub Esperar(condicion As Func(Of Boolean))
        Dim hasta = Now.AddSeconds(10)
        While Not condicion() AndAlso Now < hasta
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    <Fact>
    Public Sub Una_consulta_escrita_llega_al_servicio_y_vuelve_en_la_lista()
        Dim f = Abrir()
        Ctl(Of TextBox)(f, "txtEmail").Text = "cliente@tienda.cl"
        Ctl(Of TextBox)(f, "txtConsulta").Text = "La impresora no saca los tickets"
        Ctl(Of Button)(f, "cmdEnviar").PerformClick()
        Dim grid = Ctl(Of DataGridView)(f, "dgvConsultasAzure")
        Esperar(Function() grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(3).Value) = "La impresora no saca los tickets"))
        Dim estado = Ctl(Of Label)(f, "lblEstadoAzure").Text
        Dim fila = grid.Rows.Cast(Of DataGridViewRow).Last()
        Dim escrito = Ctl(Of TextBox)(f, "txtConsulta").Text
        f.Close()
        Assert.StartsWith("Su consulta ha sido ingresada correctamente con el ID: ", estado)
        Assert.Equal("La impresora no saca los tickets", CStr(fila.Cells(3).Value))
        Assert.Equal("Pendiente", CStr(fila.Cells(4).Value))
        Assert.Equal("", escrito)
    End Sub
End Class
