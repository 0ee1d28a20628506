Partial Class frmEspera

    ''' <summary>
    ''' Moves the bar one step, as a tick of tmrEspera does; past 100 it starts again from 0.
    ''' </summary>
    Public Sub IncrementProgress()
        progreso.Value = (progreso.Value + 5) Mod 105
    End Sub

End Class
