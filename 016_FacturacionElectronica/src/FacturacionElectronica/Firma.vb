' Signs an XML file in place with a XAdES enveloping signature through FirmaXadesNet. The
' certificate comes either from a certificate file opened with a password or from the Windows
' store, found by thumbprint. FirmaXML_Xades calls GetCertificateByThumbprint only on the
' thumbprint path.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports FirmaXadesNet
Imports FirmaXadesNet.Crypto
Imports FirmaXadesNet.Signature.Parameters
Imports FirmaXadesNet.Signature

Namespace FacturacionElectronica
Public Class Firma
    ''' <summary>
    ''' pathXML has no extension; ".xml" is appended both to read the file and to save it, so the
    ''' unsigned file is overwritten by the signed one.
    ''' </summary>
    Public Sub FirmaXML_Xades(pathXML As String, certificado As String, esThumbprint As Boolean, clave As String)
        Try
            'VARIABLES
            Dim certDigitalX509 As X509Certificate2

            ' When esThumbprint is True, clave is not used.
            If esThumbprint Then
                certDigitalX509 = GetCertificateByThumbprint(certificado)
            Else
                certDigitalX509 = New X509Certificate2(certificado, clave)
            End If

            Dim Xades = New XadesService()
            ' The policy identifier and its hash are fixed strings, so every document is signed
            ' under the same policy.
            Dim parameters = New SignatureParameters With {
                    .SignaturePolicyInfo = New SignaturePolicyInfo With {
                        .PolicyIdentifier = "https://cdn.comprobanteselectronicos.go.cr/xml-schemas/Resolucion_Comprobantes_Electronicos_DGT-R-48-2016.pdf",
                        .PolicyHash = "V8lVVNGDCPen6VELRD1Ja8HARFk="
                    },
                    .SignaturePackaging = SignaturePackaging.ENVELOPING,
                    .DataFormat = New DataFormat(),
                    .Signer = New Signer(certDigitalX509)
                    }

            Dim signedDocument2 As SignatureDocument
            ' FileMode.Open needs the file to exist. The Using block closes this stream before
            ' Save writes to the same path.
            Using documentToSign2 = New FileStream(pathXML & ".xml", FileMode.Open)
                signedDocument2 = Xades.Sign(documentToSign2, parameters)
            End Using
            signedDocument2.Save(pathXML & ".xml")

            signedDocument2 = Nothing
        Catch ex As Exception
            ' Rethrows the original exception with its stack trace unchanged.
            Throw
        End Try
    End Sub

    Public Function GetCertificateByThumbprint(ByVal thumbprintCertificado As String) As X509Certificate2
        Dim certificado As X509Certificate2 = Nothing
        ' Searches the CurrentUser personal store ("MY") first and falls back to LocalMachine only
        ' if no match is found.
        Dim store As New X509Store("MY", StoreLocation.CurrentUser)
        Try
            store.Open(OpenFlags.OpenExistingOnly)
            Dim coll = store.Certificates
            For Each _cert As X509Certificate2 In coll
                ' Compares with =, so the argument must match the Thumbprint text exactly,
                ' including letter case and spacing.
                If _cert.Thumbprint = thumbprintCertificado Then
                    'Parece que funciona y deberia obtener el certificado instalado con el mismo thumbprint
                    certificado = _cert
                    Exit For
                End If
            Next

            If IsNothing(certificado) Then
                'No lo pude instalar en personal store y aqui lo toma
                store.Close()
                store = New X509Store("MY", StoreLocation.LocalMachine)
                store.Open(OpenFlags.OpenExistingOnly)
                coll = store.Certificates
                For Each _cert As X509Certificate2 In coll
                    If _cert.Thumbprint = thumbprintCertificado Then
                        'Parece que funciona y deberia obtener el certificado instalado con el mismo thumbprint
                        certificado = _cert
                        Exit For
                    End If
                Next
            End If

            If IsNothing(certificado) Then
                ' Thrown inside the Try block, so the Finally block still closes the store before
                ' the exception leaves.
                Throw New Security.Cryptography.CryptographicException("Certificado indicado no fue encontrado.")
            End If
        Finally
            store.Close()
        End Try
        Return certificado
    End Function
End Class
End Namespace
