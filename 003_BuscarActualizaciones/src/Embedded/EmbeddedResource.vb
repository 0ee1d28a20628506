' Fills a shared byte buffer once, on first use of the class, from a manifest resource of the
' executing assembly whose name is stored Base64-encoded. The resource stream and the value 97 are
' passed to ResourceDecoder.DecodeWithFallback. The shared helpers then read fixed-width numbers
' and length-prefixed byte runs from that buffer by offset, so callers must know its layout.
Namespace Embedded
    Friend Class EmbeddedResource
        Friend Shared ReadOnly _embeddedBytes As Byte()
        Friend ReadOnly _reserved As Integer

        Shared Sub New()
            If _embeddedBytes Is Nothing Then
                Dim resourceName As String = "QnVzY2FyX0FjdHVhbGl6YWNpb25lcyU="
                Dim nameBytes As Byte() = System.Convert.FromBase64String(resourceName)
                resourceName = System.Text.Encoding.UTF8.GetString(nameBytes, 0, nameBytes.Length)
                Dim resourceStream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                _embeddedBytes = ResourceDecoder.DecodeWithFallback(97L, resourceStream)
            End If
        End Sub

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The numeric readers use the machine's byte order, whereas the prefix in
        ''' CopyPrefixedBytes is read most significant byte first.
        ''' </summary>
        Friend Shared Function ReadInt32(offset As Integer) As Integer
            Return System.BitConverter.ToInt32(_embeddedBytes, offset)
        End Function

        Friend Shared Function ReadInt64(offset As Integer) As Long
            Return System.BitConverter.ToInt64(_embeddedBytes, offset)
        End Function

        Friend Shared Function ReadSingle(offset As Integer) As Single
            Return System.BitConverter.ToSingle(_embeddedBytes, offset)
        End Function

        Friend Shared Function ReadDouble(offset As Integer) As Double
            Return System.BitConverter.ToDouble(_embeddedBytes, offset)
        End Function

        ''' <summary>
        ''' Reads a length prefix of 1, 2 or 4 bytes, picked by the top bits of the first byte, then
        ''' copies that many bytes to the start of target.
        ''' </summary>
        Friend Shared Sub CopyPrefixedBytes(target As System.Array, offset As Integer)
            Dim length As Integer = 0
            ' When the top bit is clear, the byte itself is the length, from 0 to 127.
            If (_embeddedBytes(offset) And 128) = 0 Then
                length = _embeddedBytes(offset)
                offset += 1
            ElseIf (_embeddedBytes(offset) And 64) = 0 Then
                ' -129 clears the top bit, which leaves a 14-bit length; for example, bytes 0x81
                ' 0x05 give 0x0105, which is 261.
                length = (CInt(_embeddedBytes(offset)) And -129) << 8
                length = length Or _embeddedBytes(offset + 1)
                offset += 2
            Else
                ' -193 clears the two top bits, which leaves a 30-bit length.
                length = (CInt(_embeddedBytes(offset)) And -193) << 24
                length = length Or (CInt(_embeddedBytes(offset + 1)) << 16)
                length = length Or (CInt(_embeddedBytes(offset + 2)) << 8)
                length = length Or _embeddedBytes(offset + 3)
                offset += 4
            End If
            ' A zero length copies nothing.
            If length < 1 Then Return
            System.Buffer.BlockCopy(_embeddedBytes, offset, target, 0, length)
        End Sub
    End Class
End Namespace
