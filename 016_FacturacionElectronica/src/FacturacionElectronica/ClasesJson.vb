' Defines the JSON shapes exchanged through Newtonsoft.Json. Each JsonProperty attribute fixes the
' JSON key, so renaming a property in code leaves the serialized name unchanged.
Imports Newtonsoft.Json

Namespace FacturacionElectronica
Public Class ClasesJson

End Class

''' <summary>
''' Holds the access and refresh token strings read from a token response.
''' </summary>
Public Class Token

    <JsonProperty("access_token")>
    Public Property access_token As String
    <JsonProperty("refresh_token")>
    Public Property refresh_token As String
End Class

''' <summary>
''' Nests Emisor and Receptor objects under the keys emisor and receptor, beside the key, date and
''' XML fields.
''' </summary>
Public Class Recepcion
    <JsonProperty("clave")>
    Public Property clave As String
    <JsonProperty("fecha")>
    Public Property fecha As String
    <JsonProperty("emisor")>
    Public Property emisor As Emisor
    <JsonProperty("receptor")>
    Public Property receptor As Receptor
    <JsonProperty("comprobanteXml")>
    Public Property comprobanteXml As String
End Class

Public Class Emisor
    ''' <summary>
    ''' This key starts with a capital letter, unlike the other keys, and is matched exactly as
    ''' written.
    ''' </summary>
    <JsonProperty("TipoIdentificacion")>
    Public Property TipoIdentificacion As String
    <JsonProperty("numeroIdentificacion")>
    Public Property numeroIdentificacion As String

End Class
End Namespace
