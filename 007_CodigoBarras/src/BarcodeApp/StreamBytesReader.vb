Imports System.IO

Namespace Global.BarcodeApp
    ''' <summary>
    ''' The reader StringTable names for its resource block: it hands the stream on to App's
    ''' EmbeddedData.LectorRecursos (013's decoder) and decodes nothing itself.
    ''' </summary>
    Friend Class StreamBytesReader
        Friend Shared Function cb1ff438a5f7ebec12bbd6a9fc53cb3db(key As Long, stream As Stream) As Byte()
            Return EmbeddedData.LectorRecursos.Decode(stream)
        End Function
    End Class
End Namespace
