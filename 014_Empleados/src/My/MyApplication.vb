Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.Empleados.frm_Principal()
        End Sub
    End Class
End Namespace
