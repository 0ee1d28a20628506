Imports System.IO
Imports System.Xml
Imports AccessKeys
Imports FacturacionElectronica
Imports Xunit

''' <summary>
''' Keys and check digits; signing and sending a document to the tax services' stand-in
''' (stubs/Hacienda) the way the senders do; where the senders and the licence check stop.
''' </summary>
<Collection("Servicios locales")>
Public Class FacturacionElectronicaTests
    Private Shared ReadOnly Certificado As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "prueba.p12")

    <Fact>
    Public Sub CheckCodeBuilderDaDigitoModulo11YClavesDeAnchoFijo()
        ' 1..8 read backwards with weights 2..7,2,3: 8*2+7*3+6*4+5*5+4*6+3*7+2*2+1*3 = 138; 11 - 138 mod 11 = 5.
        Assert.Equal("12345678-5", CheckCodeBuilder.ComputeModulo11Digit("12345678"))
        Assert.Equal("00000006-K", CheckCodeBuilder.ComputeModulo11Digit("00000006"))
        Assert.Equal("00000000-0", CheckCodeBuilder.ComputeModulo11Digit("00000000"))
        Assert.Equal("00100002040000012345", CheckCodeBuilder.BuildTwentyDigitCode("1", "2", "4", "12345"))
        Dim clave As String = CheckCodeBuilder.BuildFiftyDigitCode("506", "1", "2", "3", "1234", "00100002040000012345", "1", "12345678")
        Assert.Equal("50601220300000000123400100002040000012345112345678", clave)
    End Sub

    <Fact>
    Public Sub AccessKeyBuilderArmaLaClaveDelDocumento()
        Assert.Equal("50601220300000000123400100002040000012345112345678",
                     AccessKeyBuilder.BuildDocumentKey("506", "1", "2", "3", "1234", "00100002040000012345", "1", "12345678"))
    End Sub

    ''' <summary>
    ''' Too long a field, the date format and the check digit's replacements are hidden strings:
    ''' those paths stop at the string reader.
    ''' </summary>
    <Fact>
    Public Sub LasRamasConTextosOcultosSeDetienenEnElLector()
        Assert.Throws(Of TypeInitializationException)(Function() CheckCodeBuilder.BuildTwentyDigitCode("1234", "2", "4", "1"))
        Assert.Throws(Of TypeInitializationException)(Function() CheckCodeBuilder.BuildThirtyFourDigitCode("1", "2", "3", Date.Today, "4"))
        Assert.Throws(Of TypeInitializationException)(Function() AccessKeyBuilder.ComputeCheckDigit(New String("1"c, 48)))
        Assert.Throws(Of TypeInitializationException)(Function() AccessKeyBuilder.BuildAccessKey("1", "2", "3", "4", "01"))
    End Sub

    ''' <summary>The senders and queries read their settings from hidden strings first.</summary>
    <Fact>
    Public Sub EnviosYConsultasSeDetienenEnElPrimerTextoOculto()
        Assert.Throws(Of TypeInitializationException)(Function() New EnviarFacturaCR("1", False))
        Assert.Throws(Of TypeInitializationException)(Function() New EnviarFacturaCH("1", True))
        Assert.Throws(Of TypeInitializationException)(Function() New EnviarFacturaEC("1", False))
        Assert.Throws(Of TypeInitializationException)(Function() New ConsultaFacturaCH("1", ""))
        Assert.Throws(Of TypeInitializationException)(Function() New ConsultaFacturaEC("1", ""))
    End Sub

    Private Shared Function Documento(raiz As String) As String
        Dim fichero As String = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))
        File.WriteAllText(fichero & ".xml", "<" & raiz & "><Clave>" & New String("5"c, 50) & "</Clave><Total>100.00</Total></" & raiz & ">")
        Return fichero
    End Function

    ''' <summary>
    ''' As EnviarFacturaCR.Procesa: sign the document with the .p12, get a token, send the
    ''' reception and read the state and reply XML; a document changed after signing is refused.
    ''' </summary>
    <Fact>
    Public Sub FacturaCRFirmadaSeEnviaYEsAceptada()
        Dim hacienda As New Hacienda.Servidor("http://127.0.0.1:8085/")
        hacienda.Iniciar()
        Try
            Dim fichero As String = Documento("FacturaElectronica")
            Call New Firma().FirmaXML_Xades(fichero, Certificado, False, "1234")
            Dim firmado As New XmlDocument With {.PreserveWhitespace = True}
            firmado.Load(fichero & ".xml")
            Assert.Equal("Signature", firmado.DocumentElement.LocalName)

            Dim token As New TokenHacienda
            token.GetTokenHacienda("usuario", "clave")
            Dim recepcion As New Recepcion With {.clave = New String("5"c, 50), .fecha = Date.Now.ToString("s"),
                .emisor = New Emisor With {.TipoIdentificacion = "01", .numeroIdentificacion = "123456789"},
                .receptor = New Receptor With {.sinReceptor = True},
                .comprobanteXml = Funciones.EncodeStrToBase64(firmado.OuterXml)}
            Dim com As New Comunicacion
            com.EnvioDatos(token.accessToken, recepcion)
            Assert.Equal("aceptado", com.mensajeRespuesta)
            Assert.Equal("1", com.xmlRespuesta.SelectSingleNode("//Mensaje").InnerText)

            recepcion.clave = New String("6"c, 50)
            recepcion.comprobanteXml = Funciones.EncodeStrToBase64(firmado.OuterXml.Replace("100.00", "1.00"))
            com.EnvioDatos(token.accessToken, recepcion)
            Assert.Equal("rechazado", com.mensajeRespuesta)
        Finally
            hacienda.Detener()
        End Try
    End Sub

    ''' <summary>
    ''' As EnviarFacturaCH.Procesa: the seed, signed and traded for a token, and the reception.
    ''' Without a token the service refuses the document.
    ''' </summary>
    <Fact>
    Public Sub TiqueteCHObtieneTokenPorSemillaFirmadaYSeRecibe()
        Dim hacienda As New Hacienda.Servidor("http://127.0.0.1:8085/")
        hacienda.Iniciar()
        Try
            Dim tk As New TokenHaciendaCH
            tk.ObtenerSemilla()
            Dim semilla As New FirmarSemillaCH
            semilla.EnviarSemilla(semilla.FirmarSemilla(tk.accessToken, Certificado, False, "1234"))
            Assert.NotEqual("", semilla.accessSeed)

            Dim fichero As String = Documento("TiqueteElectronico")
            Call New FirmaCH().FirmaXML_Xades(fichero, Certificado, False, "1234")
            Dim recepcion As New RecepcionCH With {.clave = New String("7"c, 50), .fecha = Date.Now.ToString("s"),
                .emisor = New EmisorCHJS With {.TipoIdentificacion = "01", .numeroIdentificacion = "1"},
                .comprobanteXml = Funciones.EncodeStrToBase64(File.ReadAllText(fichero & ".xml"))}
            Dim com As New ComunicacionCH
            com.EnvioDatos("", recepcion)
            Assert.Equal("Token no valido", com.mensajeRespuesta)
            com.EnvioDatos(tk.accessToken, recepcion)
            Assert.Equal("aceptado", com.mensajeRespuesta)
        Finally
            hacienda.Detener()
        End Try
    End Sub

    ''' <summary>
    ''' As EnviarFacturaEC.Procesa: the signed document reaches the EC reception, whose reply
    ''' (respuestaSolicitud) names its fields through hidden strings: reading it stops there.
    ''' </summary>
    <Fact>
    Public Sub FacturaECLlegaALaRecepcionYLaRespuestaSeDetieneEnTextosOcultos()
        Dim hacienda As New Hacienda.Servidor("http://127.0.0.1:8085/")
        hacienda.Iniciar()
        Try
            Dim fichero As String = Documento("FacturaElectronica")
            Call New Firma().FirmaXML_Xades(fichero, Certificado, False, "1234")
            Dim firmado As New XmlDocument With {.PreserveWhitespace = True}
            firmado.Load(fichero & ".xml")
            Dim ex = Record.Exception(Function() New ComunicacionEC().EnvioDatosEC(firmado))
            While ex IsNot Nothing AndAlso Not TypeOf ex Is TypeInitializationException
                ex = ex.InnerException
            End While
            Assert.NotNull(ex)
            Assert.Equal("RECIBIDA", hacienda.Recibidos(New String("5"c, 50)))
        Finally
            hacienda.Detener()
        End Try
    End Sub

    ''' <summary>
    ''' 003's online licence check stops at its first hidden value, before it calls the licence
    ''' service: the refusing stand-in is asked nothing and no licence is granted.
    ''' </summary>
    <Fact>
    Public Sub ComprobacionDeLicenciaEnLineaSeDetieneAntesDelServidor()
        Dim licencias As New LicenciaServidor.Servidor("http://127.0.0.1:8086/Service1.svc/")
        licencias.Iniciar()
        Try
            Assert.Throws(Of TypeInitializationException)(Function() New Buscar_Actualizaciones.CompruebaAz(Nothing, Nothing, "http://127.0.0.1:8086/"))
            Assert.Empty(licencias.Pedidas)
        Finally
            licencias.Detener()
        End Try
    End Sub
End Class
