Imports FacturacionElectronica
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Windows.Forms
Imports AccessKeys

Namespace FacturacionElectronica
''' <summary>
''' Turns one stored sale into a signed electronic document, sends it to a remote reception service
''' and records the outcome in the local database. The constructor opens the shared connection,
''' prepares the output folders and calls DatosFactura to load the header. Enviar then goes through
''' CrearFactura or CrearTicket. Those read the issuer, the customer (invoices only) and the detail
''' lines, build the consecutive number, security code and key through CheckCodeBuilder, and produce
''' the XML. Procesa writes, signs and transmits it, then saves the request and response files. The
''' order matters because each step fills fields (identity, credentials, totals) that the later
''' steps read.
''' </summary>
Public Class EnviarFacturaCR

    ''' <summary>
    ''' Invoice number supplied by the caller. It is concatenated into the header and detail queries
    ''' and into the update's where clause.
    ''' </summary>
    Private numeroFactura As String
    ''' <summary>
    ''' Starts from a resource value and is overwritten by CrearFactura or CrearTicket. Procesa also
    ''' uses it as the base file name for every file it writes.
    ''' </summary>
    Private consecutivo As String = StringResources.ReadString(8538)
    Private codigoSeguridad As String
    Private clave As String = StringResources.ReadString(8579)
    ''' <summary>
    ''' The initial credentials are replaced by ObtenerEmisor when its query returns a row, before
    ''' getToken reads them.
    ''' </summary>
    Private usuarioHacienda As String = StringResources.ReadString(8680)
    Private claveHacienda As String = StringResources.ReadString(8785)
    ''' <summary>
    ''' Certificate file name and PIN are set only by ObtenerEmisor. Procesa uses them to sign, so
    ''' signing depends on that call having found a row.
    ''' </summary>
    Private claveCertificadoDigital As String
    Private pinCertificado As String
    ''' <summary>
    ''' The totals below start at zero and are only ever added to, by CrearEncabezadoFactura. A
    ''' second call on the same instance would double them.
    ''' </summary>
    Private totalServGravados As Decimal
    Private totalServExentos As Decimal
    Private totalMercanciasGravadas As Decimal
    Private totalMercanciasExentas As Decimal
    Private totalGravado As Decimal
    Private totalExento As Decimal
    Private totalVenta As Decimal
    Private totalDescuentos As Decimal
    Private totalVentaNeta As Decimal
    Private totalImpuesto As Decimal
    Private totalComprobante As Decimal
    ''' <summary>
    ''' Set by DatosFactura and read by CrearEncabezadoFactura to choose how each line total is
    ''' computed.
    ''' </summary>
    Public ImpuestoIncluido As Boolean
    Private fechaFactura As Date
    Private tipoFactura As String = StringResources.ReadString(7237)
    Private condicionVenta As String = StringResources.ReadString(7237)
    Private plazoCredito As String = ""
    Private telefonoEmisor As String = StringResources.ReadString(4886)
    Private correoEmisor As String = StringResources.ReadString(4886)
    Private cedula As String = StringResources.ReadString(8826)
    Private tipoIdentificacion As String
    ''' <summary>
    ''' Becomes 0 when the header column is null. ObtenerReceptor uses it as the customer lookup
    ''' key, and Procesa treats values above 0 as having a receptor.
    ''' </summary>
    Private tipoDocumentoFiscalReceptor As Integer
    Private cedulaReceptor As String = StringResources.ReadString(7890)
    Private tipoIdentificacionReceptor As String
    ''' <summary>
    ''' Fixed once at construction from the current year and month. The month is not zero-padded, so
    ''' March gives 3, not 03.
    ''' </summary>
    Private pathFactura As String = Application.StartupPath & StringResources.ReadString(7001) & Now.Year & StringResources.ReadString(1426) & Now.Month
    Private esBoleta As Boolean = False

    ''' <summary>
    ''' Replaces the shared AppGlobals database and connection, so later queries anywhere through
    ''' AppGlobals use this connection.
    ''' </summary>
    Public Sub New(numero As String, _esboleta As Boolean)
        AppGlobals.Database = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(AppGlobals.ConfigKey)
        AppGlobals.Connection = AppGlobals.Database._conexion

        numeroFactura = numero

        esBoleta = _esboleta

        ' File.Exists returns False for a directory, so this check passes each time.
        ' CreateDirectory leaves an existing folder as it is.
        If Not System.IO.File.Exists(Application.StartupPath & StringResources.ReadString(7022)) Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & StringResources.ReadString(7022))
        End If

        If Not System.IO.File.Exists(pathFactura) Then
            My.Computer.FileSystem.CreateDirectory(pathFactura)
        End If

        ' Must run here so that ImpuestoIncluido, the receptor key, the date and tipoFactura are
        ' set before Enviar builds anything.
        DatosFactura()
    End Sub

    ''' <summary>
    ''' Reads only the first header row for numeroFactura. If there is none, every field keeps its
    ''' initial value.
    ''' </summary>
    Public Sub DatosFactura()

        Dim tipofacturax As String = StringResources.ReadString(7041)
        If esBoleta Then
            tipofacturax = StringResources.ReadString(7074)
        End If

        Dim totalImp As Double = 0
        Dim consulta As String = StringResources.ReadString(7111) & tipofacturax &
            StringResources.ReadString(7140) & numeroFactura
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            ' A null date falls back to the current time, which then flows into the security code,
            ' the key and the reception date.
            fechaFactura = IIf(IsDBNull(dr(StringResources.ReadString(379))), Date.Now, dr(StringResources.ReadString(379)))
            tipoDocumentoFiscalReceptor = IIf(IsDBNull(dr(StringResources.ReadString(7169))), 0, dr(StringResources.ReadString(7169)))
            ' Zero maps to False and any other value maps to True.
            ImpuestoIncluido = IIf(dr(StringResources.ReadString(7184)) = 0, False, True)
            totalImp = IIf(IsDBNull(dr(StringResources.ReadString(7217))), 0, dr(StringResources.ReadString(7217)))
            If Not IsDBNull(dr(StringResources.ReadString(7228))) Then
                ' Codes 1 and 2 map to distinct resources and anything else to a third. A null
                ' code leaves the initializer, which is the same resource as case 1, so null
                ' behaves like 1.
                Select Case dr(StringResources.ReadString(7228))
                    Case 1 : tipoFactura = StringResources.ReadString(7237)
                    Case 2 : tipoFactura = StringResources.ReadString(7242)
                    Case Else : tipoFactura = StringResources.ReadString(7247)
                End Select
            End If


        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Chooses the ticket path when the instance was built with the boleta flag, otherwise the
    ''' invoice path.
    ''' </summary>
    Public Sub Enviar()
        If Not esBoleta Then
            CrearFactura()
        Else
            CrearTicket()
        End If
    End Sub

    ''' <summary>
    ''' ObtenerEmisor must run before the codes are built, because it sets cedula and correoEmisor.
    ''' CrearEncabezadoFactura must run before the document constructor, because it fills the totals
    ''' passed in.
    ''' </summary>
    Public Sub CrearFactura()
        Try
            Dim Emisor As EmisorCR = ObtenerEmisor()
            Dim Receptor As ReceptorCR = ObtenerReceptor()
            Dim EncabezadoFactura As DataSet = CrearEncabezadoFactura()

            ' The third argument is the only input that differs from CrearTicket's call, so
            ' invoices and tickets get different consecutive numbers for the same invoice number.
            consecutivo = CheckCodeBuilder.BuildTwentyDigitCode(StringResources.ReadString(4886), StringResources.ReadString(4886), StringResources.ReadString(7237), numeroFactura)

            codigoSeguridad = CheckCodeBuilder.BuildThirtyFourDigitCode(telefonoEmisor, correoEmisor, StringResources.ReadString(4886), fechaFactura, numeroFactura)
            ' The key combines three formatted parts of the invoice date, the issuer cedula, the
            ' consecutive number and the security code. An empty cedula from a missing issuer row
            ' flows straight into it.
            clave = CheckCodeBuilder.BuildFiftyDigitCode(StringResources.ReadString(7300), fechaFactura.ToString(StringResources.ReadString(7307)), fechaFactura.ToString(StringResources.ReadString(7312)), fechaFactura.ToString(StringResources.ReadString(7317)), cedula, consecutivo, StringResources.ReadString(4886), codigoSeguridad)
            Dim facturaElectronica As FacturaElectronicaCR = New FacturaElectronicaCR(consecutivo, clave, Emisor, Receptor, condicionVenta, plazoCredito, tipoFactura, EncabezadoFactura, StringResources.ReadString(7252), CDec(StringResources.ReadString(7259)),
                                                                                      totalServGravados, totalServExentos, totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuesto, totalComprobante,
                                                                                      StringResources.ReadString(9588), StringResources.ReadString(9615))
            Dim facturaXML As XmlDocument = facturaElectronica.CreaXMLFacturaElectronica()
            ' Saves an extra copy under the startup path. Procesa saves again inside the dated
            ' folder.
            facturaXML.Save(Application.StartupPath & StringResources.ReadString(6717) & consecutivo & StringResources.ReadString(969))

            Procesa(facturaXML)

        Catch ex As Exception
            ' The message is shown and the exception is rethrown, so the caller still sees the
            ' failure.
            MsgBox(ex.Message)
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Unlike CrearFactura, this path does not call ObtenerReceptor, so cedulaReceptor and
    ''' tipoIdentificacionReceptor keep their field initial values when Procesa reads them.
    ''' </summary>
    Public Sub CrearTicket()

        Try
            Dim Emisor As EmisorCR = ObtenerEmisor()
            Dim EncabezadoFactura As DataSet = CrearEncabezadoFactura()

            consecutivo = CheckCodeBuilder.BuildTwentyDigitCode(StringResources.ReadString(4886), StringResources.ReadString(4886), StringResources.ReadString(7295), numeroFactura)

            codigoSeguridad = CheckCodeBuilder.BuildThirtyFourDigitCode(telefonoEmisor, correoEmisor, StringResources.ReadString(4886), fechaFactura, numeroFactura)
            clave = CheckCodeBuilder.BuildFiftyDigitCode(StringResources.ReadString(7300), fechaFactura.ToString(StringResources.ReadString(7307)), fechaFactura.ToString(StringResources.ReadString(7312)), fechaFactura.ToString(StringResources.ReadString(7317)), cedula, consecutivo, StringResources.ReadString(4886), codigoSeguridad)
            Dim Ticket = New TiqueteElectronicoCR(consecutivo, clave, Emisor, condicionVenta, plazoCredito, tipoFactura, EncabezadoFactura, StringResources.ReadString(7252), CDec(StringResources.ReadString(7259)),
                                                  totalServGravados, totalServExentos, totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuesto, totalComprobante,
                                                  StringResources.ReadString(9588), StringResources.ReadString(9615))
            Dim TicketXML As XmlDocument = Ticket.CreaXMLFacturaElectronica()

            Procesa(TicketXML)

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Writes the XML, signs it, wraps the signed content in a Recepcion, obtains a token, sends
    ''' it, saves the JSON and XML exchange next to the document, and stores a summary on the
    ''' invoice row. Every file shares the base name in consecutivo.
    ''' </summary>
    Public Sub Procesa(xmlFactura As XmlDocument)

        Dim Path As String = pathFactura & StringResources.ReadString(6717)
        Dim archivoXML As String = consecutivo

        Dim xmlDocument As XmlDocument = xmlFactura
        ' The first Save is overwritten by the XmlTextWriter below. UTF8Encoding(False) makes the
        ' final file UTF-8 without a byte-order mark.
        xmlDocument.Save(Path & archivoXML & StringResources.ReadString(969))

        Dim textWriter As XmlTextWriter = New XmlTextWriter(Path & archivoXML & StringResources.ReadString(969), New UTF8Encoding(False))
        xmlDocument.WriteTo(textWriter)
        textWriter.Close()

        xmlDocument = Nothing

        ' The certificate is looked up by file name under the startup path.
        Dim epathLlave As String = Application.StartupPath & StringResources.ReadString(6717) & claveCertificadoDigital
        Dim firmaDigital As Firma = New Firma()
        ' The signer receives the base path without extension. The signed result is then loaded
        ' from the same base name with the suffix on the next load.
        firmaDigital.FirmaXML_Xades(Path & archivoXML, epathLlave, False, pinCertificado)

        Dim xmlDocumentFirmado As XmlDocument = New XmlDocument()

        xmlDocumentFirmado.Load(Path & archivoXML & StringResources.ReadString(990))

        'Se obtienen los datos del emisor
        Dim emisor As Emisor = New Emisor() With {.numeroIdentificacion = cedula, .TipoIdentificacion = tipoIdentificacion}
        Dim receptor As Receptor = New Receptor()

        ' Only a positive receptor key attaches customer identity. Otherwise the receptor is
        ' marked as absent.
        If tipoDocumentoFiscalReceptor > 0 Then
            receptor = New Receptor With {.numeroIdentificacion = cedulaReceptor, .TipoIdentificacion = tipoIdentificacionReceptor}
        Else
            receptor.sinReceptor = True

        End If

        Dim Recepcion As Recepcion = New Recepcion()

        Recepcion.emisor = emisor
        Recepcion.receptor = receptor
        Recepcion.clave = clave
        Recepcion.fecha = fechaFactura.ToString(StringResources.ReadString(5273))
        ' The signed XML text is Base64-encoded into the payload.
        Recepcion.comprobanteXml = Funciones.EncodeStrToBase64(xmlDocumentFirmado.OuterXml)

        xmlDocumentFirmado = Nothing

        Dim token As String = ""
        ' A fresh token is requested on every send.
        token = getToken()

        Dim comunicacion As Comunicacion = New Comunicacion
        ' After EnvioDatos, the request JSON, response JSON, response XML and response message are
        ' read back from the same Comunicacion object.
        comunicacion.EnvioDatos(token, Recepcion)

        Dim jsonEnvio As String = ""
        jsonEnvio = comunicacion.jsonEnvio

        Dim jsonRespuesta As String = ""
        jsonRespuesta = comunicacion.jsonRespuesta

        Dim sw As System.IO.StreamWriter

        ' The request and response JSON are stored beside the XML with different suffixes.
        sw = New StreamWriter(Path & archivoXML & StringResources.ReadString(7322))
        sw.Write(jsonEnvio)
        sw.Close()

        sw = New StreamWriter(Path & archivoXML & StringResources.ReadString(7357))
        sw.Write(jsonRespuesta)
        sw.Close()

        '--Guarda XML de respuesta

        If Not IsNothing(comunicacion.xmlRespuesta) Then
            ' The response XML is saved when the service returned one. Otherwise an empty file
            ' with another suffix marks that none came back.
            comunicacion.xmlRespuesta.Save(Path & archivoXML & StringResources.ReadString(7400))
        Else
            sw = New System.IO.StreamWriter(Path & archivoXML & StringResources.ReadString(7425))
            sw.Write("")
            sw.Close()
        End If

        ' The summary lists the folder, consecutive number, key and response message, each
        ' followed by the same separator resource.
        Dim msgReceptorXML = StringResources.ReadString(7476)

        msgReceptorXML += StringResources.ReadString(7497) + Path + StringResources.ReadString(7512)

        msgReceptorXML += StringResources.ReadString(7515) + consecutivo + StringResources.ReadString(7512)

        msgReceptorXML += StringResources.ReadString(7530) & clave & StringResources.ReadString(7512)

        msgReceptorXML += StringResources.ReadString(6818) & comunicacion.mensajeRespuesta & StringResources.ReadString(7512)
        Dim whereFactura As String = StringResources.ReadString(7561) & numeroFactura
        ' Writes the summary to the row matching numeroFactura. The remaining arguments are fixed.
        AppGlobals.Database.Update_BD_Local(StringResources.ReadString(6869), msgReceptorXML, "", False, whereFactura, False, "", "", "", -1L)
    End Sub
    ''' <summary>
    ''' Authenticates with the credentials loaded by ObtenerEmisor. Errors are shown and rethrown,
    ''' which aborts Procesa before anything is sent.
    ''' </summary>
    Public Function getToken() As String

        Try
            Dim tkhacienda As TokenHacienda = New TokenHacienda
            tkhacienda.GetTokenHacienda(usuarioHacienda, claveHacienda)
            Return tkhacienda.accessToken

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reads the first issuer row and returns Nothing when there is none. As side effects, it sets
    ''' the issuer identity, Hacienda credentials and certificate settings that the code builders,
    ''' getToken and Procesa rely on.
    ''' </summary>
    Private Function ObtenerEmisor() As EmisorCR
        Dim empresa As EmisorCR = Nothing
        Dim consulta As String = StringResources.ReadString(6886)
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            empresa = New EmisorCR(IIf(IsDBNull(dr(StringResources.ReadString(7643))), "", dr(StringResources.ReadString(7643))), IIf(IsDBNull(dr(StringResources.ReadString(7656))), "", dr(StringResources.ReadString(7656))), IIf(IsDBNull(dr(StringResources.ReadString(7669))), "", dr(StringResources.ReadString(7669))),
                                  IIf(IsDBNull(dr(StringResources.ReadString(9654))), "", dr(StringResources.ReadString(9654))), IIf(IsDBNull(dr(StringResources.ReadString(9673))), "", dr(StringResources.ReadString(9673))), IIf(IsDBNull(dr(StringResources.ReadString(9686))), "", dr(StringResources.ReadString(9686))),
                                  IIf(IsDBNull(dr(StringResources.ReadString(9703))), "", dr(StringResources.ReadString(9703))), IIf(IsDBNull(dr(StringResources.ReadString(9245))), "", dr(StringResources.ReadString(9245))), IIf(IsDBNull(dr(StringResources.ReadString(7695))), "", dr(StringResources.ReadString(7695))),
                                  IIf(IsDBNull(dr(StringResources.ReadString(7710))), "", dr(StringResources.ReadString(7710))), IIf(IsDBNull(dr(StringResources.ReadString(7727))), "", dr(StringResources.ReadString(7727))))
            ' Reads the same column passed as the fourth EmisorCR argument. Null columns become
            ' empty strings throughout.
            correoEmisor = IIf(IsDBNull(dr(StringResources.ReadString(9654))), "", dr(StringResources.ReadString(9654)))
            cedula = IIf(IsDBNull(dr(StringResources.ReadString(7669))), "", dr(StringResources.ReadString(7669)))
            tipoIdentificacion = IIf(IsDBNull(dr(StringResources.ReadString(7656))), "", dr(StringResources.ReadString(7656)))
            usuarioHacienda = IIf(IsDBNull(dr(StringResources.ReadString(6947))), "", dr(StringResources.ReadString(6947)))
            claveHacienda = IIf(IsDBNull(dr(StringResources.ReadString(6978))), "", dr(StringResources.ReadString(6978)))
            claveCertificadoDigital = IIf(IsDBNull(dr(StringResources.ReadString(7738))), "", dr(StringResources.ReadString(7738)))
            pinCertificado = IIf(IsDBNull(dr(StringResources.ReadString(7773))), "", dr(StringResources.ReadString(7773)))
        End If
        dr.Close()
        Return empresa
    End Function

    Private Function ObtenerReceptor() As ReceptorCR
        Dim cliente As ReceptorCR = Nothing

        ' The customer is looked up by the key taken from the header.
        Dim consulta As String = StringResources.ReadString(7806) & tipoDocumentoFiscalReceptor
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            ' A null or, below, empty customer ID falls back to the same resource used as the
            ' field's initial value.
            cedulaReceptor = IIf(IsDBNull(dr(StringResources.ReadString(7883))), StringResources.ReadString(7890), dr(StringResources.ReadString(7883)))
            ' Found customers always get this identification type. The no-row fallback below uses
            ' a different resource.
            tipoIdentificacionReceptor = StringResources.ReadString(7237)
            If cedulaReceptor.Length < 1 Then
                cedulaReceptor = StringResources.ReadString(7890)
            End If
            ' Two name columns are joined with a separator and trimmed. When both are null, only
            ' the trimmed separator remains.
            Dim nombre As String = IIf(IsDBNull(dr(StringResources.ReadString(7643))), "", dr(StringResources.ReadString(7643))) & StringResources.ReadString(7911) & IIf(IsDBNull(dr(StringResources.ReadString(7914))), "", dr(StringResources.ReadString(7914)))

            cliente = New ReceptorCR(nombre.Trim(), tipoIdentificacionReceptor, cedulaReceptor, StringResources.ReadString(7300), IIf(IsDBNull(dr(StringResources.ReadString(7933))), StringResources.ReadString(7952), dr(StringResources.ReadString(7933))),
                                        IIf(IsDBNull(dr(StringResources.ReadString(7969))), StringResources.ReadString(7980), dr(StringResources.ReadString(7969))))

        Else
            ' Used when no customer row exists. All values come from resources.
            cliente = New ReceptorCR(StringResources.ReadString(7999), StringResources.ReadString(7242), StringResources.ReadString(7890), StringResources.ReadString(7300), StringResources.ReadString(7952), StringResources.ReadString(7980))
        End If
        dr.Close()
        Return cliente
    End Function

    ''' <summary>
    ''' Builds one table with eighteen columns and one row per detail record, numbered from 1. While
    ''' doing so, it accumulates the document totals into the class fields.
    ''' </summary>
    Private Function CrearEncabezadoFactura() As DataSet

        Dim consulta As String = StringResources.ReadString(8032)
        If esBoleta Then
            consulta = StringResources.ReadString(8063)
        End If

        Dim ds As New DataSet()
        Dim dt As DataTable = ds.Tables.Add(StringResources.ReadString(4481))
        dt.Columns.Add(StringResources.ReadString(4530))
        dt.Columns.Add(StringResources.ReadString(4589))
        dt.Columns.Add(StringResources.ReadString(4635))
        dt.Columns.Add(StringResources.ReadString(4781))
        dt.Columns.Add(StringResources.ReadString(4691))
        dt.Columns.Add(StringResources.ReadString(4733))
        dt.Columns.Add(StringResources.ReadString(4813))
        dt.Columns.Add(StringResources.ReadString(4863))
        dt.Columns.Add(StringResources.ReadString(5778))
        dt.Columns.Add(StringResources.ReadString(5877))
        dt.Columns.Add(StringResources.ReadString(5935))
        dt.Columns.Add(StringResources.ReadString(5971))
        dt.Columns.Add(StringResources.ReadString(6028))
        dt.Columns.Add(StringResources.ReadString(6070))
        dt.Columns.Add(StringResources.ReadString(6130))
        dt.Columns.Add(StringResources.ReadString(9266))
        dt.Columns.Add(StringResources.ReadString(9403))
        dt.Columns.Add(StringResources.ReadString(9349))

        Dim linea As Integer = 1

        Dim query As String = StringResources.ReadString(7111) & consulta &
            StringResources.ReadString(8098) & numeroFactura
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(query)
        While dr.Read()
            Dim rowCabecera = dt.NewRow()
            rowCabecera(StringResources.ReadString(4530)) = linea
            ' Each line triggers four extra queries, one for each lookup helper, all keyed by the
            ' same product column.
            rowCabecera(StringResources.ReadString(4589)) = ObtenerTipoProducto(dr(StringResources.ReadString(8137)))
            rowCabecera(StringResources.ReadString(4635)) = dr(StringResources.ReadString(8137))
            rowCabecera(StringResources.ReadString(4781)) = dr(StringResources.ReadString(8150))
            rowCabecera(StringResources.ReadString(4691)) = StringResources.ReadString(8167)
            rowCabecera(StringResources.ReadString(4733)) = dr(StringResources.ReadString(8176))
            rowCabecera(StringResources.ReadString(4813)) = dr(StringResources.ReadString(8193))
            ' Product of the two detail columns, for example 3 and 1500 give 4500.
            rowCabecera(StringResources.ReadString(4863)) = dr(StringResources.ReadString(8193)) * dr(StringResources.ReadString(8150))
            rowCabecera(StringResources.ReadString(5778)) = dr(StringResources.ReadString(8216))
            rowCabecera(StringResources.ReadString(5877)) = StringResources.ReadString(8235)
            ' The line amount less the discount column: 4500 − 500 = 4000.
            rowCabecera(StringResources.ReadString(5935)) = (dr(StringResources.ReadString(8193)) * dr(StringResources.ReadString(8150))) - dr(StringResources.ReadString(8276))
            ' Also subtracts the tax column: 4000 − 520 = 3480.
            rowCabecera(StringResources.ReadString(9349)) = (dr(StringResources.ReadString(8193)) * dr(StringResources.ReadString(8150))) - dr(StringResources.ReadString(8276)) - dr(StringResources.ReadString(8320))
            rowCabecera(StringResources.ReadString(5971)) = ObtenerCodigoImpuesto(dr(StringResources.ReadString(8137)))
            rowCabecera(StringResources.ReadString(9266)) = ObtenerCodigoCabys(dr(StringResources.ReadString(8137)))
            rowCabecera(StringResources.ReadString(9403)) = ObtenerCodigoTarifa(dr(StringResources.ReadString(8137)))
            rowCabecera(StringResources.ReadString(6028)) = dr(StringResources.ReadString(8295))
            rowCabecera(StringResources.ReadString(6070)) = dr(StringResources.ReadString(8320))
            ' IIf evaluates both branches. With tax included, the total is the product, 4500.
            ' Otherwise the tax is added: 4500 + 520 = 5020.
            rowCabecera(StringResources.ReadString(6130)) = IIf(ImpuestoIncluido, dr(StringResources.ReadString(8193)) * dr(StringResources.ReadString(8150)), (dr(StringResources.ReadString(8193)) * dr(StringResources.ReadString(8150))) + dr(StringResources.ReadString(8320)))

            ' Lines matching the resource value count as services, all others as goods. A positive
            ' value in the tested column makes the line taxed rather than exempt. The amount added
            ' comes from its own column, not from the computed product.
            If dr(StringResources.ReadString(8337)) = StringResources.ReadString(8358) Then
                If dr(StringResources.ReadString(8361)) > 0 Then
                    totalServGravados += dr(StringResources.ReadString(8386))
                Else
                    totalServExentos += dr(StringResources.ReadString(8386))
                End If
            Else
                If dr(StringResources.ReadString(8361)) > 0 Then
                    totalMercanciasGravadas += dr(StringResources.ReadString(8386))
                Else
                    totalMercanciasExentas += dr(StringResources.ReadString(8386))
                End If
            End If

            ' The discount column is the same one copied into the row above. The tax column is the
            ' one subtracted and added in the line formulas.
            totalDescuentos += dr(StringResources.ReadString(8216))
            totalImpuesto += dr(StringResources.ReadString(8320))

            dt.Rows.Add(rowCabecera)
            linea = linea + 1
        End While
        dr.Close()

        ' Example: taxed services 1000, taxed goods 2000 and exempt 500 give taxed 3000 and sale
        ' 3500. Discounts of 200 leave 3300, and tax of 390 gives 3690.
        totalGravado = totalServGravados + totalMercanciasGravadas
        totalExento = totalMercanciasExentas + totalServExentos
        totalVenta = totalGravado + totalExento
        totalVentaNeta = totalVenta - totalDescuentos
        totalComprobante = totalVentaNeta + totalImpuesto

        Return ds
    End Function

    ''' <summary>
    ''' Defaults to a resource value when there is no row or the column is null, and then keeps at
    ''' most two characters, so ABC becomes AB.
    ''' </summary>
    Public Function ObtenerTipoProducto(cod As Long) As String
        Dim tipoProducto As String = StringResources.ReadString(7295)
        Dim consulta As String = StringResources.ReadString(8399) & cod
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            tipoProducto = IIf(IsDBNull(dr(StringResources.ReadString(8512))), StringResources.ReadString(7295), dr(StringResources.ReadString(8512)))
        End If
        dr.Close()

        If tipoProducto.Length > 2 Then
            tipoProducto = tipoProducto.Substring(0, 2)
        End If

        Return tipoProducto
    End Function

    ''' <summary>
    ''' Same pattern as ObtenerTipoProducto, reading a different column with its own default, also
    ''' truncated to two characters.
    ''' </summary>
    Public Function ObtenerCodigoImpuesto(cod As Long) As String
        Dim tipoImpuesto As String = StringResources.ReadString(7237)
        Dim consulta As String = StringResources.ReadString(8399) & cod
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            tipoImpuesto = IIf(IsDBNull(dr(StringResources.ReadString(8525))), StringResources.ReadString(7237), dr(StringResources.ReadString(8525)))
        End If
        dr.Close()

        If tipoImpuesto.Length > 2 Then
            tipoImpuesto = tipoImpuesto.Substring(0, 2)
        End If

        Return tipoImpuesto
    End Function


    ''' <summary>
    ''' Same lookup and two-character truncation, with its own default resource.
    ''' </summary>
    Public Function ObtenerCodigoTarifa(cod As Long) As String
        Dim tipoTarifa As String = StringResources.ReadString(9716)
        Dim consulta As String = StringResources.ReadString(8399) & cod
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            tipoTarifa = IIf(IsDBNull(dr(StringResources.ReadString(9721))), StringResources.ReadString(9716), dr(StringResources.ReadString(9721)))
        End If
        dr.Close()

        If tipoTarifa.Length > 2 Then
            tipoTarifa = tipoTarifa.Substring(0, 2)
        End If

        Return tipoTarifa
    End Function

    ''' <summary>
    ''' Returns the code untruncated, or an empty string when there is no row or the column is null.
    ''' </summary>
    Public Function ObtenerCodigoCabys(cod As Long) As String
        Dim Cabys As String = ""
        Dim consulta As String = StringResources.ReadString(8399) & cod
        Dim dr As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(consulta)
        If dr.Read() Then
            Cabys = IIf(IsDBNull(dr(StringResources.ReadString(9734))), "", dr(StringResources.ReadString(9734)))
        End If
        dr.Close()

        Return Cabys
    End Function

End Class
End Namespace
