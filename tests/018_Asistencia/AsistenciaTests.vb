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

    ''' <summary>Runs accion while a message box asks, and answers it with respuesta.</summary>
    Private Shared Sub Respondiendo(respuesta As DialogResult, accion As Action)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each v As Form In Application.OpenForms
                                   If v.Modal Then t.Stop() : v.DialogResult = respuesta : Exit For
                               Next
                           End Sub
        t.Start()
        accion()
        t.Dispose()
    End Sub

    Private Shared Sub Enviar(f As Form, email As String, consulta As String)
        Ctl(Of TextBox)(f, "txtEmail").Text = email
        Ctl(Of TextBox)(f, "txtConsulta").Text = consulta
        Ctl(Of Button)(f, "cmdEnviar").PerformClick()
    End Sub

    ''' <summary>The query texts the list shows.</summary>
    Private Shared Function Textos(grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).ToList()
    End Function

    Private Shared Function EnElServicio() As String
        Using cliente As New Net.WebClient
            Return cliente.DownloadString("http://127.0.0.1:8196/ServicioCallcenter.asmx?rut=11111111-1")
        End Using
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    <Fact>
    Public Sub Una_consulta_escrita_llega_al_servicio_y_vuelve_en_la_lista()
        Dim f = Abrir()
        Enviar(f, "cliente@tienda.cl", "La impresora no saca los tickets")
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

    <Fact>
    Public Sub Actualizar_trae_las_consultas_del_funcionario_hechas_en_otro_puesto()
        Dim f = Abrir()
        Using cliente As New Net.WebClient
            cliente.UploadValues("http://127.0.0.1:8196/ServicioCallcenter.asmx", New Specialized.NameValueCollection From {{"rut", "11111111-1"}, {"consulta", "El lector no lee"}})
            cliente.UploadValues("http://127.0.0.1:8196/ServicioCallcenter.asmx", New Specialized.NameValueCollection From {{"rut", "22222222-2"}, {"consulta", "De otro funcionario"}})
        End Using
        Dim grid = Ctl(Of DataGridView)(f, "dgvConsultasAzure")
        Ctl(Of Button)(f, "btnActualizarAzure").PerformClick()
        Esperar(Function() Textos(grid).Contains("El lector no lee"))
        Dim lista = Textos(grid)
        f.Close()
        Assert.Contains("El lector no lee", lista)
        Assert.DoesNotContain("De otro funcionario", lista)
    End Sub

    <Fact>
    Public Sub Doble_clic_en_Borrar_y_si_borra_el_registro_en_el_servicio()
        Dim f = Abrir()
        Enviar(f, "", "Consulta para borrar")
        Dim grid = Ctl(Of DataGridView)(f, "dgvConsultasAzure")
        Esperar(Function() Textos(grid).Contains("Consulta para borrar"))
        Dim fila = Textos(grid).IndexOf("Consulta para borrar")
        Dim dobleClic = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Respondiendo(DialogResult.Yes, Sub() dobleClic.Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns("Borrar").Index, fila)}))
        Esperar(Function() Not Textos(grid).Contains("Consulta para borrar"))
        Dim lista = Textos(grid)
        f.Close()
        Assert.DoesNotContain("Consulta para borrar", lista)
        Assert.DoesNotContain("Consulta para borrar", EnElServicio())
    End Sub

    <Fact>
    Public Sub Un_email_no_valido_no_envia_nada()
        Dim f = Abrir()
        Enviar(f, "Cliente@Tienda.cl", "No debe llegar")
        Dim aviso = Ctl(Of Label)(f, "lblEmailNoValido").Visible
        f.Close()
        Assert.True(aviso)
        Assert.DoesNotContain("No debe llegar", EnElServicio())
    End Sub

    <Fact>
    Public Sub El_testimonio_se_prepara_hasta_la_licencia_que_esta_en_los_numeros_ocultos()
        Dim con = Conexion()
        Using cmd As New OleDbCommand("INSERT INTO EMPRES1 (CODIGO, EMPRESA) VALUES (1, 'Peña-Café')", con)
            cmd.ExecuteNonQuery()
        End Using
        Dim f As New Asistencia.frmTestimonio(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), "Portugues")
        f.Show()
        Dim empresa = Ctl(Of Label)(f, "lblNomempresa").Text
        Ctl(Of TextBox)(f, "txtConsulta").Text = "Muy contentos con la caja"
        Dim fallo As Exception = Nothing
        ' A message box (no network to ping) is answered rather than left waiting.
        Respondiendo(DialogResult.OK, Sub() fallo = Record.Exception(Sub() Ctl(Of Button)(f, "cmdEnviar").PerformClick()))
        Dim avance = Ctl(Of ProgressBar)(f, "progreso").Value
        f.Close()
        Assert.Equal("Peña-Café", empresa)
        Assert.Contains("EmbeddedIntReader", fallo.Message)
        Assert.Equal(7, avance)
    End Sub

    ''' <summary>Opened on its own, the testimony asks for the data file: cancelling that builds no window and shows none.</summary>
    <Fact>
    Public Sub El_testimonio_sin_fichero_de_datos_elegido_no_se_abre()
        Dim f As Asistencia.frmTestimonio = Nothing
        Respondiendo(DialogResult.Cancel, Sub() f = New Asistencia.frmTestimonio())
        f.Show()
        Application.DoEvents()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub Si_el_servicio_no_responde_la_consulta_queda_escrita_y_se_avisa()
        Dim f = Abrir()
        Dim ajustes = Asistencia.My.MySettings.Default
        ajustes("UrlCallCenter") = "http://127.0.0.1:8197/ServicioCallcenter.asmx"
        Try
            Respondiendo(DialogResult.OK, Sub()
                                              Enviar(f, "", "Sin servicio")
                                              Esperar(Function() Ctl(Of Label)(f, "lblEstadoAzure").ForeColor = Color.Firebrick)
                                          End Sub)
        Finally
            ajustes("UrlCallCenter") = "http://127.0.0.1:8196/ServicioCallcenter.asmx"
        End Try
        Dim estado = Ctl(Of Label)(f, "lblEstadoAzure").Text
        Dim escrito = Ctl(Of TextBox)(f, "txtConsulta").Text
        f.Close()
        Assert.Equal(Asistencia.My.Resources.FalloConsulta, estado)
        Assert.Equal("Sin servicio", escrito)
    End Sub
End Class
