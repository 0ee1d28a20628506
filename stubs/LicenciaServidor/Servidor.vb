' Stand-in for the online licence, update and message service (WCF IService1, basicHttpBinding)
' that 003's CompruebaAz calls, which can't be had here. It answers each operation of the
' contract in SOAP 1.1 and always refuses: it is up (EstaActivo), but registers, grants, renews
' or generates no licence (False / empty licence), has no new version and no message.
Imports System.Net
Imports System.Xml

Public Class Servidor
    Inherits ServidorHttp
    ''' <summary>Operations of IService1 that return a text (licence, version, message): empty.</summary>
    Private Shared ReadOnly DeTexto As String() = {"GenerarLicencia", "GenerarLicencia_SoloNumeros", "ObtenerVersionNueva", "ObtenerLicencia_X_LicenciaTemporal", "ObtenerMensaje"}
    ''' <summary>Operations that return no value.</summary>
    Private Shared ReadOnly SinValor As String() = {"ObtenerDiscoYProcesadorXNroLicencia_Programa"}
    ''' <summary>Operations asked, in order.</summary>
    Public ReadOnly Pedidas As New List(Of String)

    Public Sub New(prefijo As String)
        MyBase.New(prefijo)
    End Sub

    Protected Overrides Sub Responder(ctx As HttpListenerContext)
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
        Enviar(ctx, 200, "text/xml; charset=utf-8", "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><" & operacion &
            "Response xmlns=""http://tempuri.org/"">" & resultado & "</" & operacion & "Response></s:Body></s:Envelope>")
    End Sub
End Class

Module Programa
    Sub Main(args As String())
        Call New Servidor(If(args.Length > 0, args(0), "http://127.0.0.1:8086/Service1.svc/")).Servir("Licence service (stand-in, refuses every licence) listening; Enter ends it.")
    End Sub
End Module
