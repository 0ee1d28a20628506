' Builds an electronic ticket as an XML document from values given to the constructor: issuer data
' from an EmisorCH, sale terms, a DataSet of detail lines and totals the caller has already worked
' out. CreaXMLFacturaElectronica drives the work. It opens an XmlTextWriter over a fresh
' MemoryStream, and CreaXMLEstrutura streams every element in a fixed order. The stream is then
' rewound and parsed back into an XmlDocument. Totals are only formatted here, never computed or
' cross-checked. Amounts are printed with five decimals (rates with two), and the dot is swapped
' for GeneralFunctions.GetDecSeparator.
Imports System.Xml
Imports System.IO

Namespace FacturacionElectronica
Public Class TiqueteElectronicoCH

    Dim objXMLDocument As XmlDocument
    ''' <summary>
    ''' Target of the writer; a new stream is created on each CreaXMLFacturaElectronica call, so
    ''' separate calls never share output.
    ''' </summary>
    Dim objMemoryStream As MemoryStream
    Private NumeroConsecutivo As String = ""
    Private NumeroClave As String = ""
    ''' <summary>
    ''' Read member by member while the Emisor block is written, so it must not be Nothing by the
    ''' time the XML is built.
    ''' </summary>
    Private Emisor As EmisorCH
    Private CondicionVenta As String = ""
    ''' <summary>
    ''' An empty string means no PlazoCredito element is written; Nothing would fail at the Length
    ''' check in CreaXMLEstrutura.
    ''' </summary>
    Private PlazoCredito As String = ""
    Private MedioPago As String = ""
    ''' <summary>
    ''' Must hold a table named dtDetalleFactura with every column read in the detail loop; each row
    ''' becomes one LineaDetalle.
    ''' </summary>
    Private DetalleServicio As DataSet
    Private CodigoMoneda As String = ""
    Private TipoCambio As Decimal
    Private TotalServGravados As Decimal
    Private TotalServExentos As Decimal
    Private TotalMercanciasGravadas As Decimal
    Private TotalMercanciasExentas As Decimal
    Private TotalGravado As Decimal
    Private TotalExento As Decimal
    Private TotalVenta As Decimal
    Private TotalDescuentos As Decimal
    Private TotalVentaNeta As Decimal
    Private TotalImpuesto As Decimal
    Private TotalComprobante As Decimal
    Private NumeroResolucion As String
    Private FechaResolucion As String

    ''' <summary>
    ''' Only stores the arguments, with no validation or derivation, so bad or inconsistent values
    ''' surface only when the XML is built.
    ''' </summary>
    Public Sub New(ByVal numeroConsecutivo As String, ByVal numeroClave As String, ByVal emisor As EmisorCH, ByVal condicionVenta As String,
                   ByVal plazoCredito As String, ByVal medioPago As String, ByVal dsDetalle As DataSet, ByVal codigoMoneda As String,
                   ByVal tipoCambio As Decimal, ByVal TotalServGravados As Decimal, ByVal TotalServExentos As Decimal,
                   ByVal TotalMercanciasGravadas As Decimal, ByVal TotalMercanciasExentas As Decimal,
                   ByVal TotalGravado As Decimal, ByVal TotalExento As Decimal, ByVal TotalVenta As Decimal,
                   ByVal TotalDescuentos As Decimal, ByVal TotalVentaNeta As Decimal, ByVal TotalImpuesto As Decimal,
                   ByVal TotalComprobante As Decimal, ByVal NumeroResolucion As String, ByVal FechaResolucion As String)
        Me.NumeroConsecutivo = numeroConsecutivo
        Me.NumeroClave = numeroClave
        Me.Emisor = emisor
        Me.CondicionVenta = condicionVenta
        Me.PlazoCredito = plazoCredito
        Me.MedioPago = medioPago
        Me.DetalleServicio = dsDetalle
        Me.CodigoMoneda = codigoMoneda
        Me.TipoCambio = tipoCambio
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
            objMemoryStream = New MemoryStream()
            Dim objXMLTestWriter As XmlTextWriter = New XmlTextWriter(objMemoryStream, System.Text.Encoding.UTF8)
            Dim objXMLDOMDocument As New XmlDocument()
            CreaXMLEstrutura(objXMLTestWriter)
            ' Writing leaves the position at the end, and rewinding to 0 lets Load read the whole
            ' document. This relies on CreaXMLEstrutura having flushed the writer; otherwise
            ' buffered text would not yet be in the stream.
            objMemoryStream.Seek(0, SeekOrigin.Begin)
            objXMLDOMDocument.Load(objMemoryStream)
            ' Closed only after Load has consumed the stream, because closing an XmlTextWriter
            ' also closes the MemoryStream beneath it.
            objXMLTestWriter.Close()
            Return objXMLDOMDocument
        Catch ex As System.Exception
            Throw ex
        End Try
    End Function
    Private Sub CreaXMLEstrutura(ByVal objXMLTestWriter As XmlTextWriter)
        Try
            ' Each WriteStartElement must be matched by a WriteEndElement in reverse order. Under
            ' the root the nesting is Emisor with its sub-blocks, DetalleServicio with one
            ' LineaDetalle per row, ResumenFactura and InformacionReferencia.
            objXMLTestWriter.WriteStartDocument()
            objXMLTestWriter.WriteStartElement("TiqueteElectronico")

            ' Namespace declarations are written as plain attributes on the root, so the default
            ' namespace applies to every child element written after it.
            objXMLTestWriter.WriteAttributeString("xmlns", "https://tribunet.hacienda.go.cr/docs/esquemas/2016/v4.2/tiqueteElectronico")
            objXMLTestWriter.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
            objXMLTestWriter.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

            objXMLTestWriter.WriteElementString("Clave", NumeroClave)
            objXMLTestWriter.WriteElementString("NumeroConsecutivo", NumeroConsecutivo)
            ' Emission time comes from the local clock at build time, not from the constructor;
            ' the T is copied literally and no time-zone offset is written.
            objXMLTestWriter.WriteElementString("FechaEmision", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss"))
            ''Estructura del Emisor
            objXMLTestWriter.WriteStartElement("Emisor")

            objXMLTestWriter.WriteElementString("NombreComercial", Emisor.Nombre)
            objXMLTestWriter.WriteStartElement("Identificacion")

            objXMLTestWriter.WriteElementString("Tipo", Emisor.Identificacion_Tipo)
            objXMLTestWriter.WriteElementString("Numero", Emisor.Identificacion_Numero)

            objXMLTestWriter.WriteEndElement() 'Fin Identificacion
            objXMLTestWriter.WriteStartElement("Ubicacion")

            objXMLTestWriter.WriteElementString("OtrasSenas", Emisor.Ubicacion_Direccion)
            objXMLTestWriter.WriteElementString("Provincia", Emisor.Ubicacion_Ciudad)
            objXMLTestWriter.WriteElementString("Canton", Emisor.Ubicacion_Comuna)

            objXMLTestWriter.WriteEndElement() 'Fin Ubicacion

            objXMLTestWriter.WriteStartElement("Telefono")

            objXMLTestWriter.WriteElementString("CodigoPais", Emisor.Telefono_CodigoPais)
            objXMLTestWriter.WriteElementString("NumTelefono", Emisor.Telefono_Numero.ToString)

            objXMLTestWriter.WriteEndElement() 'Fin Telefono

            objXMLTestWriter.WriteElementString("CorreoElectronico", Emisor.CorreoElectronico)

            objXMLTestWriter.WriteEndElement() 'Fin Emisor

            objXMLTestWriter.WriteElementString("CondicionVenta", CondicionVenta)

            ' The Select Case has only a Case Else, so PlazoCredito is written whenever the string
            ' is non-empty and left out otherwise.
            If PlazoCredito.Length > 0 Then
                Select Case True
                    Case Else
                        objXMLTestWriter.WriteElementString("PlazoCredito", PlazoCredito)
                End Select
            End If
            objXMLTestWriter.WriteElementString("MedioPago", MedioPago)

            'Detalle de Servicio
            objXMLTestWriter.WriteStartElement("DetalleServicio")
            ' Rows are written in table order, and an empty table yields an empty DetalleServicio
            ' element. If the table is missing, Tables returns Nothing and the loop throws.
            For Each dr As DataRow In DetalleServicio.Tables("dtDetalleFactura").Rows

                objXMLTestWriter.WriteStartElement("LineaDetalle")

                ' NumeroLinea takes the row's iddetallemov value, not a loop counter, so the
                ' numbering is whatever the data holds.
                objXMLTestWriter.WriteElementString("NumeroLinea", dr("iddetallemov").ToString)

                objXMLTestWriter.WriteStartElement("Codigo")

                objXMLTestWriter.WriteElementString("Tipo", dr("CODCLAVETRIBUTARIA").ToString)
                objXMLTestWriter.WriteElementString("Codigo", dr("idproducto").ToString)

                objXMLTestWriter.WriteEndElement()

                objXMLTestWriter.WriteElementString("Cantidad", dr("cantidad").ToString)
                objXMLTestWriter.WriteElementString("UnidadMedida", dr("UNIDADPRODUCTO").ToString)
                objXMLTestWriter.WriteElementString("Detalle", dr("NOMPRODUCTO").ToString)
                ' Example: a price of 1500.5 formats as 1500.50000 under a culture that prints a
                ' dot, then that dot becomes whatever GetDecSeparator returns. String.Format uses
                ' the current culture, so if it already prints a comma there is no dot to replace.
                objXMLTestWriter.WriteElementString("PrecioUnitario", String.Format("{0:f5}", dr("preciounitario")).Replace(".", GeneralFunctions.GetDecSeparator))
                objXMLTestWriter.WriteElementString("MontoTotal", String.Format("{0:f5}", dr("montolinea")).Replace(".", GeneralFunctions.GetDecSeparator))
                ' Val reads only a dot as decimal point, so commas are turned into dots first. A
                ' value of 2,5 becomes 2.5 and adds Descuento and NaturalezaDescuento. A value of
                ' 0,00000, or an empty string from DBNull, gives 0 and leaves both out.
                If Val(dr("MontoDescuento").ToString.Replace(",", ".")) > 0.0 Then
                    objXMLTestWriter.WriteElementString("Descuento", String.Format("{0:f5}", dr("MontoDescuento")).Replace(".", GeneralFunctions.GetDecSeparator))
                    objXMLTestWriter.WriteElementString("NaturalezaDescuento", dr("DetalleDescuento").ToString)
                End If

                objXMLTestWriter.WriteElementString("SubTotal", String.Format("{0:f5}", dr("mostotalxlinea")).Replace(".", GeneralFunctions.GetDecSeparator))
                objXMLTestWriter.WriteStartElement("Impuesto")

                objXMLTestWriter.WriteElementString("Codigo", dr("codImpuesto").ToString)
                ' Tarifa uses two decimals, so 13 becomes 13.00 before the separator swap, while
                ' the money fields use five.
                objXMLTestWriter.WriteElementString("Tarifa", String.Format("{0:f2}", dr("porcentajeimpuesto")).Replace(".", GeneralFunctions.GetDecSeparator))
                objXMLTestWriter.WriteElementString("Monto", String.Format("{0:f5}", dr("montoimpuesto")).Replace(".", GeneralFunctions.GetDecSeparator))

                objXMLTestWriter.WriteEndElement() 'Fin Impuesto
                objXMLTestWriter.WriteElementString("MontoTotalLinea", String.Format("{0:f5}", dr("montototallinea")).Replace(".", GeneralFunctions.GetDecSeparator))

                ' Closes LineaDetalle; the earlier unlabelled WriteEndElement closes the inner
                ' Codigo.
                objXMLTestWriter.WriteEndElement()

            Next

            ' Closes DetalleServicio after all rows, including when there were none.
            objXMLTestWriter.WriteEndElement()

            'Fin Detalle de Servicio
            'Totales
            objXMLTestWriter.WriteStartElement("ResumenFactura")

            objXMLTestWriter.WriteElementString("CodigoMoneda", CodigoMoneda)
            objXMLTestWriter.WriteElementString("TipoCambio", TipoCambio)

            'El Total los servicios gravados es el cálculo de todos los servicios que se prestan y que la transacción es Gravada
            objXMLTestWriter.WriteElementString("TotalServGravados", String.Format("{0:f5}", (TotalServGravados)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            ' Each total is written exactly as passed in, with no sum over the detail rows, so
            ' matching line amounts is the caller's duty.
            objXMLTestWriter.WriteElementString("TotalServExentos", String.Format("{0:f5}", (TotalServExentos)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalMercanciasGravadas", String.Format("{0:f5}", (TotalMercanciasGravadas)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalMercanciasExentas", String.Format("{0:f5}", (TotalMercanciasExentas)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalGravado", String.Format("{0:f5}", (TotalGravado)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalExento", String.Format("{0:f5}", (TotalExento)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalVenta", String.Format("{0:f5}", (TotalVenta)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalDescuentos", String.Format("{0:f5}", (TotalDescuentos)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalVentaNeta", String.Format("{0:f5}", (TotalVentaNeta)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalImpuesto", String.Format("{0:f5}", (TotalImpuesto)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))
            objXMLTestWriter.WriteElementString("TotalComprobante", String.Format("{0:f5}", (TotalComprobante)).ToString.Replace(".", GeneralFunctions.GetDecSeparator))

            objXMLTestWriter.WriteEndElement() 'Fin del Resumen de Factura
            'Inicio de Informacion del Consecutivo
            objXMLTestWriter.WriteStartElement("InformacionReferencia")

            ' The reference block reuses the resolution number and date given to the constructor,
            ' and FechaResolucion is written unformatted.
            objXMLTestWriter.WriteElementString("Numero", NumeroResolucion)
            objXMLTestWriter.WriteElementString("FechaEmision", FechaResolucion)

            objXMLTestWriter.WriteEndElement() 'Fin Información del Consecutivo
            objXMLTestWriter.WriteEndElement() 'Fin Tiquete Electronico
            objXMLTestWriter.WriteEndDocument()

            ' Pushes the buffered output into the MemoryStream. CreaXMLFacturaElectronica rewinds
            ' and parses the stream right after this returns, so without the flush Load would see
            ' incomplete XML.
            objXMLTestWriter.Flush()


        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
