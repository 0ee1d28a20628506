Imports System.Data.OleDb
Imports Xunit

Public Class ControlHorarioTests

    ''' <summary>Luis (password 1234) works here; the window opens on a workstation whose screen size is known.</summary>
    Private Shared Function Datos() As OleDbConnection
        Dim con = Conexion()
        Ejecutar(con, "INSERT INTO EMPLEADOS (Codigo, Nombre, apellidos, Clave) VALUES (4, 'Luis', 'Pérez', '1234')",
                 "INSERT INTO EMPLEADOS (Codigo, Nombre, apellidos, Clave, Status) VALUES (5, 'Baja', 'Antigua', '1', 0)",
                 "INSERT INTO PANTALLA (NOMBREDISC, RESOLICUSR, RESOLALTUSR) VALUES ('11', 1024, 768)")
        Return con
    End Function

    ''' <summary>Shows the window and presses the touch-panel button of the employee; returns the names on the panel.</summary>
    Private Shared Function Elegir(f As Form, nombre As String) As List(Of String)
        f.Show()
        Application.DoEvents()
        Dim botones = Todos(f).OfType(Of PanelTactil.ObjetoPanel)().ToList()
        Dim boton = botones.First(Function(o) o.TextoLabel.StartsWith(nombre))
        Todos(boton).OfType(Of Button)().First().PerformClick()
        Return botones.Select(Function(o) o.TextoLabel).ToList()
    End Function

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function

    <Fact>
    Public Sub Fichar_entrada_y_salida_escribe_sus_filas()
        Dim con = Datos()
        Dim f As New Control_Horario.frmPrincipal(con, "1", "1", Nothing, "CAS")
        Dim nombres = Elegir(f, "Luis")
        For Each boton In {"bt_entrada", "bt_salida"}
            Ctl(Of TextBox)(f, "txtClaveEmpleado").Text = "1234"
            Pulsar(f, boton)
        Next
        Dim aviso = Ctl(Of Label)(f, "Label1").Text
        f.Close()
        Assert.Equal({"Luis Pérez"}, nombres)
        Assert.StartsWith("Salida de Luis Pérez", aviso)
        Assert.Equal("E,S", CStr(Valor(con, "SELECT group_concat(Tipo) FROM Fichajes WHERE CodEmpleado = 4")))
    End Sub

    <Fact>
    Public Sub Sin_la_contraseña_no_se_ficha()
        Dim con = Datos()
        Dim f As New Control_Horario.frmPrincipal(con, "1", "1", Nothing, "CAS")
        f.Show()
        Pulsar(f, "bt_entrada")
        Dim sinEmpleado = Ctl(Of Label)(f, "Label1").Text
        Elegir(f, "Luis")
        Pulsar(f, "Button4")
        Pulsar(f, "bt_entrada")
        Dim aviso = Ctl(Of Label)(f, "Label1").Text
        f.Close()
        Assert.Equal("Seleccione su nombre.", sinEmpleado)
        Assert.Equal("La contraseña no es correcta.", aviso)
        Assert.Equal(0L, CLng(Valor(con, "SELECT COUNT(*) FROM Fichajes")))
    End Sub

    <Fact>
    Public Sub Una_observacion_nueva_se_guarda_y_se_lista()
        Dim con = Datos()
        Dim principal As New Control_Horario.frmPrincipal(con, "1", "1", Nothing, "CAS")
        Dim f As New Control_Horario.frmEmpleados()
        Elegir(f, "Luis")
        For Each tecla In {"1", "2", "3", "4"}
            Todos(Ctl(Of Panel)(f, "Panel_teclado")).OfType(Of Button)().First(Function(b) b.Text = tecla).PerformClick()
        Next
        Pulsar(f, "Button2")
        Ctl(Of TextBox)(f, "txtObservaciones").Text = "Llega tarde por la huelga"
        Pulsar(f, "cmdAceptarNuevo")
        Dim filas = Ctl(Of DataGridView)(f, "lb_Observaciones").Rows.Count
        f.Close() : principal.Close()
        Assert.Equal(1, filas)
        Assert.Equal("Llega tarde por la huelga", CStr(Valor(con, "SELECT Observacion FROM ObservacionesEmpleados WHERE CodEmpleado = 4 AND numObservacion = 1")))
    End Sub

    ''' <summary>
    ''' The request goes by mail to the server of the program's settings: here the SMTP stand-in on a free port, named in
    ''' the appSettings of a configuration file the window reads as its program's (an application domain of its own).
    ''' </summary>
    <Fact>
    Public Sub La_solicitud_llega_por_correo_al_servidor_de_los_ajustes()
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "solicitud_" & Guid.NewGuid.ToString("N"))
        Dim servidor As New Smtp.ServidorSmtp(puerto, carpeta)
        servidor.Iniciar()
        Dim config = XDocument.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        config.Root.AddFirst(<appSettings>
                                 <add key="ServidorCorreo" value="127.0.0.1"/>
                                 <add key="PuertoCorreo" value=<%= puerto %>/>
                                 <add key="CorreoSolicitudes" value="soporte@localhost"/>
                             </appSettings>)
        Dim ajustes As String = IO.Path.Combine(carpeta, "ControlHorario.exe.config")
        config.Save(ajustes)
        Dim dominio = AppDomain.CreateDomain("solicitud", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = ajustes})
        dominio.DoCallBack(AddressOf Solicitar)
        Dim fin = CStr(dominio.GetData("fin"))
        AppDomain.Unload(dominio)
        servidor.Detener()
        Assert.Equal("Solicitud enviada.", fin)
        Dim correo As String = IO.File.ReadAllText(IO.Directory.GetFiles(carpeta, "*.eml").Single())
        Dim cuerpo As String = Text.Encoding.UTF8.GetString(Convert.FromBase64String(correo.Split({vbLf & vbLf, vbCrLf & vbCrLf}, 2, StringSplitOptions.None)(1)))
        Assert.Contains("X-Receivers: <soporte@localhost>", correo)
        Assert.StartsWith("Nombre: Luis Perez" & vbCrLf & "Correo: luis@tienda.test" & vbCrLf & "Motivo: Renovación de la licencia", cuerpo)
    End Sub

    Private Shared Sub Solicitar()
        Dim f As New Control_Horario.frmSolicitar(Datos(), "1", "1", Nothing, "CAS")
        f.Show()
        Ctl(Of TextBox)(f, "txtNombre").Text = "Luis Perez"
        Ctl(Of TextBox)(f, "txtEmail").Text = "luis@tienda.test"
        Pulsar(f, "cmdEnvio")
        AppDomain.CurrentDomain.SetData("fin", Ctl(Of Label)(f, "lblFin").Text)
        f.Close()
    End Sub

End Class
