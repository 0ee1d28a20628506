Imports System.ServiceModel
Imports Newtonsoft.Json

Namespace FacturacionElectronica
Public Class FuncionesEC

    ''' <summary>
    ''' Decodifica un string en formato Base64 y retorna un objeto XmlDocument
    ''' </summary>
    ''' <param name="valor">String en formato Base64</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DecodeBase64ToXML(valor As String) As System.Xml.XmlDocument
        ' Invalid Base64 makes FromBase64String throw FormatException. The bytes are read as
        ' UTF-8, so the sender must have encoded the text as UTF-8.
        Dim btVal As Byte() = Convert.FromBase64String(valor)
        Dim strVal As String = System.Text.Encoding.UTF8.GetString(btVal)
        Dim doc As New System.Xml.XmlDocument
        ' LoadXml throws XmlException when the decoded text is not well-formed XML.
        doc.LoadXml(strVal)
        Return doc
    End Function

    ''' <summary>
    ''' Decodifica un string en formato Base64 y retorna un string
    ''' </summary>
    ''' <param name="valor">String en formato Base64</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DecodeBase64ToString(valor As String) As String
        Dim btVal As Byte() = Convert.FromBase64String(valor)
        Dim strVal As String = System.Text.Encoding.UTF8.GetString(btVal)
        Return strVal
    End Function

    ''' <summary>
    ''' Codifica un string en formato Base64.
    ''' </summary>
    ''' <param name="valor">String a codificar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EncodeStrToBase64(valor As String) As String
        ' UTF-8 matches the two decoders above, so encoding and then decoding returns the original
        ' text.
        Dim btVal As Byte() = System.Text.Encoding.UTF8.GetBytes(valor)
        Dim strVal As String = Convert.ToBase64String(btVal)
        Return strVal
    End Function

End Class
End Namespace
