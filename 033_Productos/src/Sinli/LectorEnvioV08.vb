' Reads a fixed-width SINLI shipment file into an EnvioSinli object and throws on the first layout
' or field check that fails. Leer loads every line, checks the two header lines by length and
' fixed markers, slices the second header into fields, and then walks the detail records, handing
' each IL record to ObtenerLinea. The header and the IL records both go through ObtenerFecha and
' ObtenerDecimal for typed values, so any parse failure becomes an InvalidDataException naming the
' field. GTQ amounts are divided by the shared conversion constant only after parsing and
' validation.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Sinli
Public Class LectorEnvioV08

    ''' <summary>
    ''' These are lengths passed to Substring when slicing an IL record, and some are reused for
    ''' more than one field.
    ''' </summary>
    Private Const LONGITUD_ISBN = 117
    Private Const LONGITUD_EAN = 121
    Private Const LONGITUD_TITULO = 309
    Private Const LONGITUD_TIPO_PRECIO_LIBRE = 29
    Private Const LONGITUD_PORCENTAJE_DESCUENTO = 41
    Private Const LONGITUD_REFERENCIA = 111

    ''' <summary>
    ''' This is the divisor for the header Gastos and for the line prices when the currency is GTQ,
    ''' and each result is rounded to two decimals.
    ''' </summary>
    Private Const PESETAS_EURO As Decimal = 166.386D

    ''' <summary>
    ''' All members are shared and hold no state between calls. A blank or missing path throws
    ''' FileNotFoundException before anything is read.
    ''' </summary>
    Public Shared Function Leer(ByVal ruta As String) As EnvioSinli
        If String.IsNullOrWhiteSpace(ruta) OrElse Not File.Exists(ruta) Then
            Throw New FileNotFoundException("Fichero no encontrado", ruta)
        End If
        Dim lineas As New List(Of String)
        ' Latin-1 is the default encoding, but passing True lets a byte order mark at the start of
        ' the file override it.
        Using reader As StreamReader = New StreamReader(ruta, Encoding.GetEncoding("iso-8859-1"), True)
            While reader.EndOfStream = False
                lineas.Add(reader.ReadLine())
            End While
        End Using
        ' Both header lines must exist before lineas(0) and lineas(1) are indexed below.
        If lineas.Count < 2 Then
            Throw New InvalidDataException("El Sinli debe tener 2 lineas o más")
        End If
        Dim l1 = lineas.Item(0)
        ' The first line must be exactly 52 characters, begin with the fixed marker, carry SISLI
        ' in characters 22 to 37 after trimming, and have "0003" at characters 38 to 41.
        If l1.Length <> 52 OrElse
                l1.Substring(0, 14) <> "CECECE--------" OrElse
                l1.Substring(22, 16).Trim() <> "SISLI" OrElse
                l1.Substring(38, 4) <> "0003" Then
            Throw New InvalidDataException("Fallo en la linea 1, cabecera del sinli")
        End If
        Dim l2 = lineas.Item(1)
        If l2.Length <> 178 OrElse
                l2.Substring(38, 4) <> "0003" Then
            Throw New InvalidDataException("Fallo en la linea 2, cabecera del sinli")
        End If
        ' Fields are cut at fixed zero-based offsets. Text fields are trimmed, but codes are only
        ' upper-cased, so a blank two-character code stays "  " for the comparisons below.
        Dim resultado As New EnvioSinli With {
            .Proveedor = l2.Substring(8, 30).Trim(),
            .Cliente = l2.Substring(38, 15).Trim(),
            .NumeroAlbaran = l2.Substring(53, 11).Trim(),
            .FechaDocumento = ObtenerFecha(l2.Substring(64, 8), "Fecha del documento"),
            .TipoDocumento = l2.Substring(72, 2).ToUpperInvariant,
            .TipoEnvio = l2.Substring(74, 2).ToUpperInvariant,
            .Feria = l2.Substring(76, 2).ToUpperInvariant,
            .Gastos = ObtenerDecimal(l2.Substring(102, 10), "Gastos envio"),
            .Moneda = l2.Substring(112, 3).ToUpperInvariant,
            .Buzon = l2.Substring(115, 10).Trim(),
            .Lineas = New List(Of LineaEnvioSinli),
            .Mensajes = New List(Of String)
        }
        ' The checks form one ElseIf chain, so only the first failure is reported, and the GTQ
        ' conversion is reached only when every earlier check passes.
        With resultado
            If .NumeroAlbaran.Length = 0 Then
                Throw New InvalidDataException("El numero de albaran no puede estar vacio")
            ElseIf .TipoDocumento <> "FV" AndAlso .TipoDocumento <> "NV" Then
                Throw New InvalidDataException("El tipo de documento debe ser FV o NV")
            ElseIf .TipoEnvio <> "ER" AndAlso .TipoEnvio <> "IM" AndAlso .TipoEnvio <> "IC" Then
                Throw New InvalidDataException("El tipo de envio debe ser ER, IM o IC")
            ElseIf .Feria <> "  " AndAlso .Feria <> "01" Then
                Throw New InvalidDataException("El codigo de feria debe estar vacio o ser 01")
            ElseIf .Moneda <> "EUR" AndAlso .Moneda <> "GTQ" Then
                Throw New InvalidDataException("La moneda debe ser EUR o GTQ")
            ElseIf .Moneda = "GTQ" Then
                ' For example, Gastos of 1663.86 becomes 1663.86 / 166.386 = 10.00.
                .Gastos = Decimal.Round(.Gastos / PESETAS_EURO, 2)
            End If
            ' Detail records run from the third line (index 2) through the second-to-last line,
            ' and the last line is not visited. Messages report i + 1 as the 1-based line number
            ' in the file.
            For i = 2 To lineas.Count() - 2
                Dim l = lineas.Item(i)
                ' Empty lines are skipped and never checked for a record type.
                If l.Length = 0 Then
                    Continue For
                End If
                ' Records are dispatched on their two-character type. CI and IN records are only
                ' checked for length, and their content is ignored.
                Select Case l.Substring(0, 2)
                    Case "IL"
                        If l.Length <> 771 Then
                            Throw New InvalidDataException($"La linea {i + 1} debe tener una longitud de 771 caracteres")
                        End If
                        .Lineas.Add(ObtenerLinea(l, i + 1, .Moneda))
                    Case "CI"
                        If l.Length <> 772 Then
                            Throw New InvalidDataException($"La linea {i + 1} debe tener una longitud de 772 caracteres")
                        End If
                    Case "IN"
                        If l.Length <> 772 Then
                            Throw New InvalidDataException($"La linea {i + 1} debe tener una longitud de 772 caracteres")
                        End If
                    Case "IV"
                        If l.Length <> 311 Then
                            Throw New InvalidDataException($"La linea {i + 1} debe tener una longitud de 311 caracteres")
                        End If
                        ' IV records are only counted, and nothing from them is stored.
                        .EstadosIncluidos += 1
                    Case "II"
                        If l.Length <> 771 Then
                            Throw New InvalidDataException($"La linea {i + 1} debe tener una longitud de 771 caracteres")
                        End If
                        ' For II records, the 120 characters after the type are kept, trimmed, as
                        ' a message.
                        .Mensajes.Add(l.Substring(2, 120).Trim)
                    Case Else
                        Throw New InvalidDataException($"La linea {i + 1} debe empezar por 'IL', 'CI', 'IN', 'IV', 'II'")
                End Select
            Next
            ' At least one IL record is required, so a file with only other record types is
            ' rejected.
            If .Lineas.Count() = 0 Then
                Throw New InvalidDataException("El sinli debe contener lineas de pedido")
            End If
        End With
        Return resultado
    End Function

    ''' <summary>
    ''' Builds one LineaEnvioSinli from an IL record. The header currency decides whether prices are
    ''' converted, and numeroLinea is both stored and used in error messages.
    ''' </summary>
    Private Shared Function ObtenerLinea(ByVal cl As String, ByVal numeroLinea As Integer, ByVal moneda As String) As LineaEnvioSinli
        Dim unidades As Decimal
        ' The quantity must parse with invariant culture and be greater than zero, so zero and
        ' negative values are rejected with the same message as an empty value.
        If Not Decimal.TryParse(cl.Substring(96, LONGITUD_ISBN), NumberStyles.Float, CultureInfo.InvariantCulture, unidades) OrElse unidades <= 0 Then
            Throw New InvalidDataException($"Las unidades de la linea {numeroLinea} no pueden estar vacios")
        End If
        Dim fechaDevolucion As Date? = Nothing
        ' The return date is optional: blank characters 211 to 218 leave it as Nothing, and any
        ' other value must be a valid ddMMyyyy date.
        Dim fd = cl.Substring(211, 8).Trim()
        If fd.Length > 0 Then
            fechaDevolucion = ObtenerFecha(fd, $"Fecha de devolucion linea {numeroLinea}")
        End If
        Dim l As New LineaEnvioSinli With {
            .Isbn = cl.Substring(28, LONGITUD_ISBN).Trim(),
            .Ean = cl.Substring(145, LONGITUD_EAN).Trim(),
            .Referencia = cl.Substring(774, LONGITUD_REFERENCIA).Trim(),
            .Titulo = cl.Substring(447, LONGITUD_TITULO).Trim(),
            .Cantidad = unidades,
            .PrecioSinIva = ObtenerDecimal(cl.Substring(122, 19), $"Precio sin iva de la linea {numeroLinea}"),
            .PrecioConIva = ObtenerDecimal(cl.Substring(141, 19), $"Precio con iva de la linea {numeroLinea}"),
            .Descuento = ObtenerDecimal(cl.Substring(219, LONGITUD_PORCENTAJE_DESCUENTO), $"Descuento de la linea {numeroLinea}"),
            .PorcentajeIva = ObtenerDecimal(cl.Substring(260, LONGITUD_PORCENTAJE_DESCUENTO), $"Porcentaje iva de la linea {numeroLinea}"),
            .Novedad = cl.Substring(370, 2).ToUpperInvariant,
            .TipoPrecio = cl.Substring(372, 2).ToUpperInvariant,
            .FechaDevolucion = fechaDevolucion,
            .CodigoPedido = cl.Substring(483, 10).Trim(),
            .Autores = cl.Substring(515, LONGITUD_REFERENCIA).Trim(),
            .TipoPrecioLibre = cl.Substring(673, LONGITUD_TIPO_PRECIO_LIBRE).Trim().ToUpperInvariant(),
            .NumeroLinea = numeroLinea
        }
        With l
            ' At least one product code among Isbn, Ean and Referencia is required. After that,
            ' Novedad may be blank or NV, TipoPrecio may be blank or PV, and TipoPrecioLibre is
            ' checked against TipoPrecio.
            If .Isbn.Length = 0 AndAlso .Ean.Length = 0 AndAlso .Referencia.Length = 0 Then
                Throw New InvalidDataException($"La linea {numeroLinea} debe tener CodigoProducto")
            ElseIf .Novedad <> "  " AndAlso .Novedad <> "NV" Then
                Throw New InvalidDataException($"La indicación de novedades de la linea {numeroLinea} debe estar vacia o contener 'NV'")
            ElseIf .TipoPrecio <> "  " AndAlso .TipoPrecio <> "PV" Then
                Throw New InvalidDataException($"El tipo de precio de la linea {numeroLinea}, debe estar vacio o contener 'PV'")
            ElseIf .TipoPrecio = "PV" AndAlso .TipoPrecioLibre <> "" AndAlso .TipoPrecioLibre <> "VP" Then
                Throw New InvalidDataException($"El tipo de precio libre de la linea {numeroLinea}, debe estar vacio o contener 'VP'")
            ElseIf .TipoPrecio = "  " AndAlso .TipoPrecioLibre.Length > 0 AndAlso .TipoPrecioLibre <> "  " AndAlso .TipoPrecioLibre <> "VP" Then
                Throw New InvalidDataException($"Si el tipo de precio libre de la linea {numeroLinea}, contiene un valor, el tipo de precio debe ser PV")
            ElseIf moneda = "GTQ" Then
                ' Prices are converted only after every check passes, with the same rounding as
                ' the header Gastos.
                .PrecioSinIva = Decimal.Round(.PrecioSinIva / PESETAS_EURO, 2)
                .PrecioConIva = Decimal.Round(.PrecioConIva / PESETAS_EURO, 2)
            End If
        End With
        Return l
    End Function

    ''' <summary>
    ''' The value must be exactly ddMMyyyy, eight digits with no separators, parsed with invariant
    ''' culture. The error message includes the raw value.
    ''' </summary>
    Private Shared Function ObtenerFecha(ByVal valor As String, ByVal campo As String) As Date
        Dim fecha As Date
        If Date.TryParseExact(valor,
                              "ddMMyyyy",
                              CultureInfo.InvariantCulture,
                              DateTimeStyles.None,
                              fecha) = False Then
            Throw New InvalidDataException("El " & campo & " debe ser una fecha valida en formato ddMMyyyy (" & valor & ")")
        End If
        Return fecha
    End Function

    Private Shared Function ObtenerDecimal(ByVal valor As String, ByVal campo As String) As Decimal
        Dim resultado As Decimal
        ' NumberStyles.Number accepts surrounding spaces, a sign and a decimal point, so padded
        ' fields parse. The result carries two implied decimals: "0001250" becomes 1250 / 100 =
        ' 12.50.
        If Decimal.TryParse(valor, NumberStyles.Number, CultureInfo.InvariantCulture, resultado) = False Then
            Throw New InvalidDataException($"El {campo}, debe ser un valor numerico")
        End If
        Return resultado / 100
    End Function

End Class
End Namespace
