' Builds an electronic invoice XML document from values given to the constructor. The constructor
' only stores header data, issuer and receiver objects, a DataSet of line items and precomputed
' totals. CreaXMLFacturaElectronica later streams these through CrearXML into a memory buffer and
' reloads that buffer as an XmlDocument. No totals are computed here, and every summary figure is
' written exactly as supplied. Most decimal values are formatted with the current culture and then
' have commas replaced by periods, so the output uses a period as decimal separator.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports AccessKeys

Namespace FacturacionElectronica
''' <summary>
''' Holds one invoice's data between construction and XML generation; each call to
''' CreaXMLFacturaElectronica builds a fresh stream from the same stored values.
''' </summary>
Public Class FacturaElectronicaCR
    Dim xmlDoc As XmlDocument
    ''' <summary>
    ''' Replaced on every CreaXMLFacturaElectronica call; it holds the raw UTF-8 bytes from the
    ''' writer until they are parsed back.
    ''' </summary>
    Dim xmlStream As MemoryStream
    Dim numeroConsecutivo As String = ""
    Dim numeroClave As String = ""
    Dim emisor As EmisorCR
    Dim receptor As ReceptorCR
    Dim condicionVenta As String = ""
    Dim plazoCredito As String = ""
    Dim medioPago As String = ""
    ''' <summary>
    ''' Must contain a table named "LineItem"; each of its rows becomes one LineaDetalle element.
    ''' </summary>
    Dim dsDetalle As DataSet
    Dim codigoMoneda As String = ""
    Dim tipoCambio As Decimal
    ''' <summary>
    ''' The summary totals are written as given and are never checked against the line items.
    ''' </summary>
    Dim TotalServGravados As Decimal
    Dim TotalServExentos As Decimal
    Dim TotalMercanciasGravadas As Decimal
    Dim TotalMercanciasExentas As Decimal
    Dim TotalGravado As Decimal
    Dim TotalExento As Decimal
    Dim TotalVenta As Decimal
    Dim TotalDescuentos As Decimal
    Dim TotalVentaNeta As Decimal
    Dim TotalImpuesto As Decimal
    Dim TotalComprobante As Decimal
    Dim NumeroResolucion As String
    Dim FechaResolucion As String

    ''' <summary>
    ''' Only copies arguments into fields with no validation, so a Nothing emisor, receptor,
    ''' dsDetalle or plazoCredito fails only later, inside CrearXML.
    ''' </summary>
    Public Sub New(
                   numeroConsecutivo As String,
                   numeroClave As String,
                   emisor As EmisorCR,
                   receptor As ReceptorCR,
                   condicionVenta As String,
                   plazoCredito As String,
                   medioPago As String,
                   dsDetalle As DataSet,
                   codigoMoneda As String,
                   tipoCambio As Decimal,
                   TotalServGravados As Decimal,
                   TotalServExentos As Decimal,
                   TotalMercanciasGravadas As Decimal,
                   TotalMercanciasExentas As Decimal,
                   TotalGravado As Decimal,
                   TotalExento As Decimal,
                   TotalVenta As Decimal,
                   TotalDescuentos As Decimal,
                   TotalVentaNeta As Decimal,
                   TotalImpuesto As Decimal,
                   TotalComprobante As Decimal,
                   NumeroResolucion As String,
                   FechaResolucion As String)
        Me.numeroConsecutivo = numeroConsecutivo
        Me.numeroClave = numeroClave
        Me.emisor = emisor
        Me.receptor = receptor
        Me.condicionVenta = condicionVenta
        Me.plazoCredito = plazoCredito
        Me.medioPago = medioPago
        Me.dsDetalle = dsDetalle
        Me.codigoMoneda = codigoMoneda
        Me.tipoCambio = tipoCambio
        Me.TotalServGravados = TotalServGravados
        Me.TotalServExentos = TotalServExentos
        Me.TotalMercanciasGravadas = TotalMercanciasGravadas
        Me.TotalMercanciasExentas = TotalMercanciasExentas
        Me.TotalGravado = TotalGravado
        Me.TotalExento = TotalExento
        Me.TotalVenta = TotalVenta
        Me.TotalDescuentos = TotalDescuentos
        Me.TotalVentaNeta = TotalVentaNeta
        Me.TotalImpuesto = TotalImpuesto
        Me.TotalComprobante = TotalComprobante
        Me.NumeroResolucion = NumeroResolucion
        Me.FechaResolucion = FechaResolucion
    End Sub

    Public Function CreaXMLFacturaElectronica() As XmlDocument
        Try
            xmlStream = New MemoryStream()
            ' The writer targets the in-memory stream, so nothing touches disk; CrearXML flushes
            ' it before the bytes are read back.
            Dim wr As XmlTextWriter = New XmlTextWriter(xmlStream, Encoding.UTF8)

            Dim lectorXml As New XmlDocument

            CrearXML(wr)
            ' Writing leaves the stream position at the end; without rewinding, Load would find no
            ' content and fail.
            xmlStream.Seek(0, SeekOrigin.Begin)  'Indica la posicion que sera leida'

            ' Load has to run before wr.Close, because closing the writer also closes the
            ' underlying MemoryStream.
            lectorXml.Load(xmlStream)
            wr.Close()

            Return lectorXml

        Catch ex As Exception
            ' The user sees the message, then the exception still propagates to the caller.
            MsgBox(ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Emits the whole document in one fixed element order: header, Emisor, Receptor, sale terms,
    ''' DetalleServicio, ResumenFactura and Resolucion. The writer is flushed at the end, but the
    ''' caller is the one that closes it.
    ''' </summary>
    Private Sub CrearXML(wr As XmlTextWriter)
        Try
            wr.WriteStartDocument()
            wr.WriteStartElement("FacturaElectronica")
            wr.WriteAttributeString("xmlns", "https://tribunet.hacienda.go.cr/docs/esquemas/2016/v4.2/facturaElectronica")
            wr.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
            wr.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")
            wr.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")


            wr.WriteElementString("Clave", numeroClave)
            wr.WriteElementString("NumeroConsecutivo", numeroConsecutivo)
            ' The emission date is the machine's local date at the moment of building, not a
            ' stored value, so rebuilding the same object on another day gives a different date.
            wr.WriteElementString("FechaEmision", DateTime.Now.ToString("yyyy-MM-dd"))

            'Generar XML Emisor'
            wr.WriteStartElement("Emisor")
            wr.WriteElementString("Nombre", emisor.Nombre)
            wr.WriteStartElement("Identificacion")
            wr.WriteElementString("Tipo", emisor.Identificacion_Tipo)
            wr.WriteElementString("Numero", emisor.Identificacion_Numero)
            wr.WriteEndElement()
            wr.WriteStartElement("Ubicacion")
            wr.WriteElementString("Provincia", emisor.Ubicacion_Provincia)
            wr.WriteElementString("Canton", emisor.Ubicacion_Canton)
            wr.WriteElementString("Distrito", emisor.Ubicacion_Distrito)
            wr.WriteElementString("Barrio", emisor.Ubicacion_Barrio)
            wr.WriteElementString("OtrasSenas", emisor.Ubicacion_OtrasSenas)
            wr.WriteEndElement()
            wr.WriteStartElement("Telefono")
            wr.WriteElementString("CodigoPais", emisor.Telefono_CodigoPais)
            wr.WriteElementString("NumTelefono", emisor.Telefono_Numero.ToString)
            wr.WriteEndElement()
            wr.WriteElementString("CorreoElectronico", emisor.CorreoElectronico)
            wr.WriteEndElement()


            'Generar XML Receptor'
            wr.WriteStartElement("Receptor")
            ' Unlike Emisor, the Receptor block has no Ubicacion element.
            wr.WriteElementString("Nombre", receptor.Nombre)
            wr.WriteStartElement("Identificacion")
            wr.WriteElementString("Tipo", receptor.Identificacion_Tipo)
            wr.WriteElementString("Numero", receptor.Identificacion_Numero)
            wr.WriteEndElement()
            wr.WriteStartElement("Telefono")
            wr.WriteElementString("CodigoPais", receptor.Telefono_CodigoPais)
            wr.WriteElementString("NumTelefono", receptor.Telefono_Numero.ToString)
            wr.WriteEndElement()
            wr.WriteElementString("CorreoElectronico", receptor.CorreoElectronico)
            wr.WriteEndElement()
            'FIN RECEPTOR'

            wr.WriteElementString("CondicionVenta", condicionVenta)
            ' plazoCredito must not be Nothing, or .Length throws; an empty string simply omits
            ' the PlazoCredito element.
            If plazoCredito.Length > 0 Then
                wr.WriteElementString("PlazoCredito", plazoCredito)
            End If
            wr.WriteElementString("MedioPago", medioPago)

            wr.WriteStartElement("DetalleServicio")

            ' The "LineItem" table must exist in dsDetalle, otherwise the loop cannot start; a
            ' table with no rows yields an empty DetalleServicio element.
            For Each dr As DataRow In dsDetalle.Tables("LineItem").Rows
                wr.WriteStartElement("LineaDetalle")
                ' Most column names and several element names come from StringResources at run
                ' time, so the columns each row must carry are defined there.
                wr.WriteElementString("NumeroLinea", dr.Item(StringResources.ReadString(4530)).ToString)
                wr.WriteElementString("Codigo", dr.Item(StringResources.ReadString(9266)).ToString)

                wr.WriteStartElement("Cantidad")
                wr.WriteElementString("Tipo", dr.Item(StringResources.ReadString(4589)).ToString)
                wr.WriteElementString("Codigo", dr.Item(StringResources.ReadString(4635)).ToString)
                wr.WriteEndElement()

                wr.WriteElementString("Detalle", dr.Item(StringResources.ReadString(4781)).ToString)
                wr.WriteElementString("PrecioUnitario", dr.Item(StringResources.ReadString(4691)).ToString)
                wr.WriteElementString("MontoTotal", dr.Item(StringResources.ReadString(4733)).ToString)
                ' The "0.00" format has no group separator, so only the decimal mark is swapped;
                ' under a comma-decimal culture 1234.5 formats as "1234,50" and becomes "1234.50".
                wr.WriteElementString("SubTotal", String.Format("{0:0.00}", dr.Item(StringResources.ReadString(4813))).Replace(",", "."))
                wr.WriteElementString(StringResources.ReadString(5757), String.Format("{0:0.00}", dr.Item(StringResources.ReadString(4863))).Replace(",", "."))
                'Impuestos'
                If Val(dr.Item("Impuesto_Tarifa").ToString) > 0 Then
                    wr.WriteStartElement("Impuesto")
                    wr.WriteElementString("Tarifa", String.Format("{0:0.00}", dr.Item("Impuesto_Tarifa")).Replace(",", "."))
                    ' Monto is written through ToString without the comma replacement, so its
                    ' decimal separator follows the current culture.
                    wr.WriteElementString("Monto", dr.Item("Impuesto_Monto").ToString)
                    wr.WriteEndElement()
                End If

                wr.WriteElementString(StringResources.ReadString(5918), String.Format("{0:0.00}", dr.Item(StringResources.ReadString(5935))).Replace(",", "."))
                wr.WriteElementString(StringResources.ReadString(9322), String.Format("{0:0.00}", dr.Item(StringResources.ReadString(9349))).Replace(",", "."))
                wr.WriteStartElement(StringResources.ReadString(5954))
                wr.WriteElementString("Codigo", dr.Item(StringResources.ReadString(5971)).ToString)
                wr.WriteElementString(StringResources.ReadString(9378), dr.Item(StringResources.ReadString(9403)).ToString)
                ' Here the comma replacement is applied to the column text first, and that text is
                ' then placed into a format string that is also read from StringResources.
                wr.WriteElementString(StringResources.ReadString(6002), String.Format(StringResources.ReadString(6015), dr.Item(StringResources.ReadString(6028)).ToString.Replace(",", ".")))
                wr.WriteElementString(StringResources.ReadString(6059), String.Format("{0:0.00}", dr.Item(StringResources.ReadString(6070))).Replace(",", "."))
                wr.WriteEndElement()
                wr.WriteElementString(StringResources.ReadString(6099), String.Format("{0:0.00}", dr.Item(StringResources.ReadString(6130))).Replace(",", "."))
                wr.WriteEndElement()
            Next

            wr.WriteEndElement()
            'FIN DETALLE SERVICIO'

            'RESUMEN FACTURA
            wr.WriteStartElement("ResumenFactura")
            wr.WriteElementString("CodigoMoneda", codigoMoneda)
            ' CStr uses no fixed decimal count, so 540.25 under a comma-decimal culture becomes
            ' "540,25" and then "540.25", keeping whatever decimals the value has.
            wr.WriteElementString("TipoCambio", CStr(tipoCambio).Replace(",", "."))
            wr.WriteElementString("TotalServGravados", String.Format("{0:0.00}", TotalServGravados).Replace(",", "."))
            wr.WriteElementString("TotalServExentos", String.Format("{0:0.00}", TotalServExentos).Replace(",", "."))

            wr.WriteElementString("TotalMercanciasGravadas", String.Format("{0:0.00}", TotalMercanciasGravadas).Replace(",", "."))
            wr.WriteElementString("TotalMercanciasExentas", String.Format("{0:0.00}", TotalMercanciasExentas).ToString.Replace(",", "."))
            wr.WriteElementString("TotalGravado", String.Format("{0:0.00}", TotalGravado).Replace(",", "."))
            wr.WriteElementString("TotalExento", String.Format("{0:0.00}", TotalExento).Replace(",", "."))
            wr.WriteElementString("TotalVenta", String.Format("{0:0.00}", TotalVenta).Replace(",", "."))
            wr.WriteElementString("TotalDescuentos", String.Format("{0:0.00}", TotalDescuentos).Replace(",", "."))
            wr.WriteElementString("TotalVentaNeta", String.Format("{0:0.00}", TotalVentaNeta).Replace(",", "."))
            wr.WriteElementString("TotalImpuesto", String.Format("{0:0.00}", TotalImpuesto).Replace(",", "."))
            wr.WriteElementString("TotalComprobante", String.Format("{0:0.00}", TotalComprobante).Replace(",", "."))
            wr.WriteEndElement()

            'XML Resolución (definida por hacienda)
            wr.WriteStartElement("Resolucion")
            ' NumeroResolucion and FechaResolucion are written verbatim, with no formatting
            ' applied.
            wr.WriteElementString(StringResources.ReadString(6596), NumeroResolucion)
            wr.WriteElementString("Fecha", FechaResolucion)
            wr.WriteEndElement()


            ' Closes the root FacturaElectronica element opened at the start.
            wr.WriteEndElement()

            wr.WriteEndDocument()
            ' Flushing pushes buffered output into the MemoryStream; without it, the caller's Load
            ' could see a truncated document.
            wr.Flush()
        Catch ex As Exception
            ' Rethrows to CreaXMLFacturaElectronica, which shows the message box before rethrowing
            ' again.
            Throw ex
        End Try
    End Sub

End Class
End Namespace
