Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' frmPrincipal's own New() stops at its emptied language query (ConsultaBD_DataTableReader("") gives no
        ''' reader), so the window is opened as a host opens it (Instance), on the connection and workstation New() takes.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Dim cn As New System.Data.OleDb.OleDbConnection(My.Settings.CadenaConexionAsistencia)
            cn.Open()
            Dim disco As String = "", proc As String = ""
            Dim rs As DataTableReader = New Utilidades.ConexionBD(cn).ConsultaBD_DataTableReader("SELECT * FROM Equipo")
            If rs.Read() Then disco = rs("Disco") : proc = rs("Procesador")
            Me.MainForm = Global.Asistencia.frmPrincipal.Instance(cn, disco, proc, New Utilidades.Redimensionar(cn, disco, proc), "Español_Castellano")
        End Sub
    End Class
End Namespace
