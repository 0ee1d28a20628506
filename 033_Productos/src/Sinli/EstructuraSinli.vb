' Plain data holders with no logic: EnvioSinli holds one document's header values and a list of
' LineaEnvioSinli entries, each entry holding codes, a title, quantity, price, discount and
' tax-rate values.
Namespace Sinli
    Public Class LineaEnvioSinli
        Public Property Isbn As String
        Public Property Ean As String
        Public Property Referencia As String
        Public Property Titulo As String
        Public Property Cantidad As Decimal
        Public Property PrecioSinIva As Decimal
        Public Property PrecioConIva As Decimal
        Public Property Descuento As Decimal
        Public Property PorcentajeIva As Decimal
        Public Property Novedad As String
        Public Property TipoPrecio As String
        ''' <summary>
        ''' Nullable, so an entry can have no value here; FechaDocumento below is not nullable and
        ''' reads as Date.MinValue when never set.
        ''' </summary>
        Public Property FechaDevolucion As Date?
        Public Property CodigoPedido As String
        Public Property Autores As String
        Public Property TipoPrecioLibre As String
        Public Property NumeroLinea As Integer
    End Class

    Public Class EnvioSinli
        Public Property Proveedor As String
        Public Property Cliente As String
        Public Property NumeroAlbaran As String
        Public Property FechaDocumento As Date
        Public Property TipoDocumento As String
        Public Property TipoEnvio As String
        Public Property Feria As String
        Public Property Gastos As Decimal
        Public Property Moneda As String
        Public Property Buzon As String
        ''' <summary>
        ''' Neither list is created here, so Lineas and Mensajes stay Nothing until assigned; create
        ''' each list before adding items.
        ''' </summary>
        Public Property Lineas As List(Of LineaEnvioSinli)
        Public Property EstadosIncluidos As Integer
        Public Property Mensajes As List(Of String)
    End Class
End Namespace
