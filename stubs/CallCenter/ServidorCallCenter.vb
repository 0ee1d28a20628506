' STAND-IN: the call-centre web service (ServicioCallcenter.asmx) and the token service (api/token) that
' 018 Asistencia calls. It listens on this machine only (127.0.0.1, port 8095 unless given, as Asistencia's
' settings UrlCallCenter and UrlToken) and keeps the queries it receives in memory:
'   POST ServicioCallcenter.asmx (form: ip, rut, comuna, mail, nombre, consulta) stores a query and answers
'        <IngresarConsultaResult xmlns="http://tempuri.org/" code="n"/>, or <error fail="..."/> when rut or consulta is missing;
'   GET  ServicioCallcenter.asmx?rut=... lists that rut's queries (number, token, date, state, text, answer);
'   POST api/token?id=... marks the query with that token as updated, DELETE api/token?id=... deletes it;
'        both answer <token resultado="0"/> when the token exists, resultado="1" when it does not.

Public Class ServidorCallCenter
    Inherits ServidorHttp
    Private Class Registro
        Public Numero As Integer
        Public Token As String
        Public Rut, Mail, Nombre, Texto, Estado, Respuesta As String
        Public Fecha As DateTime
    End Class

    Private ReadOnly _consultas As New List(Of Registro)
    Private _ultimo As Integer

    Public Sub New(ByVal puerto As Integer)
        MyBase.New("http://127.0.0.1:" & puerto & "/")
    End Sub

    Protected Overrides Sub Responder(ByVal ctx As HttpListenerContext)
        Dim respuesta As XElement
        SyncLock _consultas
            respuesta = Contestar(ctx.Request)
        End SyncLock
        Enviar(ctx, 200, "text/xml; charset=utf-8", respuesta.ToString())
    End Sub

    Private Function Contestar(ByVal pet As HttpListenerRequest) As XElement
        Dim tempuri As XNamespace = "http://tempuri.org/"
        Dim ruta As String = pet.Url.AbsolutePath.ToLowerInvariant()
        If ruta.EndsWith("/api/token") Then
            Dim reg As Registro = _consultas.Find(Function(r) r.Token = pet.QueryString("id"))
            If reg IsNot Nothing Then
                If pet.HttpMethod = "DELETE" Then _consultas.Remove(reg) Else reg.Estado = "ACTUALIZADA"
            End If
            Return New XElement("token", New XAttribute("resultado", If(reg Is Nothing, "1", "0")))
        End If
        If pet.HttpMethod = "POST" Then
            Dim campos = Web.HttpUtility.ParseQueryString(New StreamReader(pet.InputStream, Encoding.UTF8).ReadToEnd())
            If String.IsNullOrWhiteSpace(campos("rut")) OrElse String.IsNullOrWhiteSpace(campos("consulta")) Then
                Return New XElement("error", New XAttribute("fail", "Faltan el rut o la consulta."))
            End If
            _ultimo += 1
            _consultas.Add(New Registro With {.Numero = _ultimo, .Token = Guid.NewGuid().ToString("N"), .Rut = campos("rut"), .Mail = campos("mail"),
                           .Nombre = campos("nombre"), .Texto = campos("consulta"), .Estado = "PENDIENTE", .Respuesta = "", .Fecha = DateTime.UtcNow})
            Return New XElement(tempuri + "IngresarConsultaResult", New XAttribute("code", _ultimo))
        End If
        Dim lista As New XElement(tempuri + "Consultas")
        For Each reg In _consultas.FindAll(Function(r) r.Rut = pet.QueryString("rut"))
            lista.Add(New XElement(tempuri + "Consulta", New XAttribute("numero", reg.Numero), New XAttribute("token", reg.Token),
                      New XAttribute("fecha", reg.Fecha.ToString("yyyy-MM-ddTHH:mm:ssZ")), New XAttribute("estado", reg.Estado),
                      New XAttribute("consulta", reg.Texto), New XAttribute("respuesta", reg.Respuesta)))
        Next
        Return lista
    End Function
End Class

Module Programa
    Sub Main(ByVal args As String())
        Call New ServidorCallCenter(If(args.Length > 0, CInt(args(0)), 8095)).Servir("CallCenter en http://127.0.0.1:" & If(args.Length > 0, args(0), "8095") & "/ (Intro para terminar)")
    End Sub
End Module
