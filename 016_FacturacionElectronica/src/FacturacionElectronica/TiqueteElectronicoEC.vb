' Builds an electronic receipt as an XML document from sales data handed to the constructor. The
' constructor only stores its arguments. CreaXMLFacturaElectronica opens an in-memory UTF-8
' stream, has GeneraXMLTiquete write the whole tree into it, then rewinds the stream and parses it
' into an XmlDocument. The tree holds an issuer block, a summary block with totals and a tax
' sub-block, and one detail line per row of the detail DataSet. Several element names and values
' come from StringResources by numeric id instead of literals.
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.IO
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports Utilidades
Imports AccessKeys


Namespace FacturacionElectronica
''' <summary>
''' One instance describes one receipt; each call to CreaXMLFacturaElectronica regenerates the XML
''' from the stored values.
''' </summary>
Public Class TiqueteElectronicoEC


    Dim xmlTiquete As XmlDocument
    ''' <summary>
    ''' Backing stream shared by CreaXMLFacturaElectronica and the writer it passes to
    ''' GeneraXMLTiquete; it is replaced on every call.
    ''' </summary>
    Private msXML As MemoryStream
    Dim numeroConsecutivo As String = ""
    Dim numeroClave As String = ""
    Dim emisor As EmisorEC
    Dim condicionVenta As String = ""
    Dim plazoCredito As String = ""
    Dim medioPago As String = ""
    Dim dsDetalle As System.Data.DataSet
    Dim codigoMoneda As String = ""
    Dim tipoCambio As Decimal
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
    ''' Copies every argument into the fields without validation, so null or empty values only
    ''' surface later, when the XML is written.
    ''' </summary>
    Public Sub New(ByVal numeroConsecutivo As String, ByVal numeroClave As String, ByVal emisor As EmisorEC, ByVal condicionVenta As String, ByVal plazoCredito As String, ByVal medioPago As String, ByVal dsDetalle As System.Data.DataSet,
                    ByVal codigoMoneda As String, ByVal tipoCambio As Decimal, ByVal TotalServGravados As Decimal, ByVal TotalServExentos As Decimal, ByVal TotalMercanciasGravadas As Decimal, ByVal TotalMercanciasExentas As Decimal,
                    ByVal TotalGravado As Decimal, ByVal TotalExento As Decimal, ByVal TotalVenta As Decimal, ByVal TotalDescuentos As Decimal, ByVal TotalVentaNeta As Decimal, ByVal TotalImpuesto As Decimal,
                    ByVal TotalComprobante As Decimal, ByVal NumeroResolucion As String, ByVal FechaResolucion As String)
        Me.numeroConsecutivo = numeroConsecutivo
        Me.numeroClave = numeroClave
        Me.emisor = emisor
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

            Dim objWriter As XmlTextWriter
            Dim docXML As New XmlDocument()
            ' A new stream per call keeps XML from an earlier call out of the new document.
            msXML = New MemoryStream()
            objWriter = New XmlTextWriter(msXML, System.Text.Encoding.UTF8)
            ' GeneraXMLTiquete ends with Flush, so the buffered XML is in msXML before the stream
            ' is rewound here.
            GeneraXMLTiquete(objWriter)
            ' The writer leaves the position at the end, so the stream must be rewound or Load
            ' would find no content.
            msXML.Seek(0, SeekOrigin.Begin)
            docXML.Load(msXML)
            ' Closing the XmlTextWriter also closes msXML, so the stream is unusable after return
            ' and the returned document must be used instead.
            objWriter.Close()
            Return docXML
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes elements strictly in order; each WriteEndElement closes the most recently opened
    ''' element, so adding or moving an element means keeping these start/end pairs balanced.
    ''' </summary>
    Private Sub GeneraXMLTiquete(objWriter As XmlTextWriter)
        Try
            objWriter.WriteStartDocument()
            objWriter.WriteStartElement("TiqueteElectrónico")
            objWriter.WriteAttributeString("xmlns", "https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/tiqueteElectronico")
            objWriter.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            ' Issuer block, closed by the WriteEndElement just before Resumen is opened.
            objWriter.WriteStartElement("Emisor")
            objWriter.WriteElementString(StringResources.ReadString(11365), StringResources.ReadString(4886))
            objWriter.WriteElementString(StringResources.ReadString(11382), StringResources.ReadString(4886))
            objWriter.WriteElementString("Nombre", emisor.Nombre)
            ' The commercial name reuses emisor.Nombre rather than a separate value.
            objWriter.WriteElementString("NombreComercial", emisor.Nombre)

            objWriter.WriteElementString("Identificacion_Numero", emisor.Identificacion_Numero)
            objWriter.WriteElementString("Clave", numeroConsecutivo)
            objWriter.WriteElementString("NumeroConsecutivo", StringResources.ReadString(7237))
            objWriter.WriteElementString("Sucursal", emisor.serie)
            objWriter.WriteElementString("Terminal", "")
            objWriter.WriteEndElement()

            objWriter.WriteStartElement("Resumen")
            ' Uses the local clock at generation time with no UTC offset; the T in the pattern is
            ' copied literally between date and time.
            objWriter.WriteElementString("FechaEmision", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss"))
            objWriter.WriteElementString("Ubicacion_Direccion", emisor.Ubicacion_Direccion)
            objWriter.WriteElementString("CondicionVenta", StringResources.ReadString(12171))
            objWriter.WriteElementString("PlazoCredito", StringResources.ReadString(12176))
            objWriter.WriteElementString("MedioPago", StringResources.ReadString(12209))

            ' The argument to String.Format is already a string, so the {0:0,0.00} pattern has no
            ' effect; the result is Decimal.ToString under the current culture with dots turned
            ' into commas, e.g. 1234.50 becomes "1234,50".
            objWriter.WriteElementString("TotalVentaNeta", String.Format("{0:0,0.00}", TotalVentaNeta.ToString().Replace(".", ",")))
            objWriter.WriteElementString("TotalDescuentos", String.Format("{0:0,0.00}", TotalDescuentos.ToString().Replace(".", ",")))
            ' Tax sub-block of the summary, named from a resource id; the WriteEndElement after
            ' its fifth child closes it.
            objWriter.WriteStartElement(StringResources.ReadString(11832))

            objWriter.WriteElementString("CodigoImpuesto", StringResources.ReadString(1423))
            objWriter.WriteElementString(StringResources.ReadString(11859), StringResources.ReadString(1423))
            ' This child repeats TotalVentaNeta with the same dot-to-comma conversion.
            objWriter.WriteElementString(StringResources.ReadString(11892), String.Format("{0:0,0.00}", TotalVentaNeta.ToString().Replace(".", ",")))
            objWriter.WriteElementString(StringResources.ReadString(11919), StringResources.ReadString(1423))
            objWriter.WriteElementString(StringResources.ReadString(11932), StringResources.ReadString(1423))
            objWriter.WriteEndElement()
            objWriter.WriteElementString("TotalComprobante", String.Format("{0:0,0.00}", TotalComprobante.ToString().Replace(".", ",")))
            objWriter.WriteElementString(StringResources.ReadString(11968), StringResources.ReadString(11981))
            ' Closes Resumen, so DetalleServicio becomes a sibling of the summary, not a child.
            objWriter.WriteEndElement()
            objWriter.WriteStartElement("DetalleServicio")
            Dim numeroLinea As Integer = 0
            ' Reads the table named "Table", the default name DataAdapter.Fill gives; any other
            ' name makes Tables return Nothing and the loop throw. Each column named below must
            ' exist in the row or indexing throws, while DBNull values become empty strings.
            For Each row As System.Data.DataRow In dsDetalle.Tables("Table").Rows
                objWriter.WriteStartElement("LineaDetalle")
                ' Incremented before writing, so lines are numbered from 1 in row order.
                numeroLinea += 1
                objWriter.WriteElementString("NumeroLinea", numeroLinea.ToString())
                objWriter.WriteElementString("Codigo", row("Codigo").ToString())
                objWriter.WriteElementString("CodigoComercial", row("Codigo").ToString())
                objWriter.WriteElementString("Cantidad", row("Cantidad").ToString())
                objWriter.WriteElementString("UnidadMedida", row(StringResources.ReadString(4691)).ToString())
                objWriter.WriteElementString("Detalle", row("Detalle").ToString())
                objWriter.WriteElementString("PrecioUnitario", String.Format("{0:0,0.00}", row("PrecioUnitario").ToString().Replace(".", ",")))
                objWriter.WriteElementString("MontoTotal", String.Format("{0:0,0.00}", row("MontoTotal").ToString().Replace(".", ",")))
                objWriter.WriteElementString("MontoTotalLinea", String.Format("{0:0,0.00}", row("MontoTotalLinea").ToString().Replace(".", ",")))
                ' Per-line tax element, opened with the same resource id as the summary's tax
                ' block and closed before LineaDetalle is closed.
                objWriter.WriteStartElement(StringResources.ReadString(11832))
                objWriter.WriteElementString("Codigo", row(StringResources.ReadString(5971)).ToString())
                objWriter.WriteElementString(StringResources.ReadString(11859), row(StringResources.ReadString(5971)).ToString())
                objWriter.WriteElementString(StringResources.ReadString(11892), String.Format("{0:0,0.00}", row(StringResources.ReadString(6130)).ToString().Replace(".", ",")))
                ' Unlike the other amounts, this format pattern comes from a resource, but it also
                ' receives a string argument.
                objWriter.WriteElementString("Monto", String.Format(StringResources.ReadString(6015), row(StringResources.ReadString(6028)).ToString().Replace(".", ",")))
                objWriter.WriteElementString(StringResources.ReadString(12160), String.Format("{0:0,0.00}", row(StringResources.ReadString(6070)).ToString().Replace(".", ",")))
                objWriter.WriteEndElement()

                objWriter.WriteEndElement()
            Next

            ' Closes DetalleServicio; an empty table still produces the element with no lines.
            objWriter.WriteEndElement()


            ' Closes the root element; WriteEndDocument then ends the document.
            objWriter.WriteEndElement()
            objWriter.WriteEndDocument()
            ' Pushes the buffered output into msXML, which CreaXMLFacturaElectronica relies on
            ' before it rewinds and loads the stream.
            objWriter.Flush()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
