''' <summary>
''' A modal dialog for choosing a message template. The constructor stores the connection, drive,
''' process, language and resizer, then calls lanzarPrincipal to build, colour, resize and position
''' the form. On load, the grid is filled through ColoresFijosFormularios. Hovering over a row
''' previews its plantillaMensaje cell in txtVisor. Clicking a row, or accepting a choice in
''' frmPlantillas through Button1, stores the value in plantillaElegidaRuta and closes the form with
''' OK; cmd_Salir closes it with Cancel. Callers read plantillaElegidaRuta only after an OK result.
''' </summary>
Public Class frmSeleccionPlantilla
    Dim codigoEmpresa As Double
    Dim codPrimer_acceso As Double
    Dim conexion As OleDb.OleDbConnection

    Dim tam As Utilidades.Redimensionar
    Dim color As Utilidades.Colorear

    Private proceso As String
    Private disco As String
    Private idioma As String

    ''' <summary>
    ''' This holds the empty string unless the dialog closed with OK.
    ''' </summary>
    Friend plantillaElegidaRuta As String = ""

    Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal _idioma As String, _tam As Utilidades.Redimensionar, posicion As Point, tamaño As Size)

        Me.conexion = conexion
        Me.disco = disco
        proceso = proc
        idioma = _idioma
        tam = _tam
        lanzarPrincipal(posicion, tamaño)


    End Sub

    ''' <summary>
    ''' InitializeComponent must run before colouring and resizing, because both act on the controls
    ''' it creates.
    ''' </summary>
    Public Sub lanzarPrincipal(posicion As Point, tamaño As Size)
        InitializeComponent()

        color = New Utilidades.Colorear(Me.conexion, disco, proceso, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType().ToString)
        color.ColorearFormulario(Me)
        tam.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, True)
        Me.Top = posicion.Y
        Me.Left = posicion.X


        ' These run after ColorearFormulario, so the shared values take the colours this form has
        ' just received, including cmd_Salir's border.
        ColoresFijosFormularios.ColorLetraFijo = color.Obtenercolorletra()
        ColoresFijosFormularios.ColorBordesFijos = cmd_Salir.FlatAppearance.BorderColor
    End Sub

    Private Sub frmSeleccionPlantilla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ColoresFijosFormularios.llenarGridFiltroIdioma(Me.conexion, Me.gridPlantillas)
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub gridPlantillas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPlantillas.CellClick
        ' A RowIndex of -1 is the header row, so clicking it selects nothing.
        If e.RowIndex > -1 Then
            plantillaElegidaRuta = Me.gridPlantillas.Rows(e.RowIndex).Cells.Item("plantillaMensaje").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub gridPlantillas_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles gridPlantillas.CellMouseLeave
        Me.txtVisor.Text = ""
    End Sub

    Private Sub gridPlantillas_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles gridPlantillas.CellMouseMove
        If e.RowIndex > -1 Then
            Me.txtVisor.Text = Me.gridPlantillas.Rows(e.RowIndex).Cells.Item("plantillaMensaje").Value
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim formulario = New frmPlantillas(Me.conexion, disco, proceso, tam, idioma, True)
        ' Any result other than OK leaves this dialog open and unchanged.
        If formulario.ShowDialog = Windows.Forms.DialogResult.OK Then
            plantillaElegidaRuta = formulario.plantillaElegidaRuta
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
