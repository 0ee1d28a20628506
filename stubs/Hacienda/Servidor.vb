' Stand-in for the tax authorities' e-invoicing services, which can't be had here. It serves what
' 016's transport classes call, on this machine: the token (password grant), the reception of a
' signed document and its status (CR/CH), the seed and seed-for-token exchange (CH, SOAP) and the
' EC reception and query (SOAP). It checks the document's XML signature and the credentials it
' issued, and answers "aceptado"/"rechazado" (RECIBIDA/DEVUELTA) from that check.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json.Linq

Public Class Servidor
    Inherits ServidorHttp
    Private ReadOnly credenciales As New HashSet(Of String)
    Private ReadOnly semillas As New HashSet(Of String)
    ''' <summary>Documents received, by key: their state.</summary>
    Public ReadOnly Recibidos As New Dictionary(Of String, String)

    Public Sub New(prefijo As String)
        MyBase.New(prefijo)
    End Sub

    Protected Overrides Sub Responder(ctx As HttpListenerContext)
        Dim ruta As String = ctx.Request.Url.AbsolutePath.TrimEnd("/"c)
        Dim cuerpo As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
        Dim autorizado As Boolean = credenciales.Contains(Portador(ctx.Request))
        If ruta.EndsWith("/token") Then
            Dim datos = Web.HttpUtility.ParseQueryString(cuerpo)
            If String.IsNullOrEmpty(datos("username")) OrElse String.IsNullOrEmpty(datos("password")) Then
                Enviar(ctx, 401, "application/json", "{""error"":""invalid_grant""}")
            Else
                Dim t As String = Nueva(credenciales)
                Enviar(ctx, 200, "application/json", New JObject From {{"access_token", t}, {"refresh_token", Guid.NewGuid().ToString("N")}}.ToString())
            End If
        ElseIf ruta.EndsWith("/recepcion") Then
            Dim doc As JObject = JObject.Parse(cuerpo)
            Dim clave As String = CStr(doc("clave"))
            If Not autorizado Then
                Rechazar(ctx, 401, "Token no valido")
            ElseIf clave Is Nothing OrElse clave.Length <> 50 OrElse doc("comprobanteXml") Is Nothing Then
                Rechazar(ctx, 400, "Clave o comprobante ausentes")
            ElseIf Recibidos.ContainsKey(clave) Then
                Rechazar(ctx, 400, "El comprobante ya fue recibido")
            Else
                Recibidos(clave) = If(FirmaValida(Encoding.UTF8.GetString(Convert.FromBase64String(CStr(doc("comprobanteXml"))))), "aceptado", "rechazado")
                Enviar(ctx, 202, "application/json", "")
            End If
        ElseIf ruta.Contains("/recepcion/") Then
            Dim clave As String = ruta.Substring(ruta.LastIndexOf("/"c) + 1)
            If Not autorizado Then
                Rechazar(ctx, 401, "Token no valido")
            ElseIf Not Recibidos.ContainsKey(clave) Then
                Rechazar(ctx, 404, "Comprobante no encontrado")
            Else
                Dim mensaje As String = "<MensajeHacienda><Clave>" & clave & "</Clave><Mensaje>" & If(Recibidos(clave) = "aceptado", "1", "3") &
                    "</Mensaje><DetalleMensaje>" & If(Recibidos(clave) = "aceptado", "Aceptado", "Firma no valida") & "</DetalleMensaje></MensajeHacienda>"
                Enviar(ctx, 200, "application/json", New JObject From {{"clave", clave}, {"fecha", DateTime.Now.ToString("s")}, {"ind-estado", Recibidos(clave)},
                       {"respuesta-xml", Convert.ToBase64String(Encoding.UTF8.GetBytes(mensaje))}}.ToString())
            End If
        Else
            Soap(ctx, ruta, cuerpo)
        End If
    End Sub

    Private Sub Soap(ctx As HttpListenerContext, ruta As String, cuerpo As String)
        Dim sobre As New XmlDocument
        sobre.LoadXml(cuerpo)
        Dim operacion As XmlNode = sobre.SelectSingleNode("//*[local-name()='Body']/*")
        Dim resultado As String
        Select Case operacion.LocalName
            Case "getSeed"
                resultado = "<getSeedReturn>" & Escapar("<RESPUESTA><SEMILLA>" & Nueva(semillas) & "</SEMILLA><ESTADO>00</ESTADO></RESPUESTA>") & "</getSeedReturn>"
            Case "getToken"
                Dim firmado As String = operacion.InnerText
                Dim semilla As XmlNode = Cargar(firmado).SelectSingleNode("//Semilla")
                Dim valido As Boolean = semilla IsNot Nothing AndAlso semillas.Contains(semilla.InnerText) AndAlso FirmaValida(firmado)
                ' A seed traded with a valid signature also stands as the sender's credential.
                If valido Then SyncLock credenciales : credenciales.Add(semilla.InnerText) : End SyncLock
                resultado = "<getTokenReturn>" & Escapar(If(valido, "<RESPUESTA><TOKEN>" & Nueva(credenciales) & "</TOKEN><ESTADO>00</ESTADO></RESPUESTA>",
                                                                 "<RESPUESTA><ESTADO>10</ESTADO><GLOSA>Semilla o firma no valida</GLOSA></RESPUESTA>")) & "</getTokenReturn>"
            Case "validarComprobante"
                Dim xml As String = Encoding.UTF8.GetString(Convert.FromBase64String(operacion.InnerText))
                Dim clave As XmlNode = Cargar(xml).SelectSingleNode("//*[local-name()='Clave']")
                Dim estado As String = If(FirmaValida(xml), "RECIBIDA", "DEVUELTA")
                If clave IsNot Nothing Then Recibidos(clave.InnerText) = estado
                resultado = "<RespuestaRecepcionComprobante><estado>" & estado & "</estado><comprobantes/></RespuestaRecepcionComprobante>"
            Case "consultarComprobante"
                Dim clave As String = operacion.InnerText
                resultado = "<estado>" & If(Recibidos.ContainsKey(clave), Recibidos(clave), "NO ENCONTRADO") & "</estado>"
            Case Else
                Enviar(ctx, 500, "text/plain", "Operacion desconocida")
                Return
        End Select
        Enviar(ctx, 200, "text/xml; charset=utf-8", "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/""><soapenv:Body><ns:" &
               operacion.LocalName & "Response xmlns:ns=""" & operacion.NamespaceURI & """>" & resultado & "</ns:" & operacion.LocalName & "Response></soapenv:Body></soapenv:Envelope>")
    End Sub

    ''' <summary>The document carries one XML signature, which verifies with its own certificate.</summary>
    Public Shared Function FirmaValida(xml As String) As Boolean
        Try
            Dim doc As XmlDocument = Cargar(xml)
            Dim nodos As XmlNodeList = doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)
            If nodos.Count <> 1 Then Return False
            Dim firma As New SignedXml(doc)
            firma.LoadXml(CType(nodos(0), XmlElement))
            Return firma.CheckSignature()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function Cargar(xml As String) As XmlDocument
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.LoadXml(xml)
        Return doc
    End Function

    Private Shared Function Nueva(conjunto As HashSet(Of String)) As String
        Dim valor As String = Guid.NewGuid().ToString("N")
        SyncLock conjunto
            conjunto.Add(valor)
        End SyncLock
        Return valor
    End Function

    Private Shared Function Portador(peticion As HttpListenerRequest) As String
        Dim cabecera As String = If(peticion.Headers("Authorization"), "")
        Return If(cabecera.StartsWith("bearer ", StringComparison.OrdinalIgnoreCase), cabecera.Substring(7), "")
    End Function

    Private Shared Function Escapar(texto As String) As String
        Return System.Security.SecurityElement.Escape(texto)
    End Function

    Private Shared Sub Rechazar(ctx As HttpListenerContext, estado As Integer, causa As String)
        ctx.Response.Headers("X-Error-Cause") = causa
        Enviar(ctx, estado, "text/plain", causa)
    End Sub
End Class

Module Programa
    Sub Main(args As String())
        Call New Servidor(If(args.Length > 0, args(0), "http://127.0.0.1:8085/")).Servir("Hacienda (stand-in) listening; Enter ends it.")
    End Sub
End Module
