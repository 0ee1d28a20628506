''' <summary>
''' The message templates: lists them, adds a new one (name and text) and hands back the text of the one chosen
''' (plantillaElegidaRuta, DialogResult OK). Opened from frmSeleccionPlantilla.
''' </summary>
Public Class frmPlantillas
    Inherits System.Windows.Forms.Form

    Private ReadOnly conexion As OleDb.OleDbConnection
    Public plantillaElegidaRuta As String = ""

    Friend WithEvents gridPlantillas As New DataGridView With {.Name = "gridPlantillas", .Location = New Point(10, 10), .Size = New Size(560, 220), .ReadOnly = True,
        .AllowUserToAddRows = False, .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents lblNombre As New Label With {.Name = "lblNombre", .Text = "Título", .Location = New Point(10, 240), .AutoSize = True}
    Friend WithEvents txtNombre As New TextBox With {.Name = "txtNombre", .Location = New Point(80, 238), .Size = New Size(490, 22)}
    Friend WithEvents lblTexto As New Label With {.Name = "lblTexto", .Text = "Texto", .Location = New Point(10, 270), .AutoSize = True}
    Friend WithEvents txtTexto As New TextBox With {.Name = "txtTexto", .Location = New Point(80, 268), .Size = New Size(490, 80), .Multiline = True}
    Friend WithEvents cmdGuardar As New Button With {.Name = "cmdGuardar", .Text = "Guardar", .Location = New Point(80, 356), .Size = New Size(110, 32)}
    Friend WithEvents cmdElegir As New Button With {.Name = "cmdElegir", .Text = "Elegir", .Location = New Point(196, 356), .Size = New Size(110, 32)}
    Friend WithEvents cmd_Salir As New Button With {.Name = "cmd_Salir", .Text = "Salir", .Location = New Point(460, 356), .Size = New Size(110, 32)}

    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tam As Utilidades.Redimensionar, ByVal idioma As String, ByVal dialogo As Boolean)
        Me.conexion = conexion
        Text = "Plantillas de mensajes"
        ClientSize = New Size(580, 398)
        StartPosition = FormStartPosition.CenterScreen
        gridPlantillas.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "nombre", .DataPropertyName = "nombre", .HeaderText = "Titulo", .FillWeight = 20})
        gridPlantillas.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "plantillaMensaje", .DataPropertyName = "plantillaMensaje", .HeaderText = "Texto", .FillWeight = 80})
        Controls.AddRange(New Control() {gridPlantillas, lblNombre, txtNombre, lblTexto, txtTexto, cmdGuardar, cmdElegir, cmd_Salir})
        Dim color As New Utilidades.Colorear(conexion, disco, proc, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType().ToString)
        color.ColorearFormulario(Me)
        If idioma <> "" Then
            Dim traductor As New Utilidades.Idiomas
            traductor.TraducirFormulario(conexion, Me)
        End If
    End Sub

    Private Sub frmPlantillas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        llenarGridFiltroIdioma(conexion, gridPlantillas)
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        If txtNombre.Text = "" Or txtTexto.Text = "" Then Exit Sub
        Using cmd As New OleDb.OleDbCommand("INSERT INTO PlantillasMensajes (nombre, plantillaMensaje, numero) VALUES (?, ?, ?)", conexion)
            cmd.Parameters.AddWithValue("?", txtNombre.Text)
            cmd.Parameters.AddWithValue("?", txtTexto.Text)
            cmd.Parameters.AddWithValue("?", gridPlantillas.Rows.Count + 1)
            If conexion.State <> ConnectionState.Open Then conexion.Open()
            cmd.ExecuteNonQuery()
        End Using
        frmPlantillas_Load(sender, e)
    End Sub

    Private Sub cmdElegir_Click(sender As Object, e As EventArgs) Handles cmdElegir.Click
        If gridPlantillas.CurrentRow Is Nothing Then Exit Sub
        plantillaElegidaRuta = CStr(gridPlantillas.CurrentRow.Cells("plantillaMensaje").Value)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
