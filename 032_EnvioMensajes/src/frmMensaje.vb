''' <summary>
''' Composes a WhatsApp or SMS message to a customer (from its code, or from a name and phone) and hands it to the
''' messaging gateway. The text can start from a template (frmSeleccionPlantilla) and take a service (frmAltaServicio).
''' Opened by 005 (customer file), 006 (customers with debt) and 035 (suppliers).
''' </summary>
Public Class frmMensaje
    Inherits System.Windows.Forms.Form

    Private ReadOnly conexion As OleDb.OleDbConnection
    Private ReadOnly disco As String
    Private ReadOnly proceso As String
    Private ReadOnly tam As Utilidades.Redimensionar
    Private ReadOnly idioma As String
    Private ReadOnly codigo As Integer
    Private color As Utilidades.Colorear

    Friend WithEvents lblNombre As New Label With {.Name = "lblNombre", .Text = "Destinatario", .Location = New Point(10, 14), .AutoSize = True}
    Friend WithEvents txtNombre As New TextBox With {.Name = "txtNombre", .Location = New Point(110, 10), .Size = New Size(360, 22)}
    Friend WithEvents lblTelefono As New Label With {.Name = "lblTelefono", .Text = "Teléfono", .Location = New Point(10, 44), .AutoSize = True}
    Friend WithEvents txtTelefono As New TextBox With {.Name = "txtTelefono", .Location = New Point(110, 40), .Size = New Size(200, 22)}
    Friend WithEvents lblMensaje As New Label With {.Name = "lblMensaje", .Text = "Mensaje", .Location = New Point(10, 74), .AutoSize = True}
    Friend WithEvents txtMensaje As New TextBox With {.Name = "txtMensaje", .Location = New Point(110, 70), .Size = New Size(360, 140), .Multiline = True}
    Friend WithEvents cmdPlantilla As New Button With {.Name = "cmdPlantilla", .Text = "Plantilla", .Location = New Point(110, 220), .Size = New Size(110, 32)}
    Friend WithEvents cmdServicio As New Button With {.Name = "cmdServicio", .Text = "Servicio", .Location = New Point(226, 220), .Size = New Size(110, 32)}
    Friend WithEvents cmdWhatsApp As New Button With {.Name = "cmdWhatsApp", .Text = "WhatsApp", .Location = New Point(110, 260), .Size = New Size(110, 32)}
    Friend WithEvents cmdSMS As New Button With {.Name = "cmdSMS", .Text = "SMS", .Location = New Point(226, 260), .Size = New Size(110, 32)}
    Friend WithEvents cmd_Salir As New Button With {.Name = "cmd_Salir", .Text = "Salir", .Location = New Point(360, 260), .Size = New Size(110, 32)}

    ''' <summary>Message to the customer (or document) with this code; its name and mobile come from Clientes.</summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tam As Utilidades.Redimensionar, ByVal idioma As String, ByVal codigo As Integer, ByVal texto As String)
        Me.conexion = conexion
        Me.disco = disco
        Me.proceso = proc
        Me.tam = tam
        Me.idioma = idioma
        Me.codigo = codigo
        lanzarPrincipal()
        txtMensaje.Text = texto
    End Sub

    ''' <summary>Message to a name and phone given by the caller.</summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tam As Utilidades.Redimensionar, ByVal idioma As String, ByVal nombre As String, ByVal telefono As String, ByVal texto As String)
        Me.New(conexion, disco, proc, tam, idioma, 0, texto)
        txtNombre.Text = nombre
        txtTelefono.Text = telefono
    End Sub

    Private Sub lanzarPrincipal()
        Text = "Enviar mensaje"
        ClientSize = New Size(480, 302)
        StartPosition = FormStartPosition.CenterScreen
        Controls.AddRange(New Control() {lblNombre, txtNombre, lblTelefono, txtTelefono, lblMensaje, txtMensaje, cmdPlantilla, cmdServicio, cmdWhatsApp, cmdSMS, cmd_Salir})
        color = New Utilidades.Colorear(conexion, disco, proceso, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType().ToString)
        color.ColorearFormulario(Me)
        If idioma <> "" And idioma <> "esp" Then
            Dim traductor As New Utilidades.Idiomas
            traductor.TraducirFormulario(conexion, Me)
        End If
    End Sub

    Private Sub frmMensaje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If codigo <= 0 Then Exit Sub
        Using cmd As New OleDb.OleDbCommand("SELECT Nombre, Apellidos, Movil FROM Clientes WHERE CodCliente=?", conexion)
            cmd.Parameters.AddWithValue("?", codigo)
            If conexion.State <> ConnectionState.Open Then conexion.Open()
            Using lector As OleDb.OleDbDataReader = cmd.ExecuteReader()
                If lector.Read Then
                    txtNombre.Text = Trim(lector("Nombre").ToString & " " & lector("Apellidos").ToString)
                    txtTelefono.Text = lector("Movil").ToString
                End If
            End Using
        End Using
    End Sub

    Private Sub cmdPlantilla_Click(sender As Object, e As EventArgs) Handles cmdPlantilla.Click
        Dim f As New frmSeleccionPlantilla(conexion, disco, proceso, idioma, tam, Location, Size)
        If f.ShowDialog() = DialogResult.OK Then txtMensaje.Text = f.plantillaElegidaRuta
    End Sub

    Private Sub cmdServicio_Click(sender As Object, e As EventArgs) Handles cmdServicio.Click
        Dim f As New frmAltaServicio(conexion, disco, proceso, tam, idioma)
        f.CodCliente = codigo
        f.Mensaje = txtMensaje.Text
        If f.ShowDialog() = DialogResult.OK Then txtMensaje.Text = Trim(txtMensaje.Text & " " & f.txtNombre.Text)
    End Sub

    Private Sub cmdWhatsApp_Click(sender As Object, e As EventArgs) Handles cmdWhatsApp.Click
        EnviarPor("WhatsApp")
    End Sub

    Private Sub cmdSMS_Click(sender As Object, e As EventArgs) Handles cmdSMS.Click
        EnviarPor("SMS")
    End Sub

    ''' <summary>Hands the message to the gateway; phone and text are required.</summary>
    Private Sub EnviarPor(ByVal canal As String)
        If txtTelefono.Text.Trim = "" Or txtMensaje.Text.Trim = "" Then
            MsgBox("Introduzca el teléfono y el mensaje.", MsgBoxStyle.Exclamation, "Enviar mensaje")
            Exit Sub
        End If
        Pasarela.Enviar(canal, txtTelefono.Text.Trim, txtMensaje.Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
