' Stand-in for the AI completions web service that 007's frmAsistente posts to. It listens on this
' machine only (127.0.0.1, port given as the first argument, 8077 by default), takes the JSON body
' {"prompt": ..., "max_tokens": n} and answers {"choices":[{"text": ...}]}: there is no language
' model here, so the text says so and gives back the question, cut to max_tokens words.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Public Class Servidor
    Inherits ServidorHttp

    Public Sub New(prefijo As String)
        MyBase.New(prefijo)
    End Sub

    Protected Overrides Sub Responder(ctx As HttpListenerContext)
        Dim cuerpo As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
        Dim pregunta As String = Regex.Unescape(Regex.Match(cuerpo, """prompt""\s*:\s*""((?:[^""\\]|\\.)*)""").Groups(1).Value)
        Dim maximo As Integer = 100
        Dim m As Match = Regex.Match(cuerpo, """max_tokens""\s*:\s*(\d+)")
        If m.Success Then maximo = CInt(m.Groups(1).Value)
        Dim palabras As String() = pregunta.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim texto As String = "Sin modelo de lenguaje en este equipo. Pregunta recibida: " & String.Join(" ", palabras.Take(maximo))
        Enviar(ctx, 200, "application/json", "{""choices"":[{""text"":""" & texto.Replace("\", "\\").Replace("""", "\""") & """}]}")
    End Sub
End Class

Module Servicio
    Sub Main(args As String())
        Dim puerto As String = If(args.Length > 0, args(0), "8077")
        Call New Servidor("http://127.0.0.1:" & puerto & "/").Iniciar()
        Console.WriteLine("AsistenteIA en http://127.0.0.1:" & puerto & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
