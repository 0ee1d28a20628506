Imports System.IO
Imports System.Reflection
Imports EmbeddedData

Namespace Global.Helpers
    ''' <summary>
    ''' The window's readers of hidden numbers, texts and images: they hand on to the program's
    ''' readers (App's EmbeddedData.LectorRecursos) and decode nothing themselves.
    ''' </summary>
    Friend NotInheritable Class BlobReader
        Friend Shared Function ReadInt32(offset As Integer) As Integer
            Return LectorRecursos.ReadInt32(offset)
        End Function

        Friend Shared Function ReadDouble(offset As Integer) As Double
            Return LectorRecursos.ReadDouble(offset)
        End Function
    End Class

    Friend NotInheritable Class StringResources
        Friend Shared Function ReadString(offset As Integer) As String
            Return LectorRecursos.ReadString(offset)
        End Function
    End Class

    Friend NotInheritable Class ImageStorage
        ''' <summary>The blank photo, kept as an embedded block of its own.</summary>
        Friend Shared ReadOnly Property Value As Image
            Get
                Dim flujo As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("ImageStorage")
                Return Image.FromStream(New MemoryStream(LectorRecursos.Decode(flujo)))
            End Get
        End Property
    End Class
End Namespace
