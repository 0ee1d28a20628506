Imports System.IO
Imports System.Xml
Imports AccessKeys


Namespace FacturacionElectronica
Public Class EnviarFacturaEC

    ''' <summary>
    ''' Invoice number passed to the constructor; it is appended to the header, lines and update
    ''' queries to pick out the document.
    ''' </summary>
    Private numeroF As String
    ''' <summary>
    ''' Starts as a resource default. CrearFactura and CrearTicket replace it with the value from
    ''' AccessKeyBuilder, and Procesa then uses it as the base file name for the saved and signed
    ''' XML.
    ''' </summary>
    Private clave As String
    Private token As String
    Private consecutivo As String
    Private usuarioHacienda As String
    Private contrasenaHacienda As String
    ''' <summary>
    ''' Certificate file name and its PIN. Both stay unset until EncuentraEmisor reads them, and
    ''' Procesa needs them to sign.
    ''' </summary>
    Private certificadoP12 As String
    Private pinP12 As String
    ''' <summary>
    ''' Running totals. Each is zero for a new instance, GeneraLineas only adds to them, and they
    ''' are passed straight into the invoice or ticket constructor.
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
    Private totalImpuestos As Decimal
    Private totalComprobante As Decimal
    ''' <summary>
    ''' Filled by DatosFactura from the header row. GeneraLineas reads it to decide whether the line
    ''' tax is added to the line total.
    ''' </summary>
    Public ImpuestoIncluido As Boolean
    Private fechaFactura As DateTime
    Private condicionVenta As String
    Private tipoDocPersona As String
    Private IDPersonaHacienda As String
    Private aliasPersona As String
    Private pinPersonaHacienda As String
    Private emailPersonaFact As String
    Private NombreRZ As String
    Private numFacturaEC As Integer
    Private NumID As String
    Private TipoID As String
    ''' <summary>
    ''' Folder for the XML to be signed, under the startup path with the current year and month
    ''' appended. Now.Month is not zero-padded, so March adds 3.
    ''' </summary>
    Private pathxmlfirmado As String

    Private esBoleta As Boolean

    ''' <summary>
    ''' Sets the defaults, opens the shared connection in AppGlobals, creates the output folders,
    ''' then loads the header. The connection must be opened before DatosFactura runs, because every
    ''' query in this class goes through AppGlobals.Database.
    ''' </summary>
    Public Sub New(ByVal numero As String, _esboleta As Boolean)

        clave = StringResources.ReadString(8538)
        consecutivo = StringResources.ReadString(8579)
        usuarioHacienda = StringResources.ReadString(8680)
        contrasenaHacienda = StringResources.ReadString(8785)
        condicionVenta = StringResources.ReadString(7237)
        tipoDocPersona = StringResources.ReadString(7237)
        IDPersonaHacienda = ""
        aliasPersona = StringResources.ReadString(4886)
        pinPersonaHacienda = StringResources.ReadString(4886)
        emailPersonaFact = StringResources.ReadString(8826)
        NumID = StringResources.ReadString(7890)
        pathxmlfirmado = Application.StartupPath & StringResources.ReadString(7001) & Now.Year & StringResources.ReadString(1426) & Now.Month
        ' Cleared here but replaced by the constructor argument a few lines below.
        esBoleta = False


        ' The connection is stored in AppGlobals, not in this instance, so every other user of
        ' AppGlobals.Database shares it.
        AppGlobals.Database = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(AppGlobals.ConfigKey)
        AppGlobals.Connection = AppGlobals.Database._conexion
        numeroF = numero
        esBoleta = _esboleta
        If Not File.Exists(Application.StartupPath & StringResources.ReadString(7022)) Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & StringResources.ReadString(7022))
        End If

        If Not File.Exists(pathxmlfirmado) Then
            My.Computer.FileSystem.CreateDirectory(pathxmlfirmado)
        End If
        ' Loads the date, the internal number and the tax flag now, so EncuentraReceptor and
        ' GeneraLineas can rely on them later.
        DatosFactura()
    End Sub


    ''' <summary>
    ''' Reads the header row, using a different resource prefix when esBoleta is set. If no row is
    ''' found, the fields keep their defaults: the date stays unset and numFacturaEC stays 0.
    ''' </summary>
    Public Sub DatosFactura()

        Dim tipoDocValor As String = StringResources.ReadString(7041)
        If esBoleta = True Then
            tipoDocValor = StringResources.ReadString(7074)
        End If
        Dim difUSDCRC As Double = 0
        Dim sql As String = StringResources.ReadString(7111) & tipoDocValor & StringResources.ReadString(7140) & numeroF
        Dim ds As DataTableReader
        ds = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If ds.Read Then
            fechaFactura = IIf(IsDBNull(ds(StringResources.ReadString(379))), Date.Now, ds(StringResources.ReadString(379)))
            numFacturaEC = IIf(IsDBNull(ds(StringResources.ReadString(7169))), 0, ds(StringResources.ReadString(7169)))
            ' Any non-zero value means tax is included and zero means it is not. Unlike the
            ' neighbouring lines, this one has no DBNull check.
            ImpuestoIncluido = IIf(ds(StringResources.ReadString(7184)) = 0, False, True)
            ' difUSDCRC is read here but not used anywhere else in this method.
            difUSDCRC = IIf(IsDBNull(ds(StringResources.ReadString(7217))), 0, ds(StringResources.ReadString(7217)))
            If Not IsDBNull(ds(StringResources.ReadString(7228))) Then
                ' Maps 1 and 2 to their own resource values and every other code to a third one.
                ' If the column is DBNull, the constructor default applies, and that default is
                ' the same resource as case 1.
                Select Case ds(StringResources.ReadString(7228))
                    Case 1
                        condicionVenta = StringResources.ReadString(7237)
                    Case 2
                        condicionVenta = StringResources.ReadString(7242)
                    Case Else
                        condicionVenta = StringResources.ReadString(7247)
                End Select
            End If

        End If
        ds.Close()

    End Sub


    ''' <summary>
    ''' Picks the output type from esBoleta: a full invoice with a receptor, or a ticket without
    ''' one.
    ''' </summary>
    Public Sub Enviar()
        If esBoleta = False Then

            CrearFactura()
        Else
            CrearTicket()
        End If
    End Sub


    ''' <summary>
    ''' EncuentraEmisor must run before Procesa, because it fills certificadoP12 and pinP12.
    ''' GeneraLineas must run before the constructor call, because it computes the totals that
    ''' constructor receives.
    ''' </summary>
    Public Sub CrearFactura()
        Dim emisor As EmisorEC
        Dim receptor As ReceptorEC
        Dim dtlin As DataSet

        emisor = EncuentraEmisor()

        receptor = EncuentraReceptor()

        dtlin = GeneraLineas()

        ' The key is built from the emitter's identification, two fixed resource values, the
        ' invoice number and the invoice date formatted with a resource pattern. Procesa later
        ' uses it as the file name, so it must be set before Procesa runs.
        clave = AccessKeyBuilder.BuildAccessKey(emisor.Identificacion_Numero, StringResources.ReadString(12236), StringResources.ReadString(7237),
                                            numeroF, fechaFactura.ToString(StringResources.ReadString(12249)))

        ''Crea factura
        Dim factura As New FacturaElectronicaEC(clave, consecutivo, emisor, receptor, tipoDocPersona, IDPersonaHacienda, condicionVenta, dtlin, StringResources.ReadString(7252), CDec(StringResources.ReadString(7259)), totalServGravados, totalServExentos, totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuestos, totalComprobante, StringResources.ReadString(9588), StringResources.ReadString(9615))
        Dim xmlFactura As XmlDocument = factura.CreaXMLFacturaElectronica()
        ' Writes an unsigned copy under the startup path. Procesa writes the copy that actually
        ' gets signed, in the year/month folder.
        xmlFactura.Save(Application.StartupPath & StringResources.ReadString(6717) & clave & StringResources.ReadString(969))

        Procesa(xmlFactura)

    End Sub


    ''' <summary>
    ''' Same flow as CrearFactura but with no receptor lookup. Any failure is shown in a message box
    ''' and then rethrown, so callers still see the exception.
    ''' </summary>
    Public Sub CrearTicket()
        Try
            Dim emisor As EmisorEC
            Dim dtlin As DataSet

            emisor = EncuentraEmisor()

            dtlin = GeneraLineas()

            clave = AccessKeyBuilder.BuildAccessKey(emisor.Identificacion_Numero, StringResources.ReadString(12236), StringResources.ReadString(7237),
                                                numeroF, fechaFactura.ToString(StringResources.ReadString(12249)))

            ''Crea tiquete
            Dim tiquete As New TiqueteElectronicoEC(clave, consecutivo, emisor, tipoDocPersona, IDPersonaHacienda, condicionVenta, dtlin, StringResources.ReadString(7252), CDec(StringResources.ReadString(7259)), totalServGravados, totalServExentos, totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuestos, totalComprobante, StringResources.ReadString(9588), StringResources.ReadString(9615))
            Dim xmlTiquete As XmlDocument = tiquete.CreaXMLFacturaElectronica()

            Procesa(xmlTiquete)
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Saves the document, signs the file, reloads the signed result, passes it to EnvioDatosEC,
    ''' and finally marks the local invoice row. Each step reads the file the previous step wrote,
    ''' so the order cannot change.
    ''' </summary>
    Public Sub Procesa(ByVal xmlFactura As XmlDocument)
        Dim pathxmlToSign As String = pathxmlfirmado & StringResources.ReadString(6717)

        Dim nombrexml As String = clave

        ' Crea el xml a firmar
        Dim xml As System.Xml.XmlDocument = xmlFactura
        ' This save is immediately overwritten by the writer below, which writes the same path.
        xml.Save(pathxmlToSign & nombrexml & StringResources.ReadString(969))

        'guardar a xml y luego abrir para firmar
        Dim writer As XmlTextWriter = New XmlTextWriter(pathxmlToSign & nombrexml & StringResources.ReadString(969), New System.Text.UTF8Encoding(False))
        xml.WriteTo(writer)
        writer.Close()
        xml = Nothing

        Dim pathCertificado As String = Application.StartupPath & StringResources.ReadString(6717) & certificadoP12
        ' firmar el documento
        Dim FirmarXML As New Firma
        ' The path is given without an extension. The signed output is then loaded using a
        ' different extension resource than the one used for the input.
        FirmarXML.FirmaXML_Xades(pathxmlToSign & nombrexml, pathCertificado, False, pinP12)

        Dim x As New XmlDocument
        x.Load(pathxmlToSign & nombrexml & StringResources.ReadString(990))

        Dim ec As New ComunicacionEC
        ' The signed document is sent before the local record is updated. If the send throws, the
        ' database row is left unchanged.
        ec.EnvioDatosEC(x)

        ' Builds the update assignment list from the signing folder path and the consecutive
        ' value, which is used twice.
        Dim valores As String = StringResources.ReadString(7476)
        valores = valores & StringResources.ReadString(7497) & pathxmlToSign & StringResources.ReadString(7512)
        valores = valores & StringResources.ReadString(7515) & consecutivo & StringResources.ReadString(7512)
        valores = valores & StringResources.ReadString(7530) & consecutivo & StringResources.ReadString(7512)

        Dim sql2 As String = StringResources.ReadString(7561) & numeroF

        ' Updates the table named by the resource, filtered by the invoice number in sql2. The
        ' empty strings, False flags and -1L are the fixed arguments for this call.
        AppGlobals.Database.Update_BD_Local(StringResources.ReadString(6869), valores, "", False,
                                            sql2, False, "", "", "", -1L)

    End Sub

    ''' <summary>
    ''' Uses the credential fields. EncuentraEmisor overwrites them from the database, so calling
    ''' this before an invoice is built sends the constructor defaults instead.
    ''' </summary>
    Public Function getToken() As String
        Try
            Dim hacienda As New TokenHacienda
            hacienda.GetTokenHacienda(usuarioHacienda, contrasenaHacienda)
            Return hacienda.accessToken
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Reads a single emitter row and fills credential and certificate fields as a side effect. If
    ''' there is no row it returns Nothing, yet both callers read emisor.Identificacion_Numero
    ''' straight away, so a row must exist.
    ''' </summary>
    Private Function EncuentraEmisor() As EmisorEC
        Dim emisora As EmisorEC = Nothing
        ''Datos del Emisor
        Dim sql As String = StringResources.ReadString(12266)

        Dim ds As DataTableReader
        ds = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If ds.Read Then

            ' Every DBNull becomes an empty string, except for one column, which becomes 0.
            emisora = New EmisorEC(IIf(IsDBNull(ds(StringResources.ReadString(7643))), "", ds(StringResources.ReadString(7643))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(7656))), "", ds(StringResources.ReadString(7656))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(7669))), "", ds(StringResources.ReadString(7669))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(4193))), "", ds(StringResources.ReadString(4193))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(4233))), "", ds(StringResources.ReadString(4233))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(12323))), "", ds(StringResources.ReadString(12323))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(12354))), "", ds(StringResources.ReadString(12354))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(7695))), "", ds(StringResources.ReadString(7695))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(7710))), 0, ds(StringResources.ReadString(7710))),
                                   IIf(IsDBNull(ds(StringResources.ReadString(7727))), "", ds(StringResources.ReadString(7727))))
            pinPersonaHacienda = IIf(IsDBNull(ds(StringResources.ReadString(4193))), "", ds(StringResources.ReadString(4193)))
            emailPersonaFact = IIf(IsDBNull(ds(StringResources.ReadString(7669))), "", ds(StringResources.ReadString(7669)))
            NombreRZ = IIf(IsDBNull(ds(StringResources.ReadString(7656))), "", ds(StringResources.ReadString(7656)))
            usuarioHacienda = IIf(IsDBNull(ds(StringResources.ReadString(6947))), "", ds(StringResources.ReadString(6947)))
            contrasenaHacienda = IIf(IsDBNull(ds(StringResources.ReadString(6978))), "", ds(StringResources.ReadString(6978)))
            certificadoP12 = IIf(IsDBNull(ds(StringResources.ReadString(7738))), "", ds(StringResources.ReadString(7738)))
            pinP12 = IIf(IsDBNull(ds(StringResources.ReadString(7773))), "", ds(StringResources.ReadString(7773)))
        End If
        ds.Close()
        Return emisora
    End Function


    ''' <summary>
    ''' Looks up the customer by numFacturaEC, so DatosFactura must have run first. When no row
    ''' matches, a generic receptor is built entirely from resource values.
    ''' </summary>
    Private Function EncuentraReceptor() As ReceptorEC
        Dim receptorA As ReceptorEC = Nothing

        Dim sql As String = StringResources.ReadString(7806) &
                            numFacturaEC

        Dim ds As DataTableReader
        ds = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If ds.Read Then

            ' The identification falls back to the resource default when it is DBNull. The length
            ' check below applies the same fallback when it is an empty string.
            NumID = IIf(IsDBNull(ds(StringResources.ReadString(7883))), StringResources.ReadString(7890),
                                    ds(StringResources.ReadString(7883)))
            ' The identification type is always the same resource value here, whatever the
            ' customer row holds.
            TipoID = StringResources.ReadString(7237)
            If NumID.Length < 1 Then
                NumID = StringResources.ReadString(7890)
            End If


            ' Joins two name columns with a resource separator. Trim removes the leftover
            ' separator whitespace when one part is missing, so "Ana" plus an empty second part
            ' gives "Ana".
            Dim nombre As String = _
                IIf(IsDBNull(ds(StringResources.ReadString(7643))), "", ds(StringResources.ReadString(7643))) & StringResources.ReadString(7911) &
                IIf(IsDBNull(ds(StringResources.ReadString(7914))), "", ds(StringResources.ReadString(7914)))

            receptorA = New ReceptorEC(nombre.Trim(), TipoID, NumID, StringResources.ReadString(7300),
                                       IIf(IsDBNull(ds(StringResources.ReadString(7933))), StringResources.ReadString(7952), ds(StringResources.ReadString(7933))),
                                       IIf(IsDBNull(ds(StringResources.ReadString(7969))), StringResources.ReadString(7980), ds(StringResources.ReadString(7969))))

        Else

            receptorA = New ReceptorEC(StringResources.ReadString(7999),
                                       StringResources.ReadString(7242), StringResources.ReadString(7890), StringResources.ReadString(7300), StringResources.ReadString(7952), StringResources.ReadString(7980))


        End If
        ds.Close()

        Return receptorA

    End Function


    ''' <summary>
    ''' Builds one 16-column table of invoice lines, numbered from 1, and adds each line's amounts
    ''' into the running totals as it goes. It finishes by deriving the summary totals from those
    ''' running totals.
    ''' </summary>
    Private Function GeneraLineas() As DataSet
        Dim tipoDocValor As String = StringResources.ReadString(8032)
        If esBoleta = True Then

            tipoDocValor = StringResources.ReadString(8063)
        End If

        Dim detallesFacdt As New DataSet
        Dim tablaLineas As DataTable
        tablaLineas = detallesFacdt.Tables.Add(StringResources.ReadString(4481))
        tablaLineas.Columns.Add(StringResources.ReadString(4530))
        tablaLineas.Columns.Add(StringResources.ReadString(4589))
        tablaLineas.Columns.Add(StringResources.ReadString(4635))
        tablaLineas.Columns.Add(StringResources.ReadString(4781))
        tablaLineas.Columns.Add(StringResources.ReadString(4691))
        tablaLineas.Columns.Add(StringResources.ReadString(4733))
        tablaLineas.Columns.Add(StringResources.ReadString(4813))
        tablaLineas.Columns.Add(StringResources.ReadString(4863))
        tablaLineas.Columns.Add(StringResources.ReadString(5778))
        tablaLineas.Columns.Add(StringResources.ReadString(5877))
        tablaLineas.Columns.Add(StringResources.ReadString(5935))
        tablaLineas.Columns.Add(StringResources.ReadString(5971))
        tablaLineas.Columns.Add(StringResources.ReadString(6028))
        tablaLineas.Columns.Add(StringResources.ReadString(6070))
        tablaLineas.Columns.Add(StringResources.ReadString(6130))
        tablaLineas.Columns.Add(StringResources.ReadString(12365))

        Dim conta As Integer = 1
        Dim sql As String = StringResources.ReadString(7111) & tipoDocValor & StringResources.ReadString(8098) & numeroF
        Dim ds_detalles As DataTableReader
        ds_detalles = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        While ds_detalles.Read
            Dim row = tablaLineas.NewRow
            row(StringResources.ReadString(4530)) = conta
            ' Runs one extra query per line through ObtenerTipoProducto, using the line's product
            ' code.
            row(StringResources.ReadString(4589)) = ObtenerTipoProducto(ds_detalles(StringResources.ReadString(8137)))
            row(StringResources.ReadString(4635)) = ds_detalles(StringResources.ReadString(8137))
            row(StringResources.ReadString(4781)) = ds_detalles(StringResources.ReadString(8150))
            row(StringResources.ReadString(4691)) = StringResources.ReadString(8167)
            row(StringResources.ReadString(4733)) = ds_detalles(StringResources.ReadString(8176))
            row(StringResources.ReadString(4813)) = ds_detalles(StringResources.ReadString(8193))
            ' Line amount is the product of two source columns, for example 3 and 1000 give 3000.
            row(StringResources.ReadString(4863)) = ds_detalles(StringResources.ReadString(8193)) * ds_detalles(StringResources.ReadString(8150))
            row(StringResources.ReadString(5778)) = ds_detalles(StringResources.ReadString(8216))
            row(StringResources.ReadString(5877)) = StringResources.ReadString(8235)
            ' Subtracts a third column from that product, for example 3000 - 200 = 2800.
            row(StringResources.ReadString(5935)) = ds_detalles(StringResources.ReadString(8193)) * ds_detalles(StringResources.ReadString(8150)) - ds_detalles(StringResources.ReadString(8276))
            row(StringResources.ReadString(5971)) = 2
            row(StringResources.ReadString(6028)) = ds_detalles(StringResources.ReadString(8295))
            row(StringResources.ReadString(6070)) = ds_detalles(StringResources.ReadString(8320))
            ' When tax is included the line total is the bare product, 3000. Otherwise the tax
            ' column is added, so 3000 + 390 = 3390.
            row(StringResources.ReadString(6130)) = IIf(ImpuestoIncluido,
                                                        ds_detalles(StringResources.ReadString(8193)) * ds_detalles(StringResources.ReadString(8150)),
                                                        ds_detalles(StringResources.ReadString(8193)) * ds_detalles(StringResources.ReadString(8150)) + ds_detalles(StringResources.ReadString(8320)))

            ' One column compared to a resource value picks services or goods. A second column
            ' being above zero then picks the taxed bucket over the exempt one. In every case the
            ' amount added comes from a third column.
            If ds_detalles(StringResources.ReadString(8337)) = StringResources.ReadString(8358) Then
                If ds_detalles(StringResources.ReadString(8361)) > 0 Then
                    totalServGravados = totalServGravados + ds_detalles(StringResources.ReadString(8386))

                Else
                    totalServExentos = totalServExentos + ds_detalles(StringResources.ReadString(8386))

                End If
            Else
                If ds_detalles(StringResources.ReadString(8361)) > 0 Then
                    totalMercanciasGravadas = totalMercanciasGravadas + ds_detalles(StringResources.ReadString(8386))

                Else

                    totalMercanciasExentas = totalMercanciasExentas + ds_detalles(StringResources.ReadString(8386))
                End If

            End If

            ' Converts the value to Double before matching: 12 gives code 2, 14 gives code 3, and
            ' any other value, 0 included, gives 0.
            Select Case CDbl(ds_detalles(StringResources.ReadString(8295)))
                Case 12
                    row(StringResources.ReadString(12365)) = 2
                Case 14
                    row(StringResources.ReadString(12365)) = 3
                Case Else
                    row(StringResources.ReadString(12365)) = 0
            End Select

            totalDescuentos = totalDescuentos + ds_detalles(StringResources.ReadString(8216))
            totalImpuestos = totalImpuestos + ds_detalles(StringResources.ReadString(8320))

            tablaLineas.Rows.Add(row)
            conta = conta + 1
        End While
        ds_detalles.Close()

        ' Example: taxed services 1000 plus taxed goods 500 gives 1500, and exempt 200 makes the
        ' sale 1700. Discounts of 100 leave a net of 1600, and taxes of 195 bring the document
        ' total to 1795.
        totalGravado = totalServGravados + totalMercanciasGravadas
        totalExento = totalMercanciasExentas + totalServExentos
        totalVenta = totalGravado + totalExento
        totalVentaNeta = totalVenta - totalDescuentos
        totalComprobante = totalVentaNeta + totalImpuestos

        Return detallesFacdt
    End Function


    ''' <summary>
    ''' Returns the type column for the given code, or the resource default when there is no row or
    ''' the value is DBNull. The result is cut to its first two characters, so "ABC" becomes "AB".
    ''' </summary>
    Public Function ObtenerTipoProducto(ByVal cod As Long) As String
        Dim tipodoc As String = StringResources.ReadString(7295)

        Dim sql As String = StringResources.ReadString(8399) & cod

        Dim ds_detalles As DataTableReader
        ds_detalles = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If ds_detalles.Read Then
            tipodoc = IIf(IsDBNull(ds_detalles(StringResources.ReadString(8512))), StringResources.ReadString(7295), ds_detalles(StringResources.ReadString(8512)))
        End If
        ds_detalles.Close()

        If tipodoc.Length > 2 Then
            tipodoc = tipodoc.Substring(0, 2)
        End If
        Return tipodoc

    End Function

    ''' <summary>
    ''' Uses the same query as ObtenerTipoProducto but reads a different column and has a different
    ''' default. It truncates to two characters in the same way.
    ''' </summary>
    Public Function ObtenerCodigoImpuesto(ByVal cod As Long) As String
        Dim tipodoc As String = StringResources.ReadString(7237)
        Dim sql As String = StringResources.ReadString(8399) & cod

        Dim ds_detalles As DataTableReader
        ds_detalles = AppGlobals.Database.ConsultaBD_DataTableReader(sql)
        If ds_detalles.Read Then
            tipodoc = IIf(IsDBNull(ds_detalles(StringResources.ReadString(8525))), StringResources.ReadString(7237), ds_detalles(StringResources.ReadString(8525)))
        End If
        ds_detalles.Close()

        If tipodoc.Length > 2 Then
            tipodoc = tipodoc.Substring(0, 2)
        End If
        Return tipodoc

    End Function

End Class
End Namespace
