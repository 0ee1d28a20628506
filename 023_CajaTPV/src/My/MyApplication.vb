Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Caja_TPV.frm_Caja
        End Sub
    End Class
End Namespace
