''' <summary>
''' Shared fields hold one memory stream and one byte array, visible throughout the assembly.
''' </summary>
Friend NotInheritable Class StreamHolder
    Friend Shared CurrentStream As System.IO.MemoryStream
End Class

Friend NotInheritable Class ByteHolder
    Friend Shared CurrentBytes As Byte()
End Class
