Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The program's start: the workstation (disk and processor ids) from Retiradas.mdb beside the program, as the
        ''' sibling programs read theirs, then the shop's data block asked by ConexionBD.AbrirConexion.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Dim disco As String = "", proc As String = ""
            Using equipo As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Retiradas.mdb")
                equipo.Open()
                Dim dr As DataTableReader = New Utilidades.ConexionBD(equipo).ConsultaBD_DataTableReader("SELECT * FROM Cyc_Hardware WHERE numpc=1")
                If dr.Read Then disco = dr("discoduro") : proc = dr("procesador")
            End Using
            Dim cn As OleDb.OleDbConnection = Utilidades.ConexionBD.AbrirConexion()._conexion
            Me.MainForm = New Global.Retiradas.frm_Retiradas(cn, disco, proc, New Utilidades.Redimensionar(cn, disco, proc), "esp")
        End Sub
    End Class
End Namespace
