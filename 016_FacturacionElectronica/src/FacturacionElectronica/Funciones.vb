' Converts between UTF-8 text and Base64. One helper also parses the decoded text straight into an
' XmlDocument.
Imports System.Text
Imports System.Xml

Namespace FacturacionElectronica
Public Class Funciones

    ''' <summary>
    ''' Invalid Base64 raises FormatException, and text that is not well-formed XML raises
    ''' XmlException from LoadXml.
    ''' </summary>
    Public Shared Function DecodeBase64ToXML(ByVal valor As String) As XmlDocument
        Dim dataDecoded As Byte() = System.Convert.FromBase64String(valor)
        Dim cadena As String = System.Text.Encoding.UTF8.GetString(dataDecoded)

        Dim xmlDoc As New XmlDocument
        xmlDoc.LoadXml(cadena)

        Return xmlDoc
    End Function

    Public Shared Function DecodeBase64ToString(ByVal valor As String) As String
        Dim dataDecoded As Byte() = System.Convert.FromBase64String(valor)
        Dim cadena As String = System.Text.Encoding.UTF8.GetString(dataDecoded)
        Return cadena
    End Function

    ''' <summary>
    ''' Reverses DecodeBase64ToString. For example, "ab" becomes the bytes 61 62, which encode to
    ''' "YWI=".
    ''' </summary>
    Public Shared Function EncodeStrToBase64(ByVal valor As String) As String
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(valor)
        Dim strBase64 As String = Convert.ToBase64String(data)
        Return strBase64
    End Function
End Class
End Namespace
