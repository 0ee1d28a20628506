Imports AccessKeys

Namespace FacturacionElectronica
''' <summary>
''' Builds, signs and sends one electronic invoice or ticket for the sale numbered NumeroFactura.
''' The constructor loads the sale header, and Enviar then runs the rest. The emitter, receptor and
''' detail lookups fill private fields that the code builders and Procesa read later, so they must
''' run before them. The sale totals are only ever added to, never reset, so each instance's totals
''' count every DetalleFactura call made on it.
''' </summary>
Public Class EnviarFacturaCH

    ''' <summary>
    ''' NumeroFactura is the database key given to the constructor. The consecutive, security code
    ''' and key start from fixed resource values and are replaced when a document is built.
    ''' </summary>
    Private NumeroFactura As String
    Private NumeroConsecutivo As String
    Private CodSeguridad As String
    Private Clave As String
    Private email As String
    Private emailCopia As String
    ''' <summary>
    ''' The signature file path and password are set only by ObtenerDatosEmisor. Procesa uses them
    ''' twice: to sign the document and to sign the token seed.
    ''' </summary>
    Private pathfirma As String
    Private passfirma As String

    ''' <summary>
    ''' Running totals, filled line by line in DetalleFactura. The last five are recomputed from the
    ''' others at the end of that method, and all of them are passed unchanged to the document
    ''' constructors.
    ''' </summary>
    Private _totalServGravados As Decimal
    Private _totalServExentos As Decimal
    Private _totalMercGravadas As Decimal
    Private _totalMercExentas As Decimal
    Private _totalGravado As Decimal
    Private _totalExento As Decimal
    Private _totalVenta As Decimal
    Private _totalDescuentos As Decimal
    Private _totalVentaNeta As Decimal
    Private _totalImpuesto As Decimal
    Private _totalComprobante As Decimal
    ''' <summary>
    ''' Set from the sale header in DatosFactura. DetalleFactura uses it to decide whether a line's
    ''' tax is added to its total.
    ''' </summary>
    Public ImpuestoIncluido As Boolean

    ''' <summary>
    ''' Becomes the current time when the header column is null. If no header row is found, it keeps
    ''' DateTime's default value. It feeds the security code, the key and the reception date.
    ''' </summary>
    Private FechaEmision As DateTime
    Private TipoDocReferencia As String
    Private TipoDocumento As String
    Private sec As String
    Private telefono As String
    Private fax As String
    Private _Emisor_numero_identificacion As String
    Private _Emisor_tipo_identificacion_cod As String
    ''' <summary>
    ''' Zero when the header value is null or no header row exists. Procesa treats only positive
    ''' values on an invoice as having a receptor.
    ''' </summary>
    Private IdCliente As Integer
    Private _Receptor_numero_identificacion As String
    Private _Receptor_tipo_identificacion_cod As String
    ''' <summary>
    ''' The per-month output folder. Procesa writes every file it produces under it.
    ''' </summary>
    Private rutaXmlFirmado As String
    ''' <summary>
    ''' Chooses the header and detail tables, and whether Enviar takes the invoice or the ticket
    ''' path.
    ''' </summary>
    Private esTicket As Boolean

    ''' <summary>
    ''' Sets the defaults, opens the database into the shared AppGlobals fields, makes sure the
    ''' output folders exist and loads the sale header. The database must therefore be reachable
    ''' when the object is created, not only when Enviar is called.
    ''' </summary>
    Public Sub New(numero As String, _esboleta As Boolean)
        NumeroConsecutivo = StringResources.ReadString(8538)
        Clave = StringResources.ReadString(8579)
        email = StringResources.ReadString(8680)
        emailCopia = StringResources.ReadString(8785)
        TipoDocReferencia = StringResources.ReadString(7237)
        TipoDocumento = StringResources.ReadString(7237)
        sec = ""
        telefono = StringResources.ReadString(4886)
        fax = StringResources.ReadString(4886)
        _Emisor_numero_identificacion = StringResources.ReadString(8826)
        _Receptor_numero_identificacion = StringResources.ReadString(7890)
        ' Built from the clock at construction time, not from the emission date. Month numbers are
        ' not padded, so month 3 appends "3" rather than "03".
        rutaXmlFirmado = System.Windows.Forms.Application.StartupPath + StringResources.ReadString(7001) + CStr(Now.Year) + StringResources.ReadString(1426) + CStr(Now.Month)
        esTicket = False

        ' Every query in this class goes through AppGlobals.Database, so this call replaces
        ' whatever connection the globals held before.
        AppGlobals.Database = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(AppGlobals.ConfigKey)
        AppGlobals.Connection = AppGlobals.Database._conexion
        NumeroFactura = numero
        ' Assigned after the defaults above, so the caller's flag wins over the False set earlier.
        esTicket = _esboleta
        ' My.Computer.FileSystem.CreateDirectory also creates missing parent folders and does not
        ' fail when the folder already exists.
        If Not System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + StringResources.ReadString(7022)) Then
            My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath + StringResources.ReadString(7022))
        End If
        If Not System.IO.File.Exists(rutaXmlFirmado) Then
            My.Computer.FileSystem.CreateDirectory(rutaXmlFirmado)
        End If
        ' Runs last because it needs both the connection and esTicket set above.
        DatosFactura()
    End Sub

    ''' <summary>
    ''' Reads only the first header row matching NumeroFactura, from the ticket or invoice table.
    ''' When no row matches, FechaEmision, IdCliente, ImpuestoIncluido and TipoDocReferencia keep
    ''' their earlier values.
    ''' </summary>
    Sub DatosFactura()
        Dim nomTabla As String = StringResources.ReadString(7041)
        If esTicket = True Then
            nomTabla = StringResources.ReadString(7074)
        End If
        Dim totalVenta As Double = 0
        ' NumeroFactura is appended as text directly after the fixed SQL fragment.
        Dim sql2 As String = StringResources.ReadString(7111) & nomTabla & StringResources.ReadString(7140) & NumeroFactura
        Dim recordEnc As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql2)
        If recordEnc.Read Then
            FechaEmision = IIf(IsDBNull(recordEnc(StringResources.ReadString(379))) = True, Date.Now, recordEnc(StringResources.ReadString(379)))
            IdCliente = IIf(IsDBNull(recordEnc(StringResources.ReadString(7169))) = True, 0, recordEnc(StringResources.ReadString(7169)))
            ' Any nonzero value gives True. For example, 1 yields True and 0 yields False. This
            ' column is not checked for null, unlike the ones around it.
            ImpuestoIncluido = IIf(recordEnc(StringResources.ReadString(7184)) = 0, False, True)
            totalVenta = IIf(IsDBNull(recordEnc(StringResources.ReadString(7217))) = True, 0, recordEnc(StringResources.ReadString(7217)))
            ' A null value leaves the constructor default in place. The value 1 and the value 2
            ' each map to their own code, and any other value, such as 5, gets the third code.
            If Not IsDBNull(recordEnc(StringResources.ReadString(7228))) Then
                Select Case recordEnc(StringResources.ReadString(7228))
                    Case 1
                        TipoDocReferencia = StringResources.ReadString(7237)
                    Case 2
                        TipoDocReferencia = StringResources.ReadString(7242)
                    Case Else
                        TipoDocReferencia = StringResources.ReadString(7247)
                End Select
            End If
        End If
        recordEnc.Close()
    End Sub

    ''' <summary>
    ''' The single entry point after construction. Both branches end in Procesa, which signs and
    ''' sends the document.
    ''' </summary>
    Sub Enviar()
        If (esTicket = False) Then
            CrearFactura()
        Else
            CrearTicket()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. ObtenerDatosEmisor sets fax and the emitter id that the code builders
    ''' read. ObtenerDatosReceptor sets the receptor fields that Procesa sends. DetalleFactura fills
    ''' the totals before they are passed to FacturaElectronicaCH.
    ''' </summary>
    Sub CrearFactura()
        Dim emisor As EmisorCH = ObtenerDatosEmisor()
        Dim receptor As ReceptorCH = ObtenerDatosReceptor()
        Dim dsFacturaElectronica As DataSet = DetalleFactura()

        ' The third argument is the only input that differs from the ticket path. Everything else
        ' in the consecutive comes from fixed values and NumeroFactura.
        NumeroConsecutivo = CheckCodeBuilder.BuildTwentyDigitCode(StringResources.ReadString(4886), StringResources.ReadString(4886), StringResources.ReadString(7237), NumeroFactura)
        ' telefono is never changed after the constructor, so only fax, the date and the number
        ' vary between documents here.
        CodSeguridad = CheckCodeBuilder.BuildThirtyFourDigitCode(telefono, fax, StringResources.ReadString(4886), FechaEmision, NumeroFactura)

        ' The key embeds the consecutive and the security code, so both must be computed first.
        ' The three date formats split FechaEmision into separate parts.
        Clave = CheckCodeBuilder.BuildFiftyDigitCode(StringResources.ReadString(7300), FechaEmision.ToString(StringResources.ReadString(7307)), FechaEmision.ToString(StringResources.ReadString(7312)), _
                                                      FechaEmision.ToString(StringResources.ReadString(7317)), _Emisor_numero_identificacion, _
                                                      NumeroConsecutivo, StringResources.ReadString(4886), CodSeguridad)
        Dim classFactura As FacturaElectronicaCH =
        New FacturaElectronicaCH(NumeroConsecutivo, Clave, emisor, receptor,
                               TipoDocumento, sec, TipoDocReferencia, dsFacturaElectronica,
                               StringResources.ReadString(7252), CDec(StringResources.ReadString(7259)), _totalServGravados, _totalServExentos, _totalMercGravadas,
                               _totalMercExentas, _totalGravado, _totalExento, _totalVenta,
                               _totalDescuentos, _totalVentaNeta, _totalImpuesto, _totalComprobante, StringResources.ReadString(1423), StringResources.ReadString(7274))
        Dim xmlfactura As System.Xml.XmlDocument = classFactura.CreaXMLFacturaElectronica
        ' Saves the unsigned invoice under a folder of the startup path, separate from the
        ' per-month folder. The ticket path does not make this copy.
        xmlfactura.Save(System.Windows.Forms.Application.StartupPath + StringResources.ReadString(6717) + NumeroConsecutivo + StringResources.ReadString(969))
        Procesa(xmlfactura)

    End Sub

    ''' <summary>
    ''' Skips the receptor lookup, so the receptor fields keep their constructor values and Procesa
    ''' sends the document without a receptor. Any error is shown in a message box and then
    ''' rethrown, so the caller still sees it.
    ''' </summary>
    Sub CrearTicket()
        Try
            Dim emisor As EmisorCH = ObtenerDatosEmisor()
            Dim dsFacturaElectronica As DataSet = DetalleFactura()

            NumeroConsecutivo = CheckCodeBuilder.BuildTwentyDigitCode(StringResources.ReadString(4886), StringResources.ReadString(4886), StringResources.ReadString(7295), NumeroFactura)
            CodSeguridad = CheckCodeBuilder.BuildThirtyFourDigitCode(telefono, fax, StringResources.ReadString(4886), FechaEmision, NumeroFactura)

            Clave = CheckCodeBuilder.BuildFiftyDigitCode(StringResources.ReadString(7300), FechaEmision.ToString(StringResources.ReadString(7307)), FechaEmision.ToString(StringResources.ReadString(7312)), _
                                                          FechaEmision.ToString(StringResources.ReadString(7317)), _Emisor_numero_identificacion, _
                                                          NumeroConsecutivo, StringResources.ReadString(4886), CodSeguridad)

            Dim classTicket As New TiqueteElectronicoCH(NumeroConsecutivo, Clave, emisor,
                                                        TipoDocumento, sec, TipoDocReferencia,
                                                        dsFacturaElectronica, StringResources.ReadString(7252),
                                                        CDec(StringResources.ReadString(7259)), _totalServGravados, _totalServExentos, _totalMercGravadas,
                                                        _totalMercExentas, _totalGravado, _totalExento, _totalVenta,
                                                        _totalDescuentos, _totalVentaNeta, _totalImpuesto, _totalComprobante, StringResources.ReadString(1423), StringResources.ReadString(7274))

            Dim xmlFactura As System.Xml.XmlDocument = classTicket.CreaXMLFacturaElectronica
            Procesa(xmlFactura)

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Saves the XML and signs it, then reloads the signed file. It builds the reception object,
    ''' gets a token, signs and sends the seed, and sends the document. Finally it stores the
    ''' request, the response and a summary message. Every file shares the consecutive as its base
    ''' name in the per-month folder.
    ''' </summary>
    Sub Procesa(ByVal xmlFactura As System.Xml.XmlDocument)
        Dim rutaDestino As String = rutaXmlFirmado + StringResources.ReadString(6717)
        Dim nombreXmlFactura As String = NumeroConsecutivo
        Dim xHacienda As System.Xml.XmlDocument = xmlFactura
        xHacienda.Save(rutaDestino + nombreXmlFactura + StringResources.ReadString(969))
        ' The writer recreates the same file as UTF-8 without a byte-order mark, replacing what
        ' Save wrote just before.
        Dim writer As New System.Xml.XmlTextWriter(rutaDestino + nombreXmlFactura + StringResources.ReadString(969), New System.Text.UTF8Encoding(False))
        xHacienda.WriteTo(writer)
        writer.Close()
        xHacienda = Nothing
        ' pathfirma is relative to a folder under the startup path. If no emitter row was found it
        ' is Nothing, and the path ends at that folder.
        Dim rutaFirmaDigital As String = System.Windows.Forms.Application.StartupPath + StringResources.ReadString(6717) + pathfirma
        '%%%%%%CREA ARCHIVO XML FIRMADO
        Dim FirmarXML As New FirmaCH
        ' The signer is given the base name without an extension. The signed file is then loaded
        ' from that base name plus a different suffix, so the signer's output name has to match.
        FirmarXML.FirmaXML_Xades(rutaDestino + nombreXmlFactura, rutaFirmaDigital, False, passfirma)
        '%%%%%%%CARGA ARCHIVO XML FIRMADO
        Dim XMLFirmado As New System.Xml.XmlDocument
        XMLFirmado.Load(rutaDestino + nombreXmlFactura + StringResources.ReadString(990))
        Dim objEmisor As EmisorCHJS = New EmisorCHJS
        objEmisor.numeroIdentificacion = _Emisor_numero_identificacion
        objEmisor.TipoIdentificacion = _Emisor_tipo_identificacion_cod
        Dim objReceptor As ReceptorCHJS = New ReceptorCHJS
        ' Only an invoice with a positive client id sends receptor data. For example, an invoice
        ' with IdCliente 0 is sent with sinReceptor set, even though its XML contains the fallback
        ' receptor.
        If (IdCliente > 0 AndAlso Not esTicket) Then
            objReceptor = New ReceptorCHJS
            objReceptor.numeroIdentificacion = _Receptor_numero_identificacion
            objReceptor.TipoIdentificacion = _Receptor_tipo_identificacion_cod
        Else
            objReceptor.sinReceptor = True
        End If
        Dim objRecepcion As New RecepcionCH
        objRecepcion.emisor = objEmisor
        objRecepcion.receptor = objReceptor
        objRecepcion.clave = Clave
        objRecepcion.fecha = FechaEmision.ToString(StringResources.ReadString(5273))
        ' The whole signed document travels base64-encoded inside the reception object.
        objRecepcion.comprobanteXml = Funciones.EncodeStrToBase64(XMLFirmado.OuterXml)
        XMLFirmado = Nothing
        Dim token As String = ""
        token = getToken()
        Dim firmaSeed As New FirmarSemillaCH()
        ' The seed is signed with the same certificate and password as the document, and it is
        ' sent before the document itself.
        Dim seedFirmado As String = firmaSeed.FirmarSemilla(token, rutaFirmaDigital, False, passfirma)
        firmaSeed.EnviarSemilla(seedFirmado)
        Dim envioFactura As New ComunicacionCH
        ' After this call, the request JSON, the response JSON, the response XML and the response
        ' message are read from the same object.
        envioFactura.EnvioDatos(token, objRecepcion)
        Dim strJsonRecepcion As String = ""
        strJsonRecepcion = envioFactura.jsonEnvio
        Dim strJsonRespuesta As String = ""
        strJsonRespuesta = envioFactura.jsonRespuesta
        ' StreamWriter overwrites any file already at this path, so resending the same consecutive
        ' replaces the earlier request and response files.
        Dim archivo As New System.IO.StreamWriter(rutaDestino + nombreXmlFactura + StringResources.ReadString(7322))
        archivo.Write(strJsonRecepcion)
        archivo.Close()
        archivo = New System.IO.StreamWriter(rutaDestino + nombreXmlFactura + StringResources.ReadString(7357))
        archivo.Write(strJsonRespuesta)
        archivo.Close()
        ' When there is no response XML, an empty file with another suffix is written instead, so
        ' each send leaves one of the two files.
        If (Not IsNothing(envioFactura.xmlRespuesta)) Then
            envioFactura.xmlRespuesta.Save(rutaDestino + nombreXmlFactura + StringResources.ReadString(7400))
        Else
            archivo = New System.IO.StreamWriter(rutaDestino + nombreXmlFactura + StringResources.ReadString(7425))
            archivo.Write("")
            archivo.Close()
        End If
        ' The summary joins fixed labels with the folder, consecutive, key and response message,
        ' each followed by the same separator.
        Dim sMensajeEnvio As String = StringResources.ReadString(7476)
        sMensajeEnvio = sMensajeEnvio & StringResources.ReadString(7497) & rutaDestino & StringResources.ReadString(7512)
        sMensajeEnvio = sMensajeEnvio & StringResources.ReadString(7515) & NumeroConsecutivo & StringResources.ReadString(7512)
        sMensajeEnvio = sMensajeEnvio & StringResources.ReadString(7530) & Clave & StringResources.ReadString(7512)
        sMensajeEnvio = sMensajeEnvio & StringResources.ReadString(6818) & envioFactura.mensajeRespuesta & StringResources.ReadString(7512)
        Dim sqlUpX As String = StringResources.ReadString(7561) & NumeroFactura
        ' Stores the summary through Update_BD_Local. The update SQL ends with NumeroFactura, so
        ' only that sale's record is targeted.
        AppGlobals.Database.Update_BD_Local(StringResources.ReadString(6869), sMensajeEnvio, "", False, sqlUpX, False, "", "", "", -1)
    End Sub

    ''' <summary>
    ''' Each call requests a new token. Errors are shown and then rethrown, which stops Procesa
    ''' before anything is sent.
    ''' </summary>
    Public Function getToken() As String
        Try
            Dim tokenCH As New TokenHaciendaCH
            tokenCH.ObtenerSemilla()
            Return tokenCH.accessToken
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Reads the first row of a fixed query. Null text columns become "" and the one numeric column
    ''' becomes 0. Besides returning the emitter, it sets fax, the emitter id and type, the e-mails
    ''' and the signature path and password. With no row it returns Nothing and those fields keep
    ''' their earlier values.
    ''' </summary>
    Private Function ObtenerDatosEmisor() As EmisorCH
        Dim _EmisorCH As EmisorCH = Nothing
        Dim sql As String = StringResources.ReadString(7590)
        Dim record As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)

        If record.Read Then
            _EmisorCH = New EmisorCH(IIf(IsDBNull(record(StringResources.ReadString(7643))), "", record(StringResources.ReadString(7643))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7656))), "", record(StringResources.ReadString(7656))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7669))), "", record(StringResources.ReadString(7669))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(4193))), "", record(StringResources.ReadString(4193))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(4233))), "", record(StringResources.ReadString(4233))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(4212))), "", record(StringResources.ReadString(4212))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7686))), "", record(StringResources.ReadString(7686))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7695))), "", record(StringResources.ReadString(7695))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7710))), 0, record(StringResources.ReadString(7710))), _
                                   IIf(IsDBNull(record(StringResources.ReadString(7727))), "", record(StringResources.ReadString(7727))))

            ' fax comes from the same column as the fourth EmisorCH argument.
            fax = IIf(IsDBNull(record(StringResources.ReadString(4193))), "", record(StringResources.ReadString(4193)))
            _Emisor_numero_identificacion = IIf(IsDBNull(record(StringResources.ReadString(7669))), "", record(StringResources.ReadString(7669)))
            _Emisor_tipo_identificacion_cod = IIf(IsDBNull(record(StringResources.ReadString(7656))), "", record(StringResources.ReadString(7656)))
            email = IIf(IsDBNull(record(StringResources.ReadString(6947))), "", record(StringResources.ReadString(6947)))
            emailCopia = IIf(IsDBNull(record(StringResources.ReadString(6978))), "", record(StringResources.ReadString(6978)))
            pathfirma = IIf(IsDBNull(record(StringResources.ReadString(7738))), "", record(StringResources.ReadString(7738)))
            passfirma = IIf(IsDBNull(record(StringResources.ReadString(7773))), "", record(StringResources.ReadString(7773)))
        End If
        record.Close()
        Return _EmisorCH
    End Function

    ''' <summary>
    ''' Looks up the client by IdCliente. When no row matches, it builds a receptor from fixed
    ''' values and leaves the receptor id at its default and the receptor type unset.
    ''' </summary>
    Private Function ObtenerDatosReceptor() As ReceptorCH
        Dim _ReceptorCH As ReceptorCH = Nothing
        Dim sql As String = StringResources.ReadString(7806) & IdCliente
        Dim recorC As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If recorC.Read Then
            ' Both a null value and an empty value end as the default id. For example, "" has
            ' length 0 and is replaced two lines below.
            _Receptor_numero_identificacion = IIf(IsDBNull(recorC(StringResources.ReadString(7883))) = True, StringResources.ReadString(7890), recorC(StringResources.ReadString(7883)))
            _Receptor_tipo_identificacion_cod = StringResources.ReadString(7237)
            If _Receptor_numero_identificacion.Length < 1 Then
                _Receptor_numero_identificacion = StringResources.ReadString(7890)
            End If
            ' The two name parts are joined with a separator and then trimmed. When both parts are
            ' null, only the trimmed separator remains.
            Dim _Receptor_nombre1 As String = IIf(IsDBNull(recorC(StringResources.ReadString(7643))) = True, "", recorC(StringResources.ReadString(7643))) & StringResources.ReadString(7911) & IIf(IsDBNull(recorC(StringResources.ReadString(7914))) = True, "", recorC(StringResources.ReadString(7914)))
            _ReceptorCH = New ReceptorCH(_Receptor_nombre1.Trim, _Receptor_tipo_identificacion_cod, _Receptor_numero_identificacion, _
                            StringResources.ReadString(7300), IIf(IsDBNull(recorC(StringResources.ReadString(7933))) = True, StringResources.ReadString(7952), recorC(StringResources.ReadString(7933))), _
                            IIf(IsDBNull(recorC(StringResources.ReadString(7969))) = True, StringResources.ReadString(7980), recorC(StringResources.ReadString(7969))))
        Else
            _ReceptorCH = New ReceptorCH(StringResources.ReadString(7999), StringResources.ReadString(7242), StringResources.ReadString(7890), _
                                       StringResources.ReadString(7300), StringResources.ReadString(7952), StringResources.ReadString(7980))
        End If
        recorC.Close()
        Return _ReceptorCH
    End Function

    ''' <summary>
    ''' Builds one table of fifteen untyped columns, so each value is stored as text, with one row
    ''' per detail line of the sale. While reading, it adds each line's amounts into the running
    ''' totals.
    ''' </summary>
    Private Function DetalleFactura() As DataSet

        Dim nomTabla As String = StringResources.ReadString(8032)
        If esTicket = True Then
            nomTabla = StringResources.ReadString(8063)
        End If
        Dim dsdetallefactura As New DataSet()
        Dim dtdetallefactura As DataTable = dsdetallefactura.Tables.Add(StringResources.ReadString(4481))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4530))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4589))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4635))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4781))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4691))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4733))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4813))
        dtdetallefactura.Columns.Add(StringResources.ReadString(4863))
        dtdetallefactura.Columns.Add(StringResources.ReadString(5778))
        dtdetallefactura.Columns.Add(StringResources.ReadString(5877))
        dtdetallefactura.Columns.Add(StringResources.ReadString(5935))
        dtdetallefactura.Columns.Add(StringResources.ReadString(5971))
        dtdetallefactura.Columns.Add(StringResources.ReadString(6028))
        dtdetallefactura.Columns.Add(StringResources.ReadString(6070))
        dtdetallefactura.Columns.Add(StringResources.ReadString(6130))

        'CALCULO DE IMPUESTOS
        Dim indLinea As Integer = 1
        Dim sql As String = StringResources.ReadString(7111) & nomTabla & StringResources.ReadString(8098) & NumeroFactura
        Dim recordDet As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        Dim drdetallefactura As DataRow
        Do While recordDet.Read

            drdetallefactura = dtdetallefactura.NewRow()
            drdetallefactura(StringResources.ReadString(4530)) = indLinea
            ' Each line triggers two more queries on the same product code, one for the product
            ' type and one for the tax code.
            drdetallefactura(StringResources.ReadString(4589)) = ObtenerTipoProducto(CLng(recordDet(StringResources.ReadString(8137))))
            drdetallefactura(StringResources.ReadString(4635)) = recordDet(StringResources.ReadString(8137))
            drdetallefactura(StringResources.ReadString(4781)) = recordDet(StringResources.ReadString(8150))
            drdetallefactura(StringResources.ReadString(4691)) = StringResources.ReadString(8167)
            drdetallefactura(StringResources.ReadString(4733)) = recordDet(StringResources.ReadString(8176))
            drdetallefactura(StringResources.ReadString(4813)) = recordDet(StringResources.ReadString(8193))
            ' The product of the two detail columns. For example, 3 and 1500 give 4500.
            drdetallefactura(StringResources.ReadString(4863)) = recordDet(StringResources.ReadString(8193)) * recordDet(StringResources.ReadString(8150))
            drdetallefactura(StringResources.ReadString(5778)) = recordDet(StringResources.ReadString(8216))
            drdetallefactura(StringResources.ReadString(5877)) = StringResources.ReadString(8235)
            ' The same product minus a third column. For example, 4500 minus 500 gives 4000.
            drdetallefactura(StringResources.ReadString(5935)) = (recordDet(StringResources.ReadString(8193)) * recordDet(StringResources.ReadString(8150))) - recordDet(StringResources.ReadString(8276))
            drdetallefactura(StringResources.ReadString(5971)) = ObtenerCodigoImpuesto(CLng(recordDet(StringResources.ReadString(8137))))
            drdetallefactura(StringResources.ReadString(6028)) = recordDet(StringResources.ReadString(8295))
            drdetallefactura(StringResources.ReadString(6070)) = recordDet(StringResources.ReadString(8320))
            ' With tax included, the line total is just the product. Otherwise the tax column is
            ' added, so 4500 plus 520 gives 5020.
            drdetallefactura(StringResources.ReadString(6130)) = IIf(ImpuestoIncluido, recordDet(StringResources.ReadString(8193)) * recordDet(StringResources.ReadString(8150)), (recordDet(StringResources.ReadString(8193)) * recordDet(StringResources.ReadString(8150))) + recordDet(StringResources.ReadString(8320)))

            ' Rows whose column matches the fixed value count as services, and all others as
            ' merchandise. Within each group, a positive value in the second column means taxed,
            ' and zero or less means exempt. The amount added comes from its own column, not from
            ' the product computed above.
            If recordDet(StringResources.ReadString(8337)) = StringResources.ReadString(8358) Then
                If recordDet(StringResources.ReadString(8361)) > 0 Then
                    _totalServGravados += recordDet(StringResources.ReadString(8386))
                Else
                    _totalServExentos += recordDet(StringResources.ReadString(8386))
                End If
            Else
                If recordDet(StringResources.ReadString(8361)) > 0 Then
                    _totalMercGravadas += recordDet(StringResources.ReadString(8386))
                Else
                    _totalMercExentas += recordDet(StringResources.ReadString(8386))
                End If
            End If
            _totalDescuentos += recordDet(StringResources.ReadString(8216))
            _totalImpuesto += recordDet(StringResources.ReadString(8320))

            dtdetallefactura.Rows.Add(drdetallefactura)

            indLinea = indLinea + 1
        Loop
        recordDet.Close()
        ' For example, taxed services of 1000, taxed merchandise of 2000 and exempt amounts of 500
        ' give 3000 taxed and 3500 total. Discounts of 200 leave 3300 net, and tax of 390 makes
        ' 3690 for the document.
        _totalGravado = _totalServGravados + _totalMercGravadas
        _totalExento = _totalMercExentas + _totalServExentos
        _totalVenta = _totalGravado + _totalExento
        _totalVentaNeta = _totalVenta - _totalDescuentos
        _totalComprobante = _totalVentaNeta + _totalImpuesto
        Return dsdetallefactura
    End Function

    ''' <summary>
    ''' Returns the fallback type when the product is missing or its column is null, and cuts any
    ''' longer value to two characters, so "ABC" becomes "AB".
    ''' </summary>
    Public Function ObtenerTipoProducto(cod As Long) As String
        Dim tipoProd As String = StringResources.ReadString(7295)
        Dim sql As String = StringResources.ReadString(8399) & CStr(cod)
        Dim record As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If record.Read Then
            tipoProd = IIf(IsDBNull(record(StringResources.ReadString(8512))) = True, StringResources.ReadString(7295), record(StringResources.ReadString(8512)))
        End If
        record.Close()
        If tipoProd.Length > 2 Then
            tipoProd = tipoProd.Substring(0, 2)
        End If
        Return tipoProd
    End Function

    ''' <summary>
    ''' Runs the same product query as ObtenerTipoProducto but reads the tax column. It has the same
    ''' fallback and the same two-character cut.
    ''' </summary>
    Public Function ObtenerCodigoImpuesto(cod As Long) As String
        Dim impCod As String = StringResources.ReadString(7237)
        Dim sql As String = StringResources.ReadString(8399) & CStr(cod)
        Dim record As DataTableReader = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If record.Read Then
            impCod = IIf(IsDBNull(record(StringResources.ReadString(8525))) = True, StringResources.ReadString(7237), record(StringResources.ReadString(8525)))
        End If
        record.Close()
        If impCod.Length > 2 Then
            impCod = impCod.Substring(0, 2)
        End If
        Return impCod
    End Function

End Class
End Namespace
