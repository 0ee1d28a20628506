Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ConteoCierreCaja.frmPrincipal
        End Sub
    End Class
End Namespace
