''' <summary>
''' Reader of the part's hidden texts (the promotion SQL): hands on to the program's reader.
''' </summary>
Friend NotInheritable Class Messages
    Friend Shared Function TextLookup(offset As Integer) As String
        Return EmbeddedData.LectorRecursos.ReadString(offset)
    End Function
End Class
