' Builds an electronic receipt as XML, rooted at "TiqueteElectronico", from issuer data, a DataSet
' of detail lines and summary totals that the caller has already computed and passed to the
' constructor. CreaXMLFacturaElectronica opens an in-memory stream and an XmlTextWriter over it,
' then hands the writer to CreaEstructuraXML. That method writes the whole tree in a fixed order
' and flushes. The stream is then rewound and parsed into the XmlDocument that is returned.
' Decimal values are written with a point as the separator whatever the current culture, and each
' call stamps a fresh emission time.
Imports System.Xml
Imports System.IO
Imports System.Text
Imports AccessKeys

Namespace FacturacionElectronica
''' <summary>
''' Every input is taken once in the constructor, and nothing in this class changes it afterwards,
''' so repeated calls to CreaXMLFacturaElectronica write the same data except for FechaEmision.
''' </summary>
Public Class TiqueteElectronicoCR

#Region "Propiedades"

    Private _xmlFacturaElectronica As XmlDocument

    ''' <summary>
    ''' Target of the writer during one build; it is replaced by a new stream on each call to
    ''' CreaXMLFacturaElectronica.
    ''' </summary>
    Private _xmlFacturaElectronicaMemoria As MemoryStream

    Private _numeroConsecutivo As String = ""

    Private _numeroClave As String = ""

    ''' <summary>
    ''' Read member by member with no Nothing check while the Emisor block is written, so it must be
    ''' set before building.
    ''' </summary>
    Private _emisor As EmisorCR

    Private _condicionVenta As String = ""

    ''' <summary>
    ''' An empty string leaves the PlazoCredito element out of the output altogether.
    ''' </summary>
    Private _plazoCredito As String = ""

    Private _medioPago As String = ""

    ''' <summary>
    ''' Must contain a table named "Detalle"; each of its rows becomes one LineaDetalle, in row
    ''' order.
    ''' </summary>
    Private _dsDetalle As DataSet

    Private _codigoMoneda As String = ""

    ''' <summary>
    ''' Written with only its decimal comma swapped for a point, without the two-decimal rounding
    ''' applied to the totals.
    ''' </summary>
    Private _tipoCambio As Decimal

    ''' <summary>
    ''' The totals are stored as given and rounded only when written; they are not checked against
    ''' the detail rows.
    ''' </summary>
    Private _TotalServGravados As Decimal

    Private _TotalServExentos As Decimal

    Private _TotalMercanciasGravadas As Decimal

    Private _TotalMercanciasExentas As Decimal

    Private _TotalGravado As Decimal

    Private _TotalExento As Decimal

    Private _TotalVenta As Decimal

    Private _TotalDescuentos As Decimal

    Private _TotalVentaNeta As Decimal

    Private _TotalImpuesto As Decimal

    Private _TotalComprobante As Decimal

    ''' <summary>
    ''' Copied verbatim into the Normativa block at the end of the document.
    ''' </summary>
    Private _NumeroResolucion As String

    Private _FechaResolucion As String

#End Region

#Region "Inicializar"

    ''' <summary>
    ''' Only assigns fields; no argument is validated here, so bad values surface later while the
    ''' XML is written.
    ''' </summary>
    Public Sub New(numeroConsecutivo As String, numeroClave As String, emisor As EmisorCR, condicionVenta As String, plazoCredito As String,
                   medioPago As String, dsDetalle As DataSet, codigoMoneda As String, tipoCambio As Decimal, TotalServGravados As Decimal,
                   TotalServExentos As Decimal, TotalMercanciasGravadas As Decimal, TotalMercanciasExentas As Decimal, TotalGravado As Decimal,
                   TotalExento As Decimal, TotalVenta As Decimal, TotalDescuentos As Decimal, TotalVentaNeta As Decimal, TotalImpuesto As Decimal,
                   TotalComprobante As Decimal, NumeroResolucion As String, FechaResolucion As String)

        _numeroConsecutivo = numeroConsecutivo

        _numeroClave = numeroClave

        _emisor = emisor

        _condicionVenta = condicionVenta

        _plazoCredito = plazoCredito

        _medioPago = medioPago

        _dsDetalle = dsDetalle

        _codigoMoneda = codigoMoneda

        _tipoCambio = tipoCambio

        _TotalServGravados = TotalServGravados

        _TotalServExentos = TotalServExentos

        _TotalMercanciasGravadas = TotalMercanciasGravadas

        _TotalMercanciasExentas = TotalMercanciasExentas

        _TotalGravado = TotalGravado

        _TotalExento = TotalExento

        _TotalVenta = TotalVenta

        _TotalDescuentos = TotalDescuentos

        _TotalVentaNeta = TotalVentaNeta

        _TotalImpuesto = TotalImpuesto

        _TotalComprobante = TotalComprobante

        _NumeroResolucion = NumeroResolucion

        _FechaResolucion = FechaResolucion

    End Sub

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Returns a parsed document rather than raw bytes, so callers can inspect or sign the tree;
    ''' any exception is rethrown to the caller.
    ''' </summary>
    Public Function CreaXMLFacturaElectronica() As XmlDocument

        Try

            ' A new stream per call keeps the output of an earlier build from mixing into this
            ' one.
            _xmlFacturaElectronicaMemoria = New MemoryStream()
            Dim xmlWriter As New XmlTextWriter(_xmlFacturaElectronicaMemoria, Encoding.UTF8)
            Dim xmlDocument As New XmlDocument

            CreaEstructuraXML(xmlWriter)

            ' CreaEstructuraXML flushes the writer, so every byte is in the stream by now, but the
            ' stream position sits at its end; without rewinding, Load would start reading at the
            ' end and find no document.
            _xmlFacturaElectronicaMemoria.Seek(0, SeekOrigin.Begin)
            xmlDocument.Load(_xmlFacturaElectronicaMemoria)
            ' The writer is closed only after Load has finished reading, because closing it also
            ' closes the stream that Load needs.
            xmlWriter.Close()

            Return xmlDocument

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Writes elements strictly in sequence: root with namespace attributes, Clave,
    ''' NumeroConsecutivo, FechaEmision, Emisor, sale terms, DetalleServicio, ResumenFactura and
    ''' Normativa. Every start element is matched by an end element, so reordering calls changes the
    ''' structure of the tree.
    ''' </summary>
    Private Sub CreaEstructuraXML(ByVal writer As XmlTextWriter)

        Try

            'Inicio del Documento
            writer.WriteStartDocument()

            'Inicio del nodo raiz
            writer.WriteStartElement("TiqueteElectronico")
            writer.WriteAttributeString("xmlns", "https://tribunet.hacienda.go.cr/docs/esquemas/2016/v4.2/tiqueteElectronico")
            writer.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            writer.WriteAttributeString("xsi:schemaLocation", "https://tribunet.hacienda.go.cr/docs/esquemas/2016/v4.2/tiqueteElectronico ")

            'Informacion general
            writer.WriteElementString("Clave", _numeroClave)
            writer.WriteElementString("NumeroConsecutivo", _numeroConsecutivo)
            ' The "s" pattern gives local time as year-month-dayThour:minute:second with no
            ' time-zone offset, taken at the moment of writing.
            writer.WriteElementString("FechaEmision", DateTime.Now.ToString("s"))

            'Informacion del emisor
            writer.WriteStartElement("Emisor")
            writer.WriteElementString("Nombre", _emisor.Nombre)

            writer.WriteStartElement("Identificacion")
            writer.WriteElementString("Tipo", _emisor.Identificacion_Tipo)
            writer.WriteElementString("Numero", _emisor.Identificacion_Numero)
            writer.WriteEndElement()

            writer.WriteStartElement("Ubicacion")
            writer.WriteElementString("Provincia", _emisor.Ubicacion_Provincia)
            writer.WriteElementString("Canton", _emisor.Ubicacion_Canton)
            writer.WriteElementString("Distrito", _emisor.Ubicacion_Distrito)
            writer.WriteElementString("Barrio", _emisor.Ubicacion_Barrio)
            writer.WriteElementString("OtrasSenas", _emisor.Ubicacion_OtrasSenas)
            writer.WriteEndElement()

            writer.WriteStartElement("Telefono")
            writer.WriteElementString("CodigoPais", _emisor.Telefono_CodigoPais)
            ' Converted with ToString because it is written as element text.
            writer.WriteElementString("NumTelefono", _emisor.Telefono_Numero.ToString)
            writer.WriteEndElement()

            writer.WriteElementString("CorreoElectronico", _emisor.CorreoElectronico)

            ' Closes the Emisor element opened above.
            writer.WriteEndElement()

            writer.WriteElementString("CondicionVenta", _condicionVenta)
            ' Length is checked rather than Nothing, so the field must hold a string; an empty one
            ' skips the element.
            If _plazoCredito.Length > 0 Then
                writer.WriteElementString("PlazoCredito", _plazoCredito)
            End If
            writer.WriteElementString("MedioPago", _medioPago)

            'Input para el detalle de la factura
            writer.WriteStartElement("DetalleServicio")
            ' Each row is read by column name, and a missing column raises an exception that
            ' aborts the whole build.
            For Each detalle As DataRow In _dsDetalle.Tables("Detalle").Rows
                writer.WriteStartElement("LineaDetalle")

                writer.WriteElementString("NumeroLinea", detalle("NumeroLinea").ToString)
                ' Element and column names in the detail block come from StringResources by index;
                ' the same index is used for more than one element name.
                writer.WriteElementString(StringResources.ReadString(5698), detalle(StringResources.ReadString(9266)).ToString)

                writer.WriteStartElement(StringResources.ReadString(9291))
                writer.WriteElementString("Tipo", detalle(StringResources.ReadString(4589)).ToString)
                writer.WriteElementString(StringResources.ReadString(5698), detalle(StringResources.ReadString(4635)).ToString)
                writer.WriteEndElement()

                writer.WriteElementString(StringResources.ReadString(5711), detalle(StringResources.ReadString(4781)).ToString)

                writer.WriteElementString(StringResources.ReadString(4666), detalle(StringResources.ReadString(4691)).ToString)

                writer.WriteElementString(StringResources.ReadString(4496), detalle(StringResources.ReadString(4733)).ToString)

                ' Cell text is written after swapping a comma for a point, so a cell showing
                ' "15,50" becomes "15.50"; the cell value is not rounded here.
                writer.WriteElementString(StringResources.ReadString(5728), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(4813)).ToString().Replace(",", ".")))

                writer.WriteElementString(StringResources.ReadString(5757), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(4863)).ToString().Replace(",", ".")))

                ' Val reads only the leading number of the text, so a decimal comma is first
                ' turned into a point: "12,5" gives 12.5, and text that does not start with a
                ' digit gives 0. The discount block is written only when that number is above
                ' zero, so a zero, negative or non-numeric discount leaves it out.
                If Val(detalle(StringResources.ReadString(5778)).ToString().Replace(",", ".")) > 0 Then
                    writer.WriteStartElement(StringResources.ReadString(8276))

                    writer.WriteElementString(StringResources.ReadString(5809), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(5778)).ToString().Replace(",", ".")))
                    writer.WriteElementString(StringResources.ReadString(5838), detalle(StringResources.ReadString(5877)).ToString)

                    writer.WriteEndElement()
                End If

                writer.WriteElementString(StringResources.ReadString(5918), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(5935)).ToString().Replace(",", ".")))

                writer.WriteElementString(StringResources.ReadString(9322), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(9349)).ToString().Replace(",", ".")))

                writer.WriteStartElement(StringResources.ReadString(5954))
                writer.WriteElementString(StringResources.ReadString(5698), detalle(StringResources.ReadString(5971)).ToString)
                writer.WriteElementString(StringResources.ReadString(9378), detalle(StringResources.ReadString(9403)).ToString)
                ' This value uses a format string read from StringResources instead of the
                ' two-decimal pattern used by its neighbours.
                writer.WriteElementString(StringResources.ReadString(6002), String.Format(StringResources.ReadString(6015), detalle(StringResources.ReadString(6028)).ToString().Replace(",", ".")))
                writer.WriteElementString(StringResources.ReadString(6059), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(6070)).ToString().Replace(",", ".")))
                writer.WriteEndElement()

                writer.WriteElementString(StringResources.ReadString(6099), String.Format("{" + "0:N2" + "}", detalle(StringResources.ReadString(6130)).ToString().Replace(",", ".")))

                writer.WriteEndElement()


            Next

            writer.WriteEndElement() 'total detalle factura

            'Resumen de totales
            writer.WriteStartElement("ResumenFactura")

            writer.WriteElementString("CodigoMoneda", _codigoMoneda)
            ' In a culture that uses a comma, a rate of 540,25 is written as "540.25".
            writer.WriteElementString("TipoCambio", _tipoCambio.ToString().Replace(",", "."))

            ' Each total is rounded to two places with midpoints away from zero, then converted to
            ' text with any comma swapped for a point: 10.125 becomes 10.13, and -10.125 becomes
            ' -10.13.
            writer.WriteElementString("TotalServGravados", String.Format("{" + "0:N2" + "}", Math.Round(_TotalServGravados, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalServExentos", String.Format("{" + "0:N2" + "}", Math.Round(_TotalServExentos, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalMercanciasGravadas", String.Format("{" + "0:N2" + "}", Math.Round(_TotalMercanciasGravadas, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalMercanciasExentas", String.Format("{" + "0:N2" + "}", Math.Round(_TotalMercanciasExentas, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalGravado", String.Format("{" + "0:N2" + "}", Math.Round(_TotalGravado, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalExento", String.Format("{" + "0:N2" + "}", Math.Round(_TotalExento, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalVenta", String.Format("{" + "0:N2" + "}", Math.Round(_TotalVenta, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalDescuentos", String.Format("{" + "0:N2" + "}", Math.Round(_TotalDescuentos, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalVentaNeta", String.Format("{" + "0:N2" + "}", Math.Round(_TotalVentaNeta, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalImpuesto", String.Format("{" + "0:N2" + "}", Math.Round(_TotalImpuesto, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteElementString("TotalComprobante", String.Format("{" + "0:N2" + "}", Math.Round(_TotalComprobante, 2, MidpointRounding.AwayFromZero).ToString().Replace(",", ".")))

            writer.WriteEndElement()

            ' Written last inside the root, so the root's end element and the document end follow
            ' right after it.
            writer.WriteStartElement("Normativa")
            writer.WriteElementString("NumeroResolucion", _NumeroResolucion)
            writer.WriteElementString("FechaResolucion", _FechaResolucion)
            writer.WriteEndElement()

            'Final del nodo raiz
            writer.WriteEndElement()

            'Final del documento
            writer.WriteEndDocument()

            'escribiendo cambios
            writer.Flush()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region


End Class
End Namespace
