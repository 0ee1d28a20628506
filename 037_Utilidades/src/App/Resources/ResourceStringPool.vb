' The reader of hidden texts that 011_ControlHorario names (App.Resources.ResourceStringPool). It
' decodes nothing: it hands on to the library's existing reader (EmbeddedData). Its resource is not in the
' repository, so at run time it throws, as the code does without it.
Namespace App.Resources

    Public Class ResourceStringPool
        Public Shared Function ReadPooledString(offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class

End Namespace
