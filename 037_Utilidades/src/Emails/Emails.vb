' Hidden readers that part 001 (Emails) calls: they hand on to the existing readers
' (EmbeddedData.StringPool, EmbeddedData.EmbeddedIntReader) and decode nothing themselves; with the resource absent they throw.
Namespace Global.Emails

    Public NotInheritable Class StringConstants
        Public Shared Function GetString(ByVal offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class IntConstants
        Public Shared Function GetInt32(ByVal offset As Integer) As Integer
            Return EmbeddedData.EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function GetSingle(ByVal offset As Integer) As Single
            Return EmbeddedData.EmbeddedIntReader.ReadSingle(offset)
        End Function
    End Class

    ''' <summary>Shared object slot (the grid's empty-cell value); it stays Nothing until something assigns it.</summary>
    Public NotInheritable Class ValueConstants
        Public Shared NullCellValue As Object
    End Class

End Namespace
