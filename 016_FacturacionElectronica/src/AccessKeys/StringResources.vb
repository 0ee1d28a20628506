' Loads a byte table once from an embedded assembly resource and returns strings stored in it by
' byte offset. ReadString reads a variable-length length prefix at the given offset, then decodes
' that many bytes as UTF-16 text. The shared constructor fills the table before any member is
' used.
Namespace AccessKeys
    Friend Class StringResources
        Friend Shared ReadOnly _resourceBytes As Byte()

        Shared Sub New()
            If _resourceBytes Is Nothing Then
                Dim resourceName As String = "RmFjdHVyYWNpb25FbGVjdHJvbmljYSQ="
                Dim nameBytes As Byte() = System.Convert.FromBase64String(resourceName)
                resourceName = System.Text.Encoding.UTF8.GetString(nameBytes, 0, nameBytes.Length)
                Dim stream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                _resourceBytes = ResourceDecoder.DecodeWithFallback(97L, stream)
            End If
        End Sub

        Friend Shared Function ReadString(ByVal index As Integer) As String
            Dim length As Integer = 0
            ' The top bits of the first byte choose the prefix size: 0xxxxxxx uses one byte for
            ' lengths 0–127, 10xxxxxx uses two bytes with 14 bits, and 11xxxxxx uses four bytes
            ' with 30 bits. For example, bytes 0x81 0x04 give (1 << 8) Or 4 = 260 bytes, and the
            ' text starts two bytes later.
            If (_resourceBytes(index) And 128) = 0 Then
                length = _resourceBytes(index)
                index += 1
            ElseIf (_resourceBytes(index) And 64) = 0 Then
                length = (_resourceBytes(index) And -129) << 8
                length = length Or _resourceBytes(index + 1)
                index += 2
            Else
                length = (_resourceBytes(index) And -193) << 24
                length = length Or (CInt(_resourceBytes(index + 1)) << 16)
                length = length Or (CInt(_resourceBytes(index + 2)) << 8)
                length = length Or _resourceBytes(index + 3)
                index += 4
            End If
            ' A zero length returns the empty string without reading text bytes.
            If length < 1 Then Return String.Empty
            ' The length counts bytes, not characters, so 260 bytes give 130 UTF-16 characters.
            Dim text As String = System.Text.Encoding.Unicode.GetString(_resourceBytes, index, length)
            Return String.Intern(text)
        End Function
    End Class
End Namespace
