' STAND-IN: the WhatsApp / SMS gateway is an outside service that can't be had here. This plain stand-in keeps each
' message it is handed as a text file in the folder Mensajeria\ beside the program (channel, phone, text), so a run
' can read what would have gone out.
Public NotInheritable Class Pasarela

    ''' <summary>Folder where the messages are kept (beside the program unless set).</summary>
    Public Shared Carpeta As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mensajeria")

    ''' <summary>Hands one message to the gateway; returns the file that holds it.</summary>
    Public Shared Function Enviar(ByVal canal As String, ByVal telefono As String, ByVal texto As String) As String
        If String.IsNullOrWhiteSpace(telefono) Then Throw New ArgumentException("Falta el teléfono de destino.", "telefono")
        IO.Directory.CreateDirectory(Carpeta)
        Dim fichero As String = IO.Path.Combine(Carpeta, canal & "_" & Date.Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".txt")
        IO.File.WriteAllText(fichero, "Canal: " & canal & vbCrLf & "Telefono: " & telefono & vbCrLf & vbCrLf & texto)
        Return fichero
    End Function

End Class
