Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Incidencias.frm_Incidencias
        End Sub
    End Class
End Namespace
