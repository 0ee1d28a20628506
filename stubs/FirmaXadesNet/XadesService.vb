' Stand-in for the XAdES signing library FirmaXadesNet (not to be had from a registry): only the
' members the e-invoicing code calls. It signs for real with System.Security.Cryptography.Xml
' (RSA-SHA256) and adds the XAdES qualifying properties (signing time, certificate, policy) as an
' object of the signature; the framework's SignedXml can't reference them, so they are not signed.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports FirmaXadesNet.Crypto
Imports FirmaXadesNet.Signature
Imports FirmaXadesNet.Signature.Parameters

Namespace FirmaXadesNet
    Public Class XadesService
        Private Const XadesNs As String = "http://uri.etsi.org/01903/v1.3.2#"

        Public Function Sign(input As Stream, parameters As SignatureParameters) As SignatureDocument
            Dim original As New XmlDocument With {.PreserveWhitespace = True}
            original.Load(input)
            input.Close()   ' The caller writes the signed document over the file it read.
            Dim cert As X509Certificate2 = parameters.Signer.Certificate
            Dim id As String = "Signature-" & Guid.NewGuid().ToString("N")

            Dim doc As XmlDocument
            Dim firma As SignedXml
            If parameters.SignaturePackaging = SignaturePackaging.ENVELOPED Then
                doc = original
                firma = New SignedXml(doc)
                Dim ref As New Reference("") With {.DigestMethod = SignedXml.XmlDsigSHA256Url}
                ref.AddTransform(New XmlDsigEnvelopedSignatureTransform())
                firma.AddReference(ref)
            Else
                ' ENVELOPING: the document's root element travels inside the signature, in an Object of its own.
                doc = New XmlDocument With {.PreserveWhitespace = True}
                firma = New SignedXml(doc)
                Dim datos As New DataObject With {.Id = id & "-Data", .Data = original.SelectNodes("/*")}
                firma.AddObject(datos)
                firma.AddReference(New Reference("#" & datos.Id) With {.DigestMethod = SignedXml.XmlDsigSHA256Url})
            End If

            firma.SigningKey = cert.GetRSAPrivateKey()
            firma.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA256Url
            firma.Signature.Id = id
            Dim info As New KeyInfo()
            info.AddClause(New KeyInfoX509Data(cert))
            firma.KeyInfo = info
            firma.AddObject(Propiedades(doc, id, cert, parameters.SignaturePolicyInfo))
            firma.ComputeSignature()

            Dim nodo As XmlElement = doc.ImportNode(firma.GetXml(), True)
            If doc.DocumentElement Is Nothing Then doc.AppendChild(nodo) Else doc.DocumentElement.AppendChild(nodo)
            Return New SignatureDocument With {.Document = doc}
        End Function

        Private Shared Function Propiedades(doc As XmlDocument, id As String, cert As X509Certificate2, politica As SignaturePolicyInfo) As DataObject
            Dim q As XmlElement = doc.CreateElement("xades", "QualifyingProperties", XadesNs)
            q.SetAttribute("Target", "#" & id)
            Dim sp = Hijo(q, "SignedProperties")
            sp.SetAttribute("Id", id & "-SignedProperties")
            Dim ssp = Hijo(sp, "SignedSignatureProperties")
            Hijo(ssp, "SigningTime").InnerText = XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.Local)
            Dim c = Hijo(Hijo(Hijo(ssp, "SigningCertificate"), "Cert"), "CertDigest")
            c.InnerText = Convert.ToBase64String(SHA256.Create().ComputeHash(cert.RawData))
            If politica IsNot Nothing Then
                Dim p = Hijo(Hijo(ssp, "SignaturePolicyIdentifier"), "SignaturePolicyId")
                Hijo(Hijo(p, "SigPolicyId"), "Identifier").InnerText = politica.PolicyIdentifier
                Hijo(Hijo(p, "SigPolicyHash"), "DigestValue").InnerText = politica.PolicyHash
            End If
            Dim obj As New DataObject()
            obj.Data = q.SelectNodes(".")
            Return obj
        End Function

        Private Shared Function Hijo(padre As XmlElement, nombre As String) As XmlElement
            Return CType(padre.AppendChild(padre.OwnerDocument.CreateElement("xades", nombre, XadesNs)), XmlElement)
        End Function
    End Class
End Namespace

Namespace FirmaXadesNet.Crypto
    Public Class Signer
        Public Sub New(certificate As X509Certificate2)
            Me.Certificate = certificate
        End Sub
        Public ReadOnly Property Certificate As X509Certificate2
    End Class
End Namespace

Namespace FirmaXadesNet.Signature
    Public Class SignatureDocument
        Public Property Document As XmlDocument

        Public Sub Save(fileName As String)
            Using w As New XmlTextWriter(fileName, New Text.UTF8Encoding(False))
                Document.WriteTo(w)
            End Using
        End Sub
    End Class
End Namespace

Namespace FirmaXadesNet.Signature.Parameters
    Public Enum SignaturePackaging
        ENVELOPED
        ENVELOPING
    End Enum

    Public Class SignaturePolicyInfo
        Public Property PolicyIdentifier As String
        Public Property PolicyHash As String
    End Class

    ''' <summary>The format of the signed data; the document is always XML here.</summary>
    Public Class DataFormat
        Public Property MimeType As String = "text/xml"
    End Class

    Public Class SignatureParameters
        Public Property SignaturePolicyInfo As SignaturePolicyInfo
        Public Property SignaturePackaging As SignaturePackaging
        Public Property DataFormat As DataFormat
        Public Property Signer As Signer
    End Class
End Namespace
