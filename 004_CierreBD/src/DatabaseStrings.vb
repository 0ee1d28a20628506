''' <summary>
''' Reader of the part's hidden texts (database names, passwords, SQL, captions): hands on to the
''' program's reader.
''' </summary>
Friend NotInheritable Class DatabaseStrings
    Friend Shared Function GetString(offset As Integer) As String
        Return EmbeddedData.LectorRecursos.ReadString(offset)
    End Function
End Class
