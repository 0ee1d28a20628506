' Readers of hidden strings and numbers that 027_Graficos calls (App.Resources.StringTable, EmbeddedData.ReadInt32At /
' ReadDoubleAt): they hand on to the existing readers (StringPool, EmbeddedIntReader) and decode
' nothing themselves.
Namespace App.Resources
    Public NotInheritable Class StringTable
        Public Shared Function GetString(offset As Integer) As String
            Return Global.EmbeddedData.StringPool.ReadString(offset)
        End Function

        Public Shared Function GetStr(offset As Integer) As String
            Return Global.EmbeddedData.StringPool.ReadString(offset)
        End Function

        Public Shared Function Lookup(offset As Integer) As String
            Return Global.EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class
End Namespace

Namespace Global.EmbeddedData
    ''' <summary>The callers name these as EmbeddedData.ReadInt32At / ReadDoubleAt.</summary>
    Public Module EmbeddedDataReader
        Public Function ReadInt32At(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Function ReadDoubleAt(offset As Integer) As Double
            Return EmbeddedIntReader.ReadDouble(offset)
        End Function
    End Module
End Namespace
