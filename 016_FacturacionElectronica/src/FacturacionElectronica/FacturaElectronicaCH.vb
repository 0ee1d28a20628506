' Builds an XML document for one invoice entirely in memory. The constructor only copies its
' arguments into fields. CreaXMLFacturaElectronica then opens a UTF-8 XmlTextWriter over a
' MemoryStream and has CrearDocumentoXMLFacturaElectronica stream the whole element tree into it,
' drawing on those fields and on the rows of one table of the detail DataSet. The stream is then
' loaded back into an XmlDocument, which is returned. Every element and attribute name, and
' several fixed values, comes from StringResources.ReadString by number, so the output layout is
' set purely by the order of the write calls. The fields are the only state the two methods share.
Imports System.Data
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports AccessKeys

Namespace FacturacionElectronica
''' <summary>
''' An instance holds the values for one invoice. Each call to CreaXMLFacturaElectronica builds a
''' fresh document from them, so timestamps taken from DateTime.Now differ between calls.
''' </summary>
Public Class FacturaElectronicaCH

    Dim xmlXAdesp As XmlDocument
    ''' <summary>
    ''' Replaced with a new stream on every call to CreaXMLFacturaElectronica, so it only ever holds
    ''' the output of the latest call.
    ''' </summary>
    Dim msArchivoSalida As System.IO.MemoryStream

#Region "LOCALES GENERALES"
    Dim msNumeroConsecutivo As String = ""
    Dim msNumeroClave As String = ""
    ''' <summary>
    ''' Emisor and receptor values are read while the XML is written. A null object here surfaces
    ''' only then, as an exception from CrearDocumentoXMLFacturaElectronica.
    ''' </summary>
    Dim moEmisor As EmisorCH
    Dim moReceptor As ReceptorCH
    Dim msCondicionVenta As String = ""
    Dim msPlazoCredito As String = ""
    Dim msMedioPago As String = ""
    ''' <summary>
    ''' Must contain the table named by resource 4481, with the columns that the item loop reads by
    ''' name.
    ''' </summary>
    Dim moDetalleServicioPost As DataSet
    Dim msCodigoMoneda As String = ""
    Dim mnTipoCambio As Decimal
    Dim mnTotalServicioGravado, mnTotalServicioExento As Decimal
    Dim mnTotalMercanciaGravada, mnTotalMercanciaExenta As Decimal
    Dim mnTotalGravado, mnTotalExento, mnTotalVenta, mnTotalDescuentos, mnTotalVentaNeta As Decimal
    Dim mnTotalImpuesto, mnTotalComprobante As Decimal

    Dim msNumeroResolucion, msFechaResolucion As String

#End Region
    ''' <summary>
    ''' Only stores the arguments; nothing is validated or computed here. Problems with the data
    ''' therefore show up later, when the XML is built.
    ''' </summary>
    Public Sub New(ByVal numeroConsecutivo As String,
                   ByVal numeroClave As String,
                   ByVal emisor As EmisorCH,
                   ByVal receptor As ReceptorCH,
                   ByVal condicionVenta As String,
                   ByVal plazoCredito As String,
                   ByVal medioPago As String,
                   ByVal dsDetalle As DataSet,
                   ByVal codigoMoneda As String,
                   ByVal tipoCambio As Decimal,
                   ByVal TotalServGravados As Decimal,
                   ByVal TotalServExentos As Decimal,
                   ByVal TotalMercanciasGravadas As Decimal,
                   ByVal TotalMercanciasExentas As Decimal,
                   ByVal TotalGravado As Decimal,
                   ByVal TotalExento As Decimal,
                   ByVal TotalVenta As Decimal,
                   ByVal TotalDescuentos As Decimal,
                   ByVal TotalVentaNeta As Decimal,
                   ByVal TotalImpuesto As Decimal,
                   ByVal TotalComprobante As Decimal,
                   ByVal NumeroResolucion As String,
                   ByVal FechaResolucion As String)

        'XXX SE ASIGNAN LOS VALORES PARA SER USADOS POR LAS CLASES EN EL PROCESO '

        msNumeroConsecutivo = numeroConsecutivo
        msNumeroClave = numeroClave
        moEmisor = emisor
        moReceptor = receptor
        msCondicionVenta = condicionVenta
        msPlazoCredito = plazoCredito
        msMedioPago = medioPago
        moDetalleServicioPost = dsDetalle
        msCodigoMoneda = codigoMoneda
        mnTipoCambio = tipoCambio
        mnTotalServicioGravado = TotalServGravados
        mnTotalServicioExento = TotalServExentos
        mnTotalMercanciaGravada = TotalMercanciasGravadas
        mnTotalMercanciaExenta = TotalMercanciasExentas
        mnTotalGravado = TotalGravado
        mnTotalExento = TotalExento
        mnTotalVenta = TotalVenta
        mnTotalDescuentos = TotalDescuentos
        mnTotalVentaNeta = TotalVentaNeta
        mnTotalImpuesto = TotalImpuesto
        mnTotalComprobante = TotalComprobante
        msNumeroResolucion = NumeroResolucion
        msFechaResolucion = FechaResolucion

    End Sub

#Region "XML FACTURA ELECTRONICA"

    Public Function CreaXMLFacturaElectronica() As XmlDocument
        Dim xmlDoc As XmlDocument

        Try
            'XXX XMLTEXT SOBRE UN MEMORYSTREAM PARA EVITAR CREACIÓN DE ARCHIVOS FÍSICOS
            msArchivoSalida = New System.IO.MemoryStream()
            ' The writer sends UTF-8 bytes into msArchivoSalida, and nothing is written to disk.
            Dim xmltw As New XmlTextWriter(msArchivoSalida, System.Text.Encoding.UTF8)

            'XXX SE CREA EL DOCUMENTO '
            xmlDoc = New XmlDocument()
            ' After this call the stream holds a complete document, since the writer method ends
            ' with WriteEndDocument and Flush.
            CrearDocumentoXMLFacturaElectronica(xmltw)

            ' XmlTextWriter leaves the stream positioned at its end, and Load reads from the
            ' current position. Without this rewind Load finds no content and throws.
            msArchivoSalida.Seek(0, System.IO.SeekOrigin.Begin)
            'XXX XMLDocument DE PRUEBA
            xmlDoc.Load(msArchivoSalida)

            ' Closing the XmlTextWriter also closes msArchivoSalida. That is why it happens only
            ' after Load has read the stream.
            xmltw.Close()

            Return xmlDoc

        Catch ex As Exception
            ' Any failure while writing or loading, such as a missing DataSet table or a null
            ' emisor, is passed on to the caller, and no document is returned.
            Throw ex
        End Try

    End Function

#Region "CREAR XML DOCUMENTO"

    ''' <summary>
    ''' Writes elements strictly in call order. Each WriteEndElement closes the most recently opened
    ''' element, so moving or removing a Start or End call shifts every later element to a different
    ''' parent. The names and fixed values come from numbered string resources.
    ''' </summary>
    Private Sub CrearDocumentoXMLFacturaElectronica(ByVal xmlDoc As XmlTextWriter)

        Try

            xmlDoc.WriteStartDocument()

            ' The root element carries the five attributes written next; these must come before
            ' any child is started.
            xmlDoc.WriteStartElement(StringResources.ReadString(3304))

            xmlDoc.WriteAttributeString(StringResources.ReadString(3321), StringResources.ReadString(3332))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3381), StringResources.ReadString(3400))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3483), StringResources.ReadString(3520))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3603), StringResources.ReadString(3620))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3685), StringResources.ReadString(3700))

            ' This element stays open until WriteEndDocument at the end; the 3738 and 3962 blocks
            ' are both nested inside it.
            xmlDoc.WriteStartElement(StringResources.ReadString(3707))
            xmlDoc.WriteElementString(StringResources.ReadString(3720), StringResources.ReadString(3725))

            xmlDoc.WriteStartElement(StringResources.ReadString(3738))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3685), StringResources.ReadString(3700))
            ' The emisor's Identificacion_Numero is written in several places in this document
            ' (here, next line, and in the 4095 and 4896 blocks). Changing one occurrence does not
            ' change the others.
            xmlDoc.WriteElementString(StringResources.ReadString(3755), moEmisor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(3774), moEmisor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(3791), moReceptor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(3814), msFechaResolucion)
            xmlDoc.WriteElementString(StringResources.ReadString(3831), msNumeroResolucion)
            ' Each DateTime.Now call reads the clock separately, so timestamps in different
            ' elements can differ slightly.
            xmlDoc.WriteElementString(StringResources.ReadString(3848), DateTime.Now.ToString(StringResources.ReadString(3873)))

            ' Nested inside 3738; the first WriteEndElement below closes this one and the second
            ' closes 3738.
            xmlDoc.WriteStartElement(StringResources.ReadString(3912))
            xmlDoc.WriteElementString(StringResources.ReadString(3931), StringResources.ReadString(3944))
            xmlDoc.WriteElementString(StringResources.ReadString(3949), msNumeroConsecutivo)
            xmlDoc.WriteEndElement()

            xmlDoc.WriteEndElement()

            ' Opened while 3707 is still open, so it becomes a sibling of 3738 under 3707.
            xmlDoc.WriteStartElement(StringResources.ReadString(3962))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3685), StringResources.ReadString(3700))

            xmlDoc.WriteStartElement(StringResources.ReadString(3969))
            xmlDoc.WriteElementString(StringResources.ReadString(3720), StringResources.ReadString(3988))

            ' Contains the header blocks 4022, 4095, 4258 and 4393, and is closed before the item
            ' loop. The items therefore land directly under 3969.
            xmlDoc.WriteStartElement(StringResources.ReadString(4001))

            ' Has attributes only; it is closed right away and gets no child elements.
            xmlDoc.WriteStartElement(StringResources.ReadString(4022))
            xmlDoc.WriteAttributeString(StringResources.ReadString(4033), StringResources.ReadString(3944))
            xmlDoc.WriteAttributeString(StringResources.ReadString(4048), StringResources.ReadString(1410))
            xmlDoc.WriteAttributeString(StringResources.ReadString(4059), DateTime.Now.ToString(StringResources.ReadString(4074)))
            xmlDoc.WriteEndElement()

            xmlDoc.WriteStartElement(StringResources.ReadString(4095))
            xmlDoc.WriteElementString(StringResources.ReadString(4108), moEmisor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(4127), moEmisor.Nombre)
            xmlDoc.WriteElementString(StringResources.ReadString(4140), moEmisor.Giro)
            xmlDoc.WriteElementString(StringResources.ReadString(4157), moEmisor.Identificacion_Numero)
            ' Written as an empty element. Unlike the other emisor fields, it is not taken from
            ' moEmisor.
            xmlDoc.WriteElementString(StringResources.ReadString(4170), "")
            xmlDoc.WriteElementString(StringResources.ReadString(4193), moEmisor.Ubicacion_Direccion)
            xmlDoc.WriteElementString(StringResources.ReadString(4212), moEmisor.Ubicacion_Comuna)
            xmlDoc.WriteElementString(StringResources.ReadString(4233), moEmisor.Ubicacion_Ciudad)
            xmlDoc.WriteEndElement()

            xmlDoc.WriteStartElement(StringResources.ReadString(4258))
            xmlDoc.WriteElementString(StringResources.ReadString(4275), moReceptor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(4292), moReceptor.Nombre)
            ' These four receptor elements are always written with empty content. Only the
            ' identification number and name come from moReceptor.
            xmlDoc.WriteElementString(StringResources.ReadString(4315), "")
            xmlDoc.WriteElementString(StringResources.ReadString(4334), "")
            xmlDoc.WriteElementString(StringResources.ReadString(4351), "")
            xmlDoc.WriteElementString(StringResources.ReadString(4370), "")
            xmlDoc.WriteEndElement()

            xmlDoc.WriteStartElement(StringResources.ReadString(4393))
            ' Each amount is turned into text with the current culture by Decimal.ToString. One
            ' resource string in that text is replaced with another, and the result is passed
            ' through format resource 4423. So the output depends on the machine's culture
            ' settings.
            xmlDoc.WriteElementString(StringResources.ReadString(4408), String.Format(StringResources.ReadString(4423), mnTotalVentaNeta.ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
            xmlDoc.WriteElementString(StringResources.ReadString(4442), String.Format(StringResources.ReadString(4423), mnTotalImpuesto.ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
            xmlDoc.WriteElementString(StringResources.ReadString(4457), String.Format(StringResources.ReadString(4423), mnTotalImpuesto.ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
            xmlDoc.WriteElementString(StringResources.ReadString(4464), String.Format(StringResources.ReadString(4423), mnTotalComprobante.ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
            xmlDoc.WriteEndElement()

            ' Closes 4001, so the item elements that follow are children of 3969.
            xmlDoc.WriteEndElement()

            ' ## DESCRIPCION ## ITEMS DE LA FACTURA'

            Dim CodMoneda As String = ""
            ' One 4496 element per row, in the table's row order. If the table name is not in the
            ' DataSet, Tables returns Nothing and reading Rows throws. An empty table writes no
            ' items and leaves CodMoneda empty.
            For Each dr As DataRow In moDetalleServicioPost.Tables(StringResources.ReadString(4481)).Rows
                xmlDoc.WriteStartElement(StringResources.ReadString(4496))
                xmlDoc.WriteElementString(StringResources.ReadString(4511), dr(StringResources.ReadString(4530)).ToString())
                ' The nested 4555 element holds two values from the row and is closed before the
                ' remaining item fields.
                xmlDoc.WriteStartElement(StringResources.ReadString(4555))
                xmlDoc.WriteElementString(StringResources.ReadString(4570), dr(StringResources.ReadString(4589)).ToString())
                xmlDoc.WriteElementString(StringResources.ReadString(4616), dr(StringResources.ReadString(4635)).ToString())
                xmlDoc.WriteEndElement()
                xmlDoc.WriteElementString(StringResources.ReadString(4666), dr(StringResources.ReadString(4691)).ToString())
                xmlDoc.WriteElementString(StringResources.ReadString(4718), dr(StringResources.ReadString(4733)).ToString())
                xmlDoc.WriteElementString(StringResources.ReadString(4766), dr(StringResources.ReadString(4781)).ToString())
                ' Row amounts go through the same ToString, Replace and format steps as the
                ' totals. The cell is converted to text first, whatever its column type.
                xmlDoc.WriteElementString(StringResources.ReadString(4798), String.Format(StringResources.ReadString(4423), dr(StringResources.ReadString(4813)).ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
                xmlDoc.WriteElementString(StringResources.ReadString(4844), String.Format(StringResources.ReadString(4423), dr(StringResources.ReadString(4863)).ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))

                xmlDoc.WriteEndElement()

                ' Only rows whose 4530 column equals resource 4886 set CodMoneda. With several
                ' matches the last one wins; with none it stays empty.
                If dr(StringResources.ReadString(4530)).ToString() = StringResources.ReadString(4886) Then
                    CodMoneda = dr(StringResources.ReadString(4733)).ToString()
                End If

            Next
            '== FIN ITEMS DE LA FACTURA'

            xmlDoc.WriteEndElement()

            ' A second child of 3962, written after all items.
            xmlDoc.WriteStartElement(StringResources.ReadString(4889))
            xmlDoc.WriteAttributeString(StringResources.ReadString(3685), StringResources.ReadString(3700))

            xmlDoc.WriteStartElement(StringResources.ReadString(4896))
            xmlDoc.WriteElementString(StringResources.ReadString(4901), moEmisor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(4906), StringResources.ReadString(3944))
            xmlDoc.WriteElementString(StringResources.ReadString(4911), StringResources.ReadString(4914))
            xmlDoc.WriteElementString(StringResources.ReadString(4919), DateTime.Now.ToString(StringResources.ReadString(4074)))
            xmlDoc.WriteElementString(StringResources.ReadString(4924), moEmisor.Identificacion_Numero)
            xmlDoc.WriteElementString(StringResources.ReadString(4929), moEmisor.Nombre)
            ' Uses the same total as the 4464 element in the 4393 block, formatted the same way.
            xmlDoc.WriteElementString(StringResources.ReadString(4936), String.Format(StringResources.ReadString(4423), mnTotalComprobante.ToString().Replace(StringResources.ReadString(4436), StringResources.ReadString(4439))))
            ' Holds the value picked up in the item loop, so this element must be written after
            ' that loop.
            xmlDoc.WriteElementString(StringResources.ReadString(4943), CodMoneda)
            ' Written as an empty element.
            xmlDoc.WriteStartElement(StringResources.ReadString(4950))
            xmlDoc.WriteEndElement()
            xmlDoc.WriteElementString(StringResources.ReadString(4957), DateTime.Now.ToString(StringResources.ReadString(3873)))
            xmlDoc.WriteEndElement()

            ' An empty element that sits directly under 4889, after 4896 has been closed.
            xmlDoc.WriteStartElement(StringResources.ReadString(4968))
            xmlDoc.WriteEndElement()
            xmlDoc.WriteElementString(StringResources.ReadString(4977), DateTime.Now.ToString(StringResources.ReadString(3873)))

            ' Closes 4889. The 3962, 3707 and root elements are still open at this point.
            xmlDoc.WriteEndElement()

            ' WriteEndDocument closes every element that is still open, which here means 3962,
            ' 3707 and the root.
            xmlDoc.WriteEndDocument()
            ' Pushes any buffered output into the stream, so it is complete before the caller
            ' rewinds and loads it.
            xmlDoc.Flush()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

#End Region

End Class


End Namespace
