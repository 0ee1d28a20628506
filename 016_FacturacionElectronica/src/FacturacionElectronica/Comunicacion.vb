Imports System.Net
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace FacturacionElectronica
''' <summary>
''' Sends a document's reception JSON to the tax service and reads its status back: the reply
''' JSON, the reply XML (respuesta-xml, when the state is final) and the state as message.
''' The service address is the setting ServidorHacienda.
''' </summary>
Public Class Comunicacion
    Public jsonEnvio As String = ""
    Public jsonRespuesta As String = ""
    Public xmlRespuesta As XmlDocument
    Public mensajeRespuesta As String = ""

    Friend Shared Function Servidor() As String
        Return Global.My.MySettings.Default.ServidorHacienda
    End Function

    Friend Shared Function Cliente(token As String) As WebClient
        Dim wc As New WebClient With {.Encoding = Encoding.UTF8}
        If token <> "" Then wc.Headers(HttpRequestHeader.Authorization) = "bearer " & token
        Return wc
    End Function

    Public Sub EnvioDatos(token As String, objRecepcion As Object)
        jsonEnvio = JsonConvert.SerializeObject(objRecepcion, New JsonSerializerSettings With {.NullValueHandling = NullValueHandling.Ignore})
        Using wc = Cliente(token)
            wc.Headers(HttpRequestHeader.ContentType) = "application/json"
            Try
                jsonRespuesta = wc.UploadString(Servidor() & "recepcion", jsonEnvio)
            Catch ex As WebException When ex.Response IsNot Nothing
                ' A refused document: the service tells the cause in its X-Error-Cause header.
                mensajeRespuesta = ex.Response.Headers("X-Error-Cause")
                jsonRespuesta = mensajeRespuesta
                Return
            End Try
        End Using
        ConsultaEstatus(token, CStr(JObject.Parse(jsonEnvio)("clave")))
    End Sub

    Public Sub ConsultaEstatus(token As String, clave As String)
        Using wc = Cliente(token)
            jsonRespuesta = wc.DownloadString(Servidor() & "recepcion/" & clave)
        End Using
        Dim estado As JObject = JObject.Parse(jsonRespuesta)
        mensajeRespuesta = CStr(estado("ind-estado"))
        xmlRespuesta = Nothing
        If estado("respuesta-xml") IsNot Nothing Then xmlRespuesta = Funciones.DecodeBase64ToXML(CStr(estado("respuesta-xml")))
    End Sub
End Class

Public Class ComunicacionCH
    Inherits Comunicacion
End Class

''' <summary>
''' OAuth token of the tax service (password grant).
''' </summary>
Public Class TokenHacienda
    Public accessToken As String = ""
    Public refreshToken As String = ""

    Public Sub GetTokenHacienda(usuario As String, clave As String)
        Dim datos As New Specialized.NameValueCollection From {{"grant_type", "password"}, {"client_id", "api"}, {"username", usuario}, {"password", clave}}
        Using wc = Comunicacion.Cliente("")
            Dim t As Token = JsonConvert.DeserializeObject(Of Token)(Encoding.UTF8.GetString(wc.UploadValues(Comunicacion.Servidor() & "token", datos)))
            accessToken = t.access_token
            refreshToken = t.refresh_token
        End Using
    End Sub
End Class
End Namespace
