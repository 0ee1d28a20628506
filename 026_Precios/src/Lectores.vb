' Readers of hidden strings and numbers that frm_Precios names (Helpers.EmbeddedDataReader, StringResourceReader):
' they hand on to the library's reader (EmbeddedData.LectorRecursos) and decode nothing themselves.
Namespace Global.Helpers
    Public NotInheritable Class EmbeddedDataReader
        Public Shared Function ReadInt32(offset As Integer) As Integer
            Return EmbeddedData.LectorRecursos.ReadInt32(offset)
        End Function
    End Class

    Public NotInheritable Class StringResourceReader
        Public Shared Function ReadString(offset As Integer) As String
            Return EmbeddedData.LectorRecursos.ReadString(offset)
        End Function
    End Class
End Namespace
