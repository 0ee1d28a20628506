Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace EmbeddedData
    Friend Class EmbeddedIntReader

        Friend Shared ReadOnly ResourceBytes As Byte()
        Friend ReadOnly Marker As Integer

        ''' <summary>
        ''' The resource is read and unpacked once per type, when the type is first used.
        ''' </summary>
        Shared Sub New()
            If ResourceBytes Is Nothing Then
                Dim nombre As String = "VXRpbGlkYWRlcyU="
                Dim datos As Byte() = Convert.FromBase64String(nombre)
                nombre = Encoding.UTF8.GetString(datos, 0, datos.Length)
                Dim flujo As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(nombre)
                ResourceBytes = ResourceDecoder.DecodeWithFallback(97L, flujo)
            End If
        End Sub

        ''' <summary>
        ''' Offsets are byte positions into the unpacked data. Callers step by 4 for each Int32, and
        ''' 8 for an Int64, for example 9712 followed by 9720.
        ''' </summary>
        Friend Shared Function ReadInt32(offset As Integer) As Integer
            Return BitConverter.ToInt32(ResourceBytes, offset)
        End Function

        Friend Shared Function ReadInt64(offset As Integer) As Long
            Return BitConverter.ToInt64(ResourceBytes, offset)
        End Function

        Friend Shared Function ReadSingle(offset As Integer) As Single
            Return BitConverter.ToSingle(ResourceBytes, offset)
        End Function

        Friend Shared Function ReadDouble(offset As Integer) As Double
            Return BitConverter.ToDouble(ResourceBytes, offset)
        End Function

        ''' <summary>
        ''' The length prefix uses the top bits of its first byte. With bit 7 clear, one byte holds
        ''' 0–127. With bits 7 and 6 set to 10, two bytes hold 14 bits, so 0x81 0x02 gives 258. With
        ''' both bits set, four bytes hold 30 bits.
        ''' </summary>
        Friend Shared Sub CopyEmbeddedBlock(destination As Array, offset As Integer)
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
            ' A zero length copies nothing.
            If length < 1 Then Return
            Buffer.BlockCopy(ResourceBytes, offset, destination, 0, length)
        End Sub
    End Class
End Namespace
