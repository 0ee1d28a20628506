' Readers of the hidden texts and numbers that this part names (StringTable, EmbeddedBlob): thin
' classes that hand on to the library's reader (EmbeddedData.LectorRecursos). They decode nothing; the program's
' resources are not in the repository, so at run time they throw, as the code does without them.
Public NotInheritable Class StringTable
    Public Shared Function GetString(offset As Integer) As String
        Return EmbeddedData.LectorRecursos.ReadString(offset)
    End Function
End Class

Public NotInheritable Class EmbeddedBlob
    Public Shared Function ReadInt32(offset As Integer) As Integer
        Return EmbeddedData.LectorRecursos.ReadInt32(offset)
    End Function

    Public Shared Function ReadDouble(offset As Integer) As Double
        Return EmbeddedData.LectorRecursos.ReadDouble(offset)
    End Function
End Class
