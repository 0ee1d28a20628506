' Holds one book's fields, mostly as plain strings, with nullable decimals for the three price
' figures and an integer line number.
Namespace Sinli
    Public Class LibroSinli
        Public Property Ean As String
        Public Property Isbn As String
        Public Property Referencia As String
        Public Property Titulo As String
        Public Property Subtitulo As String
        Public Property Autores As String
        Public Property Editorial As String
        Public Property Encuadernacion As String
        Public Property Lengua As String
        ''' <summary>
        ''' Date and page count are strings, so this class does no date or number parsing or
        ''' checking.
        ''' </summary>
        Public Property FechaPublicacion As String
        Public Property NumeroPaginas As String
        Public Property Materia As String
        Public Property EstadoCatalogo As String
        ''' <summary>
        ''' Nothing here means the price was never set, which differs from zero.
        ''' </summary>
        Public Property PvpSinIva As Decimal?
        Public Property PvpConIva As Decimal?
        Public Property PorcentajeIva As Decimal?
        Public Property TipoPrecio As String
        Public Property Sinopsis As String
        ''' <summary>
        ''' Defaults to 0 when never assigned.
        ''' </summary>
        Public Property NumeroLinea As Integer
    End Class
End Namespace
