Imports Newtonsoft.Json

Namespace FacturacionElectronica
''' <summary>
''' Receiver part of the reception JSON; sinReceptor marks a document without one and is not
''' sent.
''' </summary>
Public Class Receptor
    <JsonProperty("tipoIdentificacion")>
    Public Property TipoIdentificacion As String
    <JsonProperty("numeroIdentificacion")>
    Public Property numeroIdentificacion As String
    <JsonIgnore>
    Public Property sinReceptor As Boolean
End Class

Public Class EmisorCHJS
    Inherits Emisor
End Class

Public Class ReceptorCHJS
    Inherits Receptor
End Class

Public Class RecepcionCH
    <JsonProperty("clave")>
    Public Property clave As String
    <JsonProperty("fecha")>
    Public Property fecha As String
    <JsonProperty("emisor")>
    Public Property emisor As EmisorCHJS
    <JsonProperty("receptor")>
    Public Property receptor As ReceptorCHJS
    <JsonProperty("comprobanteXml")>
    Public Property comprobanteXml As String
End Class
End Namespace
