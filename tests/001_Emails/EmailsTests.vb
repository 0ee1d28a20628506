Imports System.Data.OleDb
Imports System.IO
Imports Emails.Generated
Imports Xunit

''' <summary>Mail goes to the local SMTP stand-in (Emails' setting: 127.0.0.1:2587), which keeps it as .eml files.</summary>
<Collection("SMTP")>
Public Class EmailsTests
    Implements IDisposable

    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "correo_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly servidor As New Smtp.ServidorSmtp(2587, carpeta)
    Private ReadOnly con As OleDbConnection

    Public Sub New()
        servidor.Iniciar()
        con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "emails_" & Guid.NewGuid.ToString("N") & ".accdb"))
        con.Open()
        Ejecutar("INSERT INTO Email_Envios (usuario, password) VALUES ('tienda@local.test', 'clave')",
                 "INSERT INTO CLIENTES (Codigo, Nombre, Email) VALUES (1, 'Ana', 'ana@cliente.test')",
                 "INSERT INTO CLIENTES (Codigo, Nombre, Email) VALUES (2, 'Luis', 'luis@cliente.test')")
        Theme.Conexion = con
        Theme.Disco = "1"
        Theme.ProcesoSeleccionado = "2"
        Theme.LibRedimension = New Utilidades.Redimensionar(con, "1", "2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        servidor.Detener()
        con.Close()
    End Sub

    Private Sub Ejecutar(ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Function Destinos() As String
        Dim lista As New List(Of String)
        Using cmd As New OleDbCommand("SELECT Email FROM CLIENTES ORDER BY Codigo", con), r = cmd.ExecuteReader()
            While r.Read
                lista.Add(r.GetString(0))
            End While
        End Using
        Return String.Join(";", lista)
    End Function

    ''' <summary>The mail this test's sender account sent (other programs on this machine may use the port too).</summary>
    Private Function Recibido(Optional cuenta As String = "tienda@local.test") As String
        Dim limite = Date.Now.AddSeconds(10)
        Do
            For Each f In Directory.GetFiles(carpeta, "*.eml")
                Dim texto = File.ReadAllText(f)
                If texto.Contains("X-Sender: <" & cuenta & ">") Then Return texto
            Next
            Threading.Thread.Sleep(50)
        Loop While Date.Now < limite
        Return ""
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    <Fact>
    Public Sub Un_correo_con_adjunto_llega_a_los_dos_clientes()
        Dim adjunto As String = Path.Combine(Path.GetTempPath(), "oferta_" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".txt")
        File.WriteAllText(adjunto, "2x1 en tintes")
        Dim correo As New ServicioCorreos.EnviarCorreo(New Utilidades.ConexionBD(con), "Peluquería", "Oferta", "Hola", Destinos(), New List(Of String) From {adjunto}, "", "")

        Assert.True(correo.EnviarTicket())

        Dim eml = Recibido()
        Assert.Contains("X-Receivers: <ana@cliente.test>, <luis@cliente.test>", eml)
        Assert.Contains("tienda@local.test", eml)
        Assert.Contains(Path.GetFileName(adjunto), eml)
    End Sub

    ''' <summary>
    ''' The account named by cuenta sends and the copy goes along; a send that fails (the attachment is
    ''' gone) and is cancelled at the retry prompt reports failure.
    ''' </summary>
    <Fact>
    Public Sub La_cuenta_y_la_copia_cuentan_y_un_envio_fallido_se_informa()
        Ejecutar("INSERT INTO Email_Envios (usuario, password) VALUES ('caja@local.test', 'clave2')")
        Dim bd As New Utilidades.ConexionBD(con)
        Assert.True(New ServicioCorreos.EnviarCorreo(bd, "Caja", "Ticket", "Gracias", "ana@cliente.test", Nothing, "copia@local.test", "caja@local.test").EnviarTicket())
        Assert.Contains("X-Receivers: <ana@cliente.test>, <copia@local.test>", Recibido("caja@local.test"))

        Dim cancelar As New Timer With {.Interval = 100}
        AddHandler cancelar.Tick, Sub()
                                      For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                          For Each b In f.Controls.OfType(Of Button)().Where(Function(x) x.DialogResult = DialogResult.Cancel).ToList()
                                              b.PerformClick()
                                          Next
                                      Next
                                  End Sub
        cancelar.Start()
        Dim fallido As New ServicioCorreos.EnviarCorreo(bd, "Caja", "Ticket", "", "ana@cliente.test", New List(Of String) From {"/no/existe/ticket.pdf"}, "", "usuario.envios")
        Assert.False(fallido.EnviarTicket())
        cancelar.Dispose()
    End Sub

    <Fact>
    Public Sub La_ventana_de_envio_manda_lo_escrito_tras_aceptar_las_condiciones()
        Using f As New Emails.frmEnvio(Destinos().Split(";"c).ToList())
            f.Show()
            Application.DoEvents()
            Assert.Equal("ana@cliente.test;luis@cliente.test", Ctl(Of TextBox)(f, "txtDirecciones").Text)
            Assert.Equal("tienda@local.test", Ctl(Of TextBox)(f, "txtRemitente").Text)
            Ctl(Of TextBox)(f, "txtAsunto").Text = "Cita"
            Ctl(Of TextBox)(f, "txtMensaje").Text = "Le esperamos el martes"
            Ctl(Of Button)(f, "cmdEnviar").PerformClick()
            Ctl(Of Button)(f, "cmdConfirmar").PerformClick()
            Ctl(Of CheckBox)(f, "chkCondiciones").Checked = True
            Ctl(Of Button)(f, "cmdConfirmar").PerformClick()

            Dim eml = Recibido()
            Assert.Contains("Subject: Cita", eml)
            Assert.Contains("X-Receivers: <ana@cliente.test>, <luis@cliente.test>", eml)
            Assert.True(Ctl(Of Label)(f, "lblFin").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Sent in batches (more addresses than Maximo_Envios), each address gets the mail once, though
    ''' the batch timer ticks while a batch is going out.
    ''' </summary>
    <Fact>
    Public Sub Por_lotes_cada_direccion_recibe_el_correo_una_vez()
        Dim destinos As New List(Of String) From {"a1@cliente.test", "a2@cliente.test", "a3@cliente.test"}
        Using f As New Emails.frmEnvio(destinos)
            Dim tipo As Type = GetType(Emails.frmEnvio)
            tipo.GetField("RetryLimit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 1)
            CType(tipo.GetProperty("tmrEnvios", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Timer).Interval = 10
            f.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(f, "txtAsunto").Text = "Lote"
            Ctl(Of TextBox)(f, "txtMensaje").Text = "Oferta"
            Ctl(Of Button)(f, "cmdEnviar").PerformClick()
            Ctl(Of CheckBox)(f, "chkCondiciones").Checked = True
            Ctl(Of Button)(f, "cmdConfirmar").PerformClick()
            Dim limite = Date.Now.AddSeconds(20)
            Do Until Ctl(Of Label)(f, "lblFin").Visible OrElse Date.Now > limite
                Application.DoEvents()
            Loop
        End Using
        Threading.Thread.Sleep(500)
        Dim correos = Directory.GetFiles(carpeta, "*.eml").Select(Function(x) File.ReadAllText(x)).ToList()
        For Each d In destinos
            Assert.Equal(1, correos.Where(Function(c) c.Contains("<" & d & ">")).Count())
        Next
    End Sub

    <Fact>
    Public Sub La_cuenta_de_envio_muestra_la_guardada()
        Using f As New ServicioCorreos.frmPrincipal(con, "1", "2", "es-ES")
            f.Show()
            Application.DoEvents()
            Assert.Equal("tienda@local.test", Ctl(Of TextBox)(f, "txtUsuario").Text)
            Assert.Equal("tienda@local.test", Ctl(Of Label)(f, "lblCorreo").Text)
        End Using
    End Sub

    ''' <summary>A public account (the default type, whose server box stays hidden) is saved with user and password.</summary>
    <Fact>
    Public Sub La_cuenta_publica_se_guarda_sin_servidor()
        Using f As New ServicioCorreos.frmPrincipal(con, "1", "2", "es-ES")
            f.Show()
            Application.DoEvents()
            Assert.True(Ctl(Of RadioButton)(f, "optPublico").Checked)
            Ctl(Of Button)(f, "Button1").PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
    End Sub

End Class
