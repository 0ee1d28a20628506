Imports System.IO

''' <summary>
''' The reader 007's BarcodeApp.StringTable names for its resource block: it hands the stream on to
''' 013's ResourceDecoder.DecodeWithFallback and decodes nothing itself.
''' </summary>
Public Class StreamBytesReader
    Public Shared Function cb1ff438a5f7ebec12bbd6a9fc53cb3db(key As Long, stream As Stream) As Byte()
        Return ResourceDecoder.DecodeWithFallback(key, stream)
    End Function
End Class
