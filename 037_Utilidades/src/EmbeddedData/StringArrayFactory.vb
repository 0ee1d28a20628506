Namespace EmbeddedData
    ''' <summary>
    ''' Allocates string arrays of the given length whose elements all start as Nothing.
    ''' </summary>
    Public NotInheritable Class StringArrayFactory
        Public Shared Function CreateArray(length As Integer) As String()
            Return New String(length - 1) {}
        End Function
    End Class
End Namespace
