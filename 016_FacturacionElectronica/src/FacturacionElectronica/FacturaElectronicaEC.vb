Imports System.Xml

Namespace FacturacionElectronica
''' <summary>
''' The EC invoice: the EC ticket's document (TiqueteElectronicoEC) under a FacturaElectronica
''' root, with the receiver after the issuer.
''' </summary>
Public Class FacturaElectronicaEC
    Private ReadOnly tiquete As TiqueteElectronicoEC
    Private ReadOnly receptor As ReceptorEC

    Public Sub New(ByVal numeroConsecutivo As String, ByVal numeroClave As String, ByVal emisor As EmisorEC, ByVal receptor As ReceptorEC, ByVal condicionVenta As String, ByVal plazoCredito As String, ByVal medioPago As String, ByVal dsDetalle As System.Data.DataSet,
                    ByVal codigoMoneda As String, ByVal tipoCambio As Decimal, ByVal TotalServGravados As Decimal, ByVal TotalServExentos As Decimal, ByVal TotalMercanciasGravadas As Decimal, ByVal TotalMercanciasExentas As Decimal,
                    ByVal TotalGravado As Decimal, ByVal TotalExento As Decimal, ByVal TotalVenta As Decimal, ByVal TotalDescuentos As Decimal, ByVal TotalVentaNeta As Decimal, ByVal TotalImpuesto As Decimal,
                    ByVal TotalComprobante As Decimal, ByVal NumeroResolucion As String, ByVal FechaResolucion As String)
        tiquete = New TiqueteElectronicoEC(numeroConsecutivo, numeroClave, emisor, condicionVenta, plazoCredito, medioPago, dsDetalle, codigoMoneda, tipoCambio,
                                           TotalServGravados, TotalServExentos, TotalMercanciasGravadas, TotalMercanciasExentas, TotalGravado, TotalExento,
                                           TotalVenta, TotalDescuentos, TotalVentaNeta, TotalImpuesto, TotalComprobante, NumeroResolucion, FechaResolucion)
        Me.receptor = receptor
    End Sub

    Public Function CreaXMLFacturaElectronica() As XmlDocument
        Dim ticket As XmlDocument = tiquete.CreaXMLFacturaElectronica()
        Dim ns As String = "https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/facturaElectronica"
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        Dim raiz As XmlElement = doc.AppendChild(doc.CreateElement("FacturaElectronica", ns))
        For Each nodo As XmlNode In ticket.DocumentElement.ChildNodes
            Dim copia As XmlElement = doc.CreateElement(nodo.LocalName, ns)
            copia.InnerXml = nodo.InnerXml
            raiz.AppendChild(copia)
            If nodo.LocalName = "Emisor" Then
                Dim r As XmlElement = raiz.AppendChild(doc.CreateElement("Receptor", ns))
                r.AppendChild(doc.CreateElement("Nombre", ns)).InnerText = receptor.Nombre
                r.AppendChild(doc.CreateElement("Identificacion_Tipo", ns)).InnerText = receptor.Identificacion_Tipo
                r.AppendChild(doc.CreateElement("Identificacion_Numero", ns)).InnerText = receptor.Identificacion_Numero
                r.AppendChild(doc.CreateElement("Telefono", ns)).InnerText = receptor.Telefono_Numero
                r.AppendChild(doc.CreateElement("CorreoElectronico", ns)).InnerText = receptor.CorreoElectronico
            End If
        Next
        Return doc
    End Function
End Class
End Namespace
