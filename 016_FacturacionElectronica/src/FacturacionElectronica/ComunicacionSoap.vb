Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports FacturacionElectronica.ServicioRecepcionComprobante_EC_DESARROLLO

Namespace FacturacionElectronica
''' <summary>
''' SOAP calls of the CH and EC services (the operations of CrSeed, GetTokenFromSeed and
''' RecepcionComprobantesOffline), posted as plain envelopes to the setting ServidorHacienda.
''' </summary>
Friend Module Soap
    Friend Function Llamar(servicio As String, ns As String, operacion As String, cuerpo As String) As XmlDocument
        Dim sobre As String = "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:ns=""" & ns & """><soapenv:Body><ns:" &
            operacion & ">" & cuerpo & "</ns:" & operacion & "></soapenv:Body></soapenv:Envelope>"
        Using wc = Comunicacion.Cliente("")
            wc.Headers(HttpRequestHeader.ContentType) = "text/xml; charset=utf-8"
            wc.Headers("SOAPAction") = """"""
            Dim respuesta As New XmlDocument
            respuesta.LoadXml(wc.UploadString(Comunicacion.Servidor() & servicio, sobre))
            Return respuesta
        End Using
    End Function

    Friend Function Valor(doc As XmlDocument, elemento As String) As String
        Dim nodo As XmlNode = doc.SelectSingleNode("//*[local-name()='" & elemento & "']")
        Return If(nodo Is Nothing, "", nodo.InnerText)
    End Function
End Module

''' <summary>
''' The CH seed: getSeed of CrSeed gives an XML whose SEMILLA is kept as accessToken.
''' </summary>
Public Class TokenHaciendaCH
    Public accessToken As String = ""

    Public Sub ObtenerSemilla()
        Dim seed As New XmlDocument
        seed.LoadXml(Valor(Llamar("CrSeed", "http://DefaultNamespace", "getSeed", ""), "getSeedReturn"))
        If Valor(seed, "ESTADO") <> "00" Then Throw New Exception(Valor(seed, "GLOSA"))
        accessToken = Valor(seed, "SEMILLA")
    End Sub
End Class

''' <summary>
''' Signs the seed (getToken/item/Semilla) with the .p12 and trades it for the token
''' (getToken of GetTokenFromSeed), kept as accessSeed.
''' </summary>
Public Class FirmarSemillaCH
    Public accessSeed As String = ""

    Public Function FirmarSemilla(semilla As String, certificado As String, esThumbprint As Boolean, clave As String) As String
        Dim cert = If(esThumbprint, New Firma().GetCertificateByThumbprint(certificado), New System.Security.Cryptography.X509Certificates.X509Certificate2(certificado, clave))
        Dim parametros As New FirmaXadesNet.Signature.Parameters.SignatureParameters With {
            .SignaturePackaging = FirmaXadesNet.Signature.Parameters.SignaturePackaging.ENVELOPED,
            .Signer = New FirmaXadesNet.Crypto.Signer(cert)}
        Dim texto As String = "<getToken><item><Semilla>" & System.Security.SecurityElement.Escape(semilla) & "</Semilla></item></getToken>"
        Using flujo As New IO.MemoryStream(Encoding.UTF8.GetBytes(texto))
            Return New FirmaXadesNet.XadesService().Sign(flujo, parametros).Document.OuterXml
        End Using
    End Function

    Public Sub EnviarSemilla(seedFirmado As String)
        Dim token As New XmlDocument
        token.LoadXml(Valor(Llamar("GetTokenFromSeed", "http://DefaultNamespace", "getToken", "<pszXml>" & System.Security.SecurityElement.Escape(seedFirmado) & "</pszXml>"), "getTokenReturn"))
        If Valor(token, "ESTADO") <> "00" Then Throw New Exception(Valor(token, "GLOSA"))
        accessSeed = Valor(token, "TOKEN")
    End Sub
End Class

Public Class FirmaCH
    Inherits Firma
End Class

''' <summary>
''' EC reception (validarComprobante of RecepcionComprobantesOffline) and status query.
''' </summary>
Public Class ComunicacionEC
    Public Class DatosTributarios
        Public Estado As String = ""
        Public Mensajes As String = ""
    End Class

    Public Function EnvioDatosEC(xml As XmlDocument) As String
        Dim ns As String = "http://ec.gob.sri.ws.recepcion"
        Dim respuesta = Llamar("RecepcionComprobantesOffline", ns, "validarComprobante",
                               "<xml>" & Convert.ToBase64String(Encoding.UTF8.GetBytes(xml.OuterXml)) & "</xml>")
        Dim nodo As XmlNode = respuesta.SelectSingleNode("//*[local-name()='RespuestaRecepcionComprobante']")
        Dim lector As New XmlSerializer(GetType(respuestaSolicitud), New XmlRootAttribute("RespuestaRecepcionComprobante"))
        Dim solicitud As respuestaSolicitud = lector.Deserialize(New XmlNodeReader(nodo))
        Return solicitud.estado
    End Function

    Public Function ConsultarEC(clave As String) As DatosTributarios
        Dim respuesta = Llamar("RecepcionComprobantesOffline", "http://ec.gob.sri.ws.recepcion", "consultarComprobante", "<claveAcceso>" & System.Security.SecurityElement.Escape(clave) & "</claveAcceso>")
        Return New DatosTributarios With {.Estado = Valor(respuesta, "estado"), .Mensajes = Valor(respuesta, "mensaje")}
    End Function
End Class
End Namespace
