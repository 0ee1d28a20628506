Namespace Sinli
    ' The empty result the window falls back to after a failed read: no changes to apply.
    Partial Public Class LectorCampreV03
        Public Shared ReadOnly RetornoNulo As List(Of CambioPrecioSinli) = Nothing
    End Class
End Namespace
