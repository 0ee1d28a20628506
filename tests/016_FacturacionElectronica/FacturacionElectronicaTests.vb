Imports System.IO
Imports System.Xml
Imports AccessKeys
Imports FacturacionElectronica
Imports Xunit

''' <summary>
''' Keys and check digits; documents built, signed and sent to the tax services' stand-in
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
        Assert.Equal("50601020300000000123400100002040000012345112345678", clave)
    End Sub

    <Fact>
    Public Sub AccessKeyBuilderArmaLaClaveDelDocumento()
        Assert.Equal("50601020300000000123400100002040000012345112345678",
                     AccessKeyBuilder.BuildDocumentKey("506", "1", "2", "3", "1234", "00100002040000012345", "1", "12345678"))
    End Sub

    ''' <summary>
    ''' Writes the document to a file as the senders' Procesa does (XmlTextWriter, UTF-8 without BOM,
    ''' its XML declaration first) and signs it there with 016's Firma.
    ''' </summary>
    Private Shared Function FirmadoComoProcesa(documento As XmlDocument, firma As Firma) As XmlDocument
        Dim fichero As String = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))
        Dim escritor As New XmlTextWriter(fichero & ".xml", New Text.UTF8Encoding(False))
        documento.WriteTo(escritor)
        escritor.Close()
        firma.FirmaXML_Xades(fichero, Certificado, False, "1234")
        Dim resultado As New XmlDocument
        resultado.Load(fichero & ".xml")
        Return resultado
    End Function

    ''' <summary>The CR ticket (TiqueteElectronicoCR) of a sale with no lines.</summary>
    Private Shared Function TiqueteCR(clave As String, consecutivo As String) As XmlDocument
        Dim detalle As New DataSet
        detalle.Tables.Add("Detalle")
        Dim emisor As New EmisorCR("Tienda", "01", "123456789", "1", "01", "01", "01", "Centro", "506", "22223333", "tienda@local.test")
        Return New TiqueteElectronicoCR(consecutivo, clave, emisor, "01", "", "01", detalle, "CRC", 1D, 0D, 0D, 100D, 0D, 100D, 0D, 100D, 0D, 100D, 13D, 113D,
                                        "DGT-R-48-2016", "20-02-2017 13:22:22").CreaXMLFacturaElectronica()
    End Function

    ''' <summary>The CR ticket's totals go out as plain numbers with a point, rounded to two decimals.</summary>
    <Fact>
    Public Sub TiqueteCRDaLosTotalesConPuntoYDosDecimales()
        Dim detalle As New DataSet
        detalle.Tables.Add("Detalle")
        Dim emisor As New EmisorCR("Tienda", "01", "123456789", "1", "01", "01", "01", "Centro", "506", "22223333", "tienda@local.test")
        Dim xml As XmlDocument = New TiqueteElectronicoCR("00100001040000000057", New String("5"c, 50), emisor, "01", "", "01", detalle, "CRC", 1D, 0D, 0D, 100D, 1500D, 1600D, 0D,
                                                          1600D, 0D, 1600D, 13D, 1613.456D, "DGT-R-48-2016", "20-02-2017 13:22:22").CreaXMLFacturaElectronica()
        Assert.Equal("1500", xml.SelectSingleNode("//*[local-name()='TotalMercanciasExentas']").InnerText)
        Assert.Equal("1613.46", xml.SelectSingleNode("//*[local-name()='TotalComprobante']").InnerText)
    End Sub

    ''' <summary>
    ''' As EnviarFacturaCR.CrearTicket and Procesa: key, ticket, signed as written, token and
    ''' reception; the reply's state and XML are read back. The sender itself stops at its first hidden string.
    ''' </summary>
    <Fact>
    Public Sub TiqueteCRFirmadoSeEnviaYSeLeeLaRespuesta()
        Assert.Throws(Of TypeInitializationException)(Function() New EnviarFacturaCR("1", False))
        Dim hacienda As New Hacienda.Servidor("http://127.0.0.1:8085/")
        hacienda.Iniciar()
        Try
            Dim consecutivo As String = CheckCodeBuilder.BuildTwentyDigitCode("1", "1", "4", "57")
            Dim clave As String = CheckCodeBuilder.BuildFiftyDigitCode("506", "15", "12", "26", "123456789", consecutivo, "1", "12345678")
            Dim firmado As XmlDocument = FirmadoComoProcesa(TiqueteCR(clave, consecutivo), New Firma())
            Assert.Equal("Signature", firmado.DocumentElement.LocalName)

            Dim token As New TokenHacienda
            token.GetTokenHacienda("usuario", "clave")
            Dim recepcion As New Recepcion With {.clave = clave, .fecha = Date.Now.ToString("s"),
                .emisor = New Emisor With {.TipoIdentificacion = "01", .numeroIdentificacion = "123456789"},
                .receptor = New Receptor With {.sinReceptor = True},
                .comprobanteXml = Funciones.EncodeStrToBase64(firmado.OuterXml)}
            Dim com As New Comunicacion
            com.EnvioDatos(token.accessToken, recepcion)
            Assert.Equal("aceptado", com.mensajeRespuesta)
            Assert.Equal(clave, com.xmlRespuesta.SelectSingleNode("//Clave").InnerText)
        Finally
            hacienda.Detener()
        End Try
    End Sub

    ''' <summary>
    ''' As EnviarFacturaCH.Procesa: the CH ticket signed as written, the seed signed and traded,
    ''' and the reception under the seed.
    ''' </summary>
    <Fact>
    Public Sub TiqueteCHFirmadoSeEnviaConLaSemillaCanjeada()
        Dim hacienda As New Hacienda.Servidor("http://127.0.0.1:8085/")
        hacienda.Iniciar()
        Try
            Dim detalle As New DataSet
            detalle.Tables.Add("dtDetalleFactura")
            Dim emisor As New EmisorCH("Tienda", "01", "76543210", "Centro", "Santiago", "Centro", "Comercio", "56", 22223333, "tienda@local.test")
            Dim clave As String = New String("7"c, 50)
            Dim tiquete = New TiqueteElectronicoCH("00100001040000000057", clave, emisor, "01", "", "01", detalle, "CLP", 1D, 0D, 0D, 100D, 0D, 100D, 0D,
                                                   100D, 0D, 100D, 19D, 119D, "1", "2026-01-01").CreaXMLFacturaElectronica()
            Dim firmado As XmlDocument = FirmadoComoProcesa(tiquete, New FirmaCH())

            Dim tk As New TokenHaciendaCH
            tk.ObtenerSemilla()
            Dim semilla As New FirmarSemillaCH
            semilla.EnviarSemilla(semilla.FirmarSemilla(tk.accessToken, Certificado, False, "1234"))
            Assert.NotEqual("", semilla.accessSeed)

            Dim recepcion As New RecepcionCH With {.clave = clave, .fecha = Date.Now.ToString("s"),
                .emisor = New EmisorCHJS With {.TipoIdentificacion = "01", .numeroIdentificacion = "76543210"},
                .receptor = New ReceptorCHJS With {.sinReceptor = True},
                .comprobanteXml = Funciones.EncodeStrToBase64(firmado.OuterXml)}
            Dim com As New ComunicacionCH
            com.EnvioDatos(tk.accessToken, recepcion)
            Assert.Equal("aceptado", com.mensajeRespuesta)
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
