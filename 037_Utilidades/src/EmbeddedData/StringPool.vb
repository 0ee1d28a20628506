Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace EmbeddedData
    Friend Class StringPool

        Friend Shared ReadOnly ResourceBytes As Byte()

        Shared Sub New()
            If ResourceBytes Is Nothing Then
                Dim nombre As String = "VXRpbGlkYWRlcyQ="
                Dim datos As Byte() = Convert.FromBase64String(nombre)
                nombre = Encoding.UTF8.GetString(datos, 0, datos.Length)
                Dim flujo As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(nombre)
                ResourceBytes = ResourceDecoder.DecodeWithFallback(97L, flujo)
            End If
        End Sub

        ''' <summary>
        ''' This uses the same length prefix as CopyEmbeddedBlock. The length counts bytes of UTF-16
        ''' text, so a string of n characters has length 2n.
        ''' </summary>
        Friend Shared Function ReadString(offset As Integer) As String
            Dim length As Integer = 0
            If (ResourceBytes(offset) And 128) = 0 Then
                length = ResourceBytes(offset)
                offset += 1
            ElseIf (ResourceBytes(offset) And 64) = 0 Then
                length = (CInt(ResourceBytes(offset)) And -129) << 8
                length = length Or ResourceBytes(offset + 1)
                offset += 2
            Else
                length = (CInt(ResourceBytes(offset)) And -193) << 24
                length = length Or (CInt(ResourceBytes(offset + 1)) << 16)
                length = length Or (CInt(ResourceBytes(offset + 2)) << 8)
                length = length Or ResourceBytes(offset + 3)
                offset += 4
            End If
            ' A zero length returns the empty string without reading any text bytes.
            If length < 1 Then Return String.Empty
            Dim texto As String = Encoding.Unicode.GetString(ResourceBytes, offset, length)
            ' Interning makes repeated reads of the same text return one shared instance.
            Return String.Intern(texto)
        End Function
    End Class
End Namespace
