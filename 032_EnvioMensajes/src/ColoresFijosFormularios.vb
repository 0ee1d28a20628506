''' <summary>
''' Colours the message windows share (set by frmSeleccionPlantilla from its palette) and the template list
''' (table PlantillasMensajes: nombre, plantillaMensaje, numero) they show.
''' </summary>
Public Module ColoresFijosFormularios
    Public ColorLetraFijo As Color
    Public ColorBordesFijos As Color

    Public Sub llenarGridFiltroIdioma(ByVal conexion As OleDb.OleDbConnection, ByVal grid As DataGridView)
        Dim tabla As New DataTable("PlantillasMensajes")
        Dim adaptador As New OleDb.OleDbDataAdapter("SELECT nombre, plantillaMensaje, numero FROM PlantillasMensajes ORDER BY numero", conexion)
        adaptador.Fill(tabla)
        grid.AutoGenerateColumns = False
        grid.DataSource = tabla
    End Sub
End Module
