Imports System.IO

Namespace EmbeddedData
    ''' <summary>
    ''' Hands the hidden-string readers of the other parts on to the program's readers and their
    ''' decoder. It decodes nothing itself: without the resources, every call throws as they do.
    ''' </summary>
    Public NotInheritable Class LectorRecursos
        Public Shared Function ReadString(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function

        Public Shared Function ReadInt32(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function ReadInt64(offset As Integer) As Long
            Return EmbeddedIntReader.ReadInt64(offset)
        End Function

        Public Shared Function ReadSingle(offset As Integer) As Single
            Return EmbeddedIntReader.ReadSingle(offset)
        End Function

        Public Shared Function ReadDouble(offset As Integer) As Double
            Return EmbeddedIntReader.ReadDouble(offset)
        End Function

        Public Shared Sub CopyEmbeddedBlock(destination As Array, offset As Integer)
            EmbeddedIntReader.CopyEmbeddedBlock(destination, offset)
        End Sub

        Public Shared Function Decode(flujo As Stream) As Byte()
            Return ResourceDecoder.DecodeWithFallback(97L, flujo)
        End Function
    End Class
End Namespace
