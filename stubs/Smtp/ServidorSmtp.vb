' STAND-IN: the mail server (SMTP) that 001_Emails sends through. It listens on this machine only (127.0.0.1, port
' 2587 unless given, as Emails' setting PuertoSmtpLocal) and stores every message it receives as a .eml file in the folder Correo\ beside it (or the folder
' given), so a run sends real mail to this machine only. It speaks plain SMTP: EHLO/HELO, MAIL, RCPT, DATA, RSET,
' NOOP, QUIT.
Imports System.Net
Imports System.Net.Sockets
Imports System.IO

Public Class ServidorSmtp
    Private ReadOnly _escucha As TcpListener
    Private ReadOnly _carpeta As String
    Private _hilo As Threading.Thread

    Public Sub New(ByVal puerto As Integer, ByVal carpeta As String)
        _escucha = New TcpListener(IPAddress.Loopback, puerto)
        _carpeta = carpeta
    End Sub

    Public Sub Iniciar()
        Directory.CreateDirectory(_carpeta)
        _escucha.Start()
        _hilo = New Threading.Thread(AddressOf Aceptar) With {.IsBackground = True}
        _hilo.Start()
    End Sub

    Public Sub Detener()
        _escucha.Stop()
    End Sub

    Private Sub Aceptar()
        Try
            Do
                Dim cliente As TcpClient = _escucha.AcceptTcpClient()
                Dim h As New Threading.Thread(Sub() Atender(cliente)) With {.IsBackground = True}
                h.Start()
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Atender(ByVal cliente As TcpClient)
        Using cliente
            Dim flujo As NetworkStream = cliente.GetStream()
            Dim lector As New StreamReader(flujo, Text.Encoding.ASCII)
            Dim escritor As New StreamWriter(flujo, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
            Dim remitente As String = ""
            Dim destinos As New List(Of String)
            escritor.WriteLine("220 localhost SMTP")
            Do
                Dim linea As String = lector.ReadLine()
                If linea Is Nothing Then Exit Do
                Dim orden As String = linea.ToUpperInvariant()
                If orden.StartsWith("EHLO") Then
                    escritor.WriteLine("250-localhost")
                    escritor.WriteLine("250 8BITMIME")
                ElseIf orden.StartsWith("HELO") OrElse orden.StartsWith("NOOP") Then
                    escritor.WriteLine("250 OK")
                ElseIf orden.StartsWith("MAIL FROM:") Then
                    remitente = linea.Substring(10).Trim()
                    destinos.Clear()
                    escritor.WriteLine("250 OK")
                ElseIf orden.StartsWith("RCPT TO:") Then
                    destinos.Add(linea.Substring(8).Trim())
                    escritor.WriteLine("250 OK")
                ElseIf orden = "DATA" Then
                    escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                    Dim cuerpo As New Text.StringBuilder()
                    Do
                        Dim l As String = lector.ReadLine()
                        If l Is Nothing OrElse l = "." Then Exit Do
                        cuerpo.AppendLine(If(l.StartsWith(".."), l.Substring(1), l))
                    Loop
                    Guardar(remitente, destinos, cuerpo.ToString())
                    escritor.WriteLine("250 OK")
                ElseIf orden = "RSET" Then
                    remitente = "" : destinos.Clear()
                    escritor.WriteLine("250 OK")
                ElseIf orden = "QUIT" Then
                    escritor.WriteLine("221 Bye")
                    Exit Do
                Else
                    escritor.WriteLine("502 Command not implemented")
                End If
            Loop
        End Using
    End Sub

    Private Sub Guardar(ByVal remitente As String, ByVal destinos As List(Of String), ByVal mensaje As String)
        Dim nombre As String = Path.Combine(_carpeta, Date.Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
        File.WriteAllText(nombre, "X-Sender: " & remitente & vbCrLf & "X-Receivers: " & String.Join(", ", destinos) & vbCrLf & mensaje)
    End Sub
End Class

Module Programa
    ''' <summary>Smtp.exe [puerto] [carpeta]: serves until Enter is pressed (for ever when there is no console input).</summary>
    Sub Main(ByVal args As String())
        Dim puerto As Integer = If(args.Length > 0, CInt(args(0)), 2587)
        Dim carpeta As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Correo"))
        Dim servidor As New ServidorSmtp(puerto, carpeta)
        servidor.Iniciar()
        Console.WriteLine("SMTP en 127.0.0.1:" & puerto & ", correo en " & carpeta)
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        servidor.Detener()
    End Sub
End Module
