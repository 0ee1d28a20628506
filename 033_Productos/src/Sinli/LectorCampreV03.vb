' Parses a fixed-width price-change file into a list of CambioPrecioSinli items, and returns the
' supplier, effective date and currency from its header. Leer reads every line and checks for a
' type 01 line and then a type 02 line. Each later type 03 line becomes one item. The two private
' helpers convert the date and amount fields and throw InvalidDataException on bad input. Any
' format error aborts the whole read, so the caller gets either the full list or an exception.
Namespace Sinli
Public Class LectorCampreV03

    Const AnchoElementosIdentificadoresCamprev03 As Integer = 50

    Const AnchoElementosNumericosCamprev03 As Integer = 127

    ''' <summary>
    ''' Every non-empty line must be exactly this wide, and all the Substring offsets below depend
    ''' on it.
    ''' </summary>
    Const AnchoLineaCamprev03 As Integer = 117

    ''' <summary>
    ''' When the currency is P, both prices of each item are divided by this rate and rounded to two
    ''' decimals.
    ''' </summary>
    Const TasaConversionMoneda As Decimal = 166.386D

    ''' <summary>
    ''' The ByRef outputs are set from the 02 line before any 03 line is checked, so an exception
    ''' later on can leave them already changed in the caller.
    ''' </summary>
    Public Shared Function Leer(ruta As String, ByRef proveedor As String,
                                ByRef fechaAplicacion As Date, ByRef moneda As String) As List(Of CambioPrecioSinli)

        If String.IsNullOrWhiteSpace(ruta) OrElse Not IO.File.Exists(ruta) Then
            Throw New IO.FileNotFoundException("No se encontró el archivo", ruta)
        End If

        Dim lineas As New List(Of String)
        ' Code page 850 is forced, and the False argument turns off byte-order-mark detection.
        Using sr As New IO.StreamReader(ruta, System.Text.Encoding.GetEncoding(850), False)
            Do Until sr.EndOfStream
                lineas.Add(sr.ReadLine())
            Loop
        End Using

        ' This counts raw lines, blank ones included, so the check that at least one 03 item
        ' exists comes after the loop.
        If lineas.Count < 3 Then Throw New IO.InvalidDataException("El archivo debe tener la primer línea de tipo '01', la segunda de tipo '02' y al menos una con datos de precio.")

        'Leo la primer línea y valido que es una línea tipo '01'
        Dim lin01 As String = lineas(0)
        ' CAMPRE must sit at positions 2–7, and the last character, at index 116, must be 0.
        If lin01.Length <> AnchoLineaCamprev03 OrElse lin01.Substring(0, 2) <> "01" OrElse lin01.Substring(2, 6) <> "CAMPRE" OrElse lin01.Substring(116, 1) <> "0" Then
            Throw New IO.InvalidDataException("La primer línea del archivo no es del tipo '01'")
        End If

        'Leo la segunda línea y valido que es una línea tipo '02'
        Dim lin02 As String = lineas(1)
        If lin02.Length <> AnchoLineaCamprev03 OrElse lin02.Substring(0, 2) <> "02" Then
            Throw New IO.InvalidDataException("La segunda línea del archivo no es del tipo '02'")
        End If

        proveedor = lin02.Substring(2, 25).Trim() 'Nombre del proveedor
        fechaAplicacion = ValidarYConvertirFecha(lin02.Substring(65, 8)) 'Fecha de aplicación de la lista
        ' The currency is the single character at index 90, and upper-casing it lets d or p
        ' through.
        moneda = lin02.Substring(90, 1).ToUpperInvariant() 'Moneda de los precios (D o P)
        If moneda <> "D" AndAlso moneda <> "P" Then
            Throw New IO.InvalidDataException("La moneda de la lista de precios debe ser 'P' (Pesos) o 'D' (Dólares).")
        End If

        Dim listaCambios As New List(Of CambioPrecioSinli)

        'Las líneas tipo 03 deben empezar en la tercer línea (índice cero).
        For i As Integer = 2 To lineas.Count - 1
            Dim lin As String = lineas(i)
            ' Only truly empty lines are skipped; a line of spaces fails the width check.
            If lin.Length = 0 Then Continue For
            If lin.Length <> AnchoLineaCamprev03 OrElse lin.Substring(0, 2) <> "03" Then Throw New IO.InvalidDataException($"El archivo no adhiere al formato CamprePrecioV03.2, el elemento {i + 1} no tiene 117 caracteres o no es una línea del tipo '03'")

            ' The offsets are ISBN 2–14, EAN 15–27, reference 28–38, the two prices 39–49 and
            ' 50–60, VAT 61–64, title 65–115 and price type 116.
            Dim item As New CambioPrecioSinli With {.Isbn = lin.Substring(2, 13).Trim(),
                                                   .Ean = lin.Substring(15, 13).Trim(),
                                                   .Referencia = lin.Substring(28, 11).Trim(),
                                                   .PrecioSinIva = ValidarYConvertirAImporte(lin.Substring(39, 11), i + 1),
                                                   .PrecioConIva = ValidarYConvertirAImporte(lin.Substring(50, 11), i + 1),
                                                   .PorcentajeIva = ValidarYConvertirAImporte(lin.Substring(61, 4), i + 1),
                                                   .Titulo = lin.Substring(65, 51).Trim(),
                                                   .TipoPrecio = lin.Substring(116, 1).ToUpperInvariant(),
                                                   .NumeroLinea = i + 1} 'Las líneas en el editor son contadas desde 1
            If item.TipoPrecio <> "F" AndAlso item.TipoPrecio <> "L" Then Throw New IO.InvalidDataException($"La línea {i + 1} del archivo tiene el indicador de tipo de precio incorrecto")
            'Valida que tenga un isbn, EAN o un código interno
            If (item.Isbn.Length = 0 AndAlso item.Ean.Length = 0) AndAlso item.Referencia.Length = 0 Then Throw New IO.InvalidDataException($"El elemento de la línea {i + 1} no tiene ningún código de identificación válido (El isbn, EAN o código interno deben ir obligatoriamente)")
            ' PorcentajeIva is not converted. For example, 123.45 / 166.386 ≈ 0.74195, which is
            ' stored as 0.74.
            If moneda = "P" Then
                item.PrecioSinIva = Decimal.Round(item.PrecioSinIva / TasaConversionMoneda, 2)
                item.PrecioConIva = Decimal.Round(item.PrecioConIva / TasaConversionMoneda, 2)
            End If
            listaCambios.Add(item)
        Next
        'Controla que hubiera precios informados
        If listaCambios.Count = 0 Then Throw New IO.InvalidDataException($"El archivo no contiene líneas de tipo 03 (precios)")

        Return listaCambios
    End Function

    Private Shared Function ValidarYConvertirFecha(c As String) As Date
        Dim fecha As Date
        ' The date must be exactly eight digits in year-month-day order; separators or spaces make
        ' it throw.
        If Not Date.TryParseExact(c, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, fecha) Then
            Throw New IO.InvalidDataException($"La fecha de aplicación '{ c }' no es válida. Debe estar expresada en el formato aaaaMMdd")
        End If
        Return fecha
    End Function

    Private Shared Function ValidarYConvertirAImporte(cad As String, numeroLinea As Integer) As Decimal
        Dim imp As Decimal
        ' AllowDecimalPoint on its own allows no sign and no leading or trailing spaces, so a
        ' blank or space-padded field throws.
        If Not Decimal.TryParse(cad, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, imp) Then
            Throw New IO.InvalidDataException($"El precio de la línea {numeroLinea} no es un importe válido.")
        End If
        ' Fields carry two implied decimals, so 00000012345 becomes 123.45 and a VAT field of 0400
        ' becomes 4.00.
        Return imp / 100D
    End Function

End Class
End Namespace
