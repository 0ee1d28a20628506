Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.Control_Horario.frmPrincipal()
        End Sub
    End Class
End Namespace
