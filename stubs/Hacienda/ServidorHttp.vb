' The HTTP listener loop of the local web-service stand-ins (stubs/Hacienda; stubs/LicenciaServidor, CallCenter and
' AsistenteIA link this file): each request on this machine's prefix is answered by the stand-in's Responder on a
' background thread, an error in it with 500 and its message, until Detener.
Public MustInherit Class ServidorHttp
    Private ReadOnly escucha As New Net.HttpListener

    Protected Sub New(prefijo As String)
        escucha.Prefixes.Add(prefijo)
    End Sub

    Public Sub Iniciar()
        escucha.Start()
        Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Public Sub Detener()
        escucha.Stop()
    End Sub

    ''' <summary>The program's run: serves until Enter; without a console (input closed) until the process is ended.</summary>
    Public Sub Servir(aviso As String)
        Iniciar()
        Console.WriteLine(aviso)
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Detener()
    End Sub

    Protected MustOverride Sub Responder(ctx As Net.HttpListenerContext)

    Private Sub Atender()
        While escucha.IsListening
            Dim ctx As Net.HttpListenerContext
            Try
                ctx = escucha.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                Responder(ctx)
            Catch ex As Exception
                Enviar(ctx, 500, "text/plain", ex.Message)
            End Try
        End While
    End Sub

    Protected Shared Sub Enviar(ctx As Net.HttpListenerContext, estado As Integer, tipo As String, texto As String)
        Dim datos As Byte() = Text.Encoding.UTF8.GetBytes(texto)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = tipo
        ctx.Response.ContentLength64 = datos.Length
        ctx.Response.OutputStream.Write(datos, 0, datos.Length)
        ctx.Response.Close()
    End Sub
End Class
