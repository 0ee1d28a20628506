Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.ClientesConDeuda.frmClientesConDeuda()
        End Sub
    End Class
End Namespace
