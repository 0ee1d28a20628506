Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Messages go to the gateway stand-in (stubs/Mensajeria), which keeps each one as a text file.</summary>
Public Class EnvioMensajesTests
    Private ReadOnly con As OleDbConnection
    Private ReadOnly tam As Utilidades.Redimensionar

    Public Sub New()
        con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "mensajes_" & Guid.NewGuid.ToString("N") & ".accdb"))
        con.Open()
        tam = New Utilidades.Redimensionar(con, "1", "2")
        Mensajeria.Pasarela.Carpeta = Path.Combine(Path.GetTempPath(), "mensajes_" & Guid.NewGuid.ToString("N"))
    End Sub

    Private Sub Ejecutar(ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>Runs accion on the modal window the click opens, once it is up.</summary>
    Private Shared Sub EnDialogo(boton As Button, accion As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               t.Stop()
                               accion(f)
                           End Sub
        t.Start()
        boton.PerformClick()
        t.Dispose()
    End Sub

    <Fact>
    Public Sub Un_mensaje_al_cliente_sale_de_una_plantilla_por_WhatsApp()
        Ejecutar("INSERT INTO Clientes (CodCliente, Nombre, Apellidos, Movil) VALUES (7, 'Ana', 'Ruiz', '600111222')",
                 "INSERT INTO PlantillasMensajes (nombre, plantillaMensaje, numero) VALUES ('Cita', 'Le recordamos su cita de mañana', 1)")
        Using f As New EnvioMensajes.frmMensaje(con, "1", "2", tam, "esp", 7, "")
            f.Show()
            Application.DoEvents()
            Assert.Equal("Ana Ruiz", Ctl(Of TextBox)(f, "txtNombre").Text)
            EnDialogo(Ctl(Of Button)(f, "cmdPlantilla"),
                      Sub(d)
                          Dim grid = Ctl(Of DataGridView)(d, "gridPlantillas")
                          GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, 0)})
                      End Sub)
            Assert.Equal("Le recordamos su cita de mañana", Ctl(Of TextBox)(f, "txtMensaje").Text)
            Ctl(Of Button)(f, "cmdWhatsApp").PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Dim enviado = File.ReadAllText(Directory.GetFiles(Mensajeria.Pasarela.Carpeta).Single())
        Assert.Contains("Canal: WhatsApp", enviado)
        Assert.Contains("Telefono: 600111222", enviado)
        Assert.EndsWith("Le recordamos su cita de mañana", enviado)
    End Sub

    <Fact>
    Public Sub Al_proveedor_por_SMS_y_sin_telefono_no_sale_nada()
        Using f As New EnvioMensajes.frmMensaje(con, "1", "2", tam, "esp", "Textiles Sur", "", "Pedido listo")
            f.Show()
            Dim aviso As String = ""
            EnDialogo(Ctl(Of Button)(f, "cmdSMS"), Sub(d)
                                                       aviso = d.Text
                                                       d.Close()
                                                   End Sub)
            Assert.Equal("Enviar mensaje", aviso)
            Assert.False(Directory.Exists(Mensajeria.Pasarela.Carpeta))
            Ctl(Of TextBox)(f, "txtTelefono").Text = "955000111"
            Ctl(Of Button)(f, "cmdSMS").PerformClick()
        End Using
        Assert.Contains("Canal: SMS", File.ReadAllText(Directory.GetFiles(Mensajeria.Pasarela.Carpeta).Single()))
    End Sub

    <Fact>
    Public Sub Una_plantilla_nueva_se_guarda_y_se_elige()
        Using f As New EnvioMensajes.frmPlantillas(con, "1", "2", tam, "", True)
            f.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(f, "txtNombre").Text = "Oferta"
            Ctl(Of TextBox)(f, "txtTexto").Text = "2x1 este mes"
            Ctl(Of Button)(f, "cmdGuardar").PerformClick()
            Ctl(Of Button)(f, "cmdElegir").PerformClick()
            Assert.Equal("2x1 este mes", f.plantillaElegidaRuta)
        End Using
    End Sub

    <Fact>
    Public Sub Un_servicio_nuevo_se_guarda_con_su_nombre()
        Using f As New EnvioMensajes.frmAltaServicio(con, "1", "2", tam, "")
            f.Show()
            Application.DoEvents()
            Ctl(Of TextBox)(f, "txtNombre").Text = "Manicura"
            Ctl(Of Button)(f, "bt_aceptar").PerformClick()
        End Using
        Using cmd As New OleDbCommand("SELECT nom_serv FROM Servicios", con)
            Assert.Equal("Manicura", cmd.ExecuteScalar())
        End Using
    End Sub

End Class
