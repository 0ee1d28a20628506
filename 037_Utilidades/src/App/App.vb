' Classes of namespace App that part 005 (Clientes) calls.
' StringTable and IntConstants are hidden readers: they hand on to the existing readers (EmbeddedData.StringPool,
' EmbeddedData.EmbeddedIntReader) and decode nothing themselves; with the resource absent they throw.
Namespace App

    Partial Public Class StringTable
        Public Shared Function ResolveString(ByVal offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class

    Partial Public Class IntConstants
        Public Shared Function ResolveInt(ByVal offset As Integer) As Integer
            Return EmbeddedData.EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function ResolveLong(ByVal offset As Integer) As Long
            Return EmbeddedData.EmbeddedIntReader.ReadInt64(offset)
        End Function

        Public Shared Function ResolveSingle(ByVal offset As Integer) As Single
            Return EmbeddedData.EmbeddedIntReader.ReadSingle(offset)
        End Function
    End Class

    ''' <summary>Shared string slot; it stays Nothing until something assigns it.</summary>
    Public NotInheritable Class StringHolder
        Public Shared Text As String
    End Class

    ''' <summary>Shared slot for the customer file's main window; it stays Nothing until something assigns it.</summary>
    Public NotInheritable Class PrincipalFormHolder
        Public Shared Form As System.Windows.Forms.Form
    End Class

End Namespace
