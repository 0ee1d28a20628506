Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Proveedores.frm_Principal
        End Sub
    End Class
End Namespace
