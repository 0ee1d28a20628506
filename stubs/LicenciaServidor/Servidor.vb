' Stand-in for the online licence, update and message service (WCF IService1, basicHttpBinding)
' that 003's CompruebaAz calls, which can't be had here. It answers each operation of the
' contract in SOAP 1.1 and always refuses: it is up (EstaActivo), but registers, grants, renews
' or generates no licence (False / empty licence), has no new version and no message.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class Servidor
    Private ReadOnly escucha As New HttpListener
    ''' <summary>Operations of IService1 that return a text (licence, version, message): empty.</summary>
    Private Shared ReadOnly DeTexto As String() = {"GenerarLicencia", "GenerarLicencia_SoloNumeros", "ObtenerVersionNueva", "ObtenerLicencia_X_LicenciaTemporal", "ObtenerMensaje"}
    ''' <summary>Operations that return no value.</summary>
    Private Shared ReadOnly SinValor As String() = {"ObtenerDiscoYProcesadorXNroLicencia_Programa"}
    ''' <summary>Operations asked, in order.</summary>
    Public ReadOnly Pedidas As New List(Of String)

    Public Sub New(prefijo As String)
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

    Private Sub Atender()
        While escucha.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = escucha.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim sobre As New XmlDocument
            sobre.Load(ctx.Request.InputStream)
            Dim operacion As String = sobre.SelectSingleNode("//*[local-name()='Body']/*").LocalName
            Pedidas.Add(operacion)
            Dim resultado As String
            If SinValor.Contains(operacion) Then
                resultado = ""
            ElseIf DeTexto.Contains(operacion) Then
                resultado = "<" & operacion & "Result></" & operacion & "Result>"
            ElseIf operacion = "CambiarEstadoLicenciasCaducadas" Then
                resultado = "<" & operacion & "Result>0</" & operacion & "Result>"
            Else
                resultado = "<" & operacion & "Result>" & If(operacion = "EstaActivo", "true", "false") & "</" & operacion & "Result>"
            End If
            Dim datos As Byte() = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><" & operacion &
                "Response xmlns=""http://tempuri.org/"">" & resultado & "</" & operacion & "Response></s:Body></s:Envelope>")
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = datos.Length
            ctx.Response.OutputStream.Write(datos, 0, datos.Length)
            ctx.Response.Close()
        End While
    End Sub
End Class

Module Programa
    Sub Main(args As String())
        Dim s As New Servidor(If(args.Length > 0, args(0), "http://127.0.0.1:8086/Service1.svc/"))
        s.Iniciar()
        Console.WriteLine("Licence service (stand-in, refuses every licence) listening; Enter ends it.")
        ' Without a console (input closed) it serves until the process is ended.
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        s.Detener()
    End Sub
End Module
