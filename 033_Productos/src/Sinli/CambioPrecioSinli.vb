' Holds one price change for a book: its ISBN, EAN and reference, the price with and without VAT,
' the VAT percentage, title, price type and the source line number.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Utilidades

Namespace Sinli
Public Class CambioPrecioSinli
    Public Property Isbn As String
    Public Property Ean As String
    Public Property Referencia As String
    Public Property PrecioSinIva As Decimal
    Public Property PrecioConIva As Decimal
    Public Property PorcentajeIva As Decimal
    Public Property Titulo As String
    Public Property TipoPrecio As String
    Public Property NumeroLinea As Integer
End Class
End Namespace
