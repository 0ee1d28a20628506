' Builds identifier strings for electronic documents by checking field lengths, padding fields
' with zeros to fixed widths, joining them and adding check digits. BuildAccessKey joins its
' fields with a random 8-character code from RandomCode, then appends a modulo-11 digit from
' ComputeCheckDigit. BuildDocumentKey only checks and joins its fields into exactly 50 characters.
' BuildRetentionNumber computes its own weighted modulo-11 digit. Fixed fragments, the character
' set and the exception messages all come from StringResources by index, and invalid input raises
' an Exception carrying one of those messages.
Imports System.Xml.Serialization
Imports System

Namespace AccessKeys
Module AccessKeyBuilder

    ''' <summary>
    ''' Calcula el Código Verificador para los tipos de documento (FACTURAS, ND, NC, GUIAS REMISION, COMPROBANTE RETENCION)
    ''' </summary>
    ''' <param name="cCodigoEntrada"></param>
    ''' <returns></returns>
    Public Function ComputeCheckDigit(cCodigoEntrada As String) As String
        ' Reads exactly characters 48 down to 1 of the input. The input therefore needs at least
        ' 48 characters, each convertible to a digit, and anything after position 48 is ignored.
        Dim resultado As String
        ' codigoverificador=modulo11( cCadena )
        ' Retorna el digito verificador de la cadena enviada, segun algoritmo modulo 11
        resultado = ""
        'Declaraciones exclusivas para esta función
        Dim factor As Integer = 2
        Dim valor As Integer = 0
        Dim suma As Integer = 0
        Dim posicion As Integer = 48

        ' Weights cycle 2 to 7 from the right: position 48 gets 2, position 43 gets 7, and
        ' position 42 starts again at 2.
        Do While posicion >= 1
            valor = Mid(cCodigoEntrada, posicion, 1)
            suma = suma + (valor * factor)
            factor = factor + 1
            If factor = 8 Then
                factor = 2
            End If
            posicion = posicion - 1
        Loop
        ' 11 - (suma Mod 11) lies between 1 and 11. For example, suma 100 gives 100 Mod 11 = 1 and
        ' a result of 10, and any multiple of 11 gives 11. The Integer is stored as text, so the
        ' comparisons below match strings.
        resultado = 11 - (suma Mod 11)
        If resultado = StringResources.ReadString(1410) Then
            resultado = StringResources.ReadString(4886)
        End If
        If resultado = StringResources.ReadString(1418) Then
            resultado = StringResources.ReadString(1423)
        End If
        Return resultado

    End Function

    ''' <summary>
    ''' Draws longitud characters independently from the resource character set. The upper bound of
    ''' Next is exclusive, so every index falls inside the set. A longitud of zero or less gives an
    ''' empty string.
    ''' </summary>
    Public Function RandomCode(generador As Random, longitud As Integer)
        Dim caracteres As String = StringResources.ReadString(10858)
        Dim sb As New System.Text.StringBuilder
        Dim i1 As Integer = longitud
        For i As Integer = 1 To i1 Step 1
            Dim indice As Integer = generador.Next(0, caracteres.Length)
            sb.Append(caracteres.Substring(indice, 1))
        Next
        Return sb.ToString
    End Function

    Public Function BuildAccessKey(rut As String, region As String, serie As String, codigo As String, tipoComprobante As String) As String
        Dim valorFijo As String = StringResources.ReadString(4886)
        ' The security code is drawn anew on each call, so repeated calls with the same inputs can
        ' yield different keys.
        Dim generador As New System.Random
        Dim codigoSeguridad As String = RandomCode(generador, 8)
        Dim valorFinal As String = StringResources.ReadString(4886)
        ' Lengths are checked after trimming and only as maxima. Shorter values are padded with
        ' zeros below so each field keeps a fixed width. A Nothing argument fails at Trim.
        Try
            'Rut
            If rut.Trim.Length > 13 Then
                Throw New Exception(StringResources.ReadString(10879))
            End If
            'Región Aduanera
            If region.Trim.Length > 6 Then
                Throw New Exception(StringResources.ReadString(10974))
            End If
            'Tipo Serie
            If serie.Trim.Length > 2 Then
                Throw New Exception(StringResources.ReadString(1631))
            End If
            'Código
            If codigo.Trim.Length > 9 Then
                Throw New Exception(StringResources.ReadString(11083))
            End If
            'Tipo de comprobante
            Dim cadena As String = ""
            ' tipoComprobante has no length check and no padding, so its length moves the position
            ' of every later field.
            cadena = tipoComprobante.Trim
            'Serie
            cadena += serie.Trim.PadLeft(2, "0")
            'Rut
            cadena += rut.Trim.PadLeft(13, "0")
            cadena += valorFijo.Trim
            'Region Aduanera
            cadena += region.Trim.PadLeft(6, "0")
            cadena += codigo.Trim.PadLeft(9, "0")
            'Codigo de seguridad
            cadena += codigoSeguridad.Trim.PadLeft(8, "0")
            'Valor fijo
            cadena += valorFinal.Trim

            ' The digit covers only the first 48 characters of the joined string and is computed
            ' before being appended. The check below then needs at least 49 characters in total.
            Dim digito As String = ComputeCheckDigit(cadena)
            'codigo verificador
            cadena += digito.Trim
            If cadena.Trim.Length < 49 Then
                Throw New Exception(StringResources.ReadString(11184))
            End If
            Return cadena

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unlike BuildAccessKey, this requires tipo to be exactly 3 characters and puntoVenta exactly
    ''' 20 after trimming. The other fields are limited to maximum lengths. No check digit or random
    ''' part is added.
    ''' </summary>
    Public Function BuildDocumentKey(tipo As String, serieComprobante As String,
        tipoDocReceptor As String, numDocReceptor As String, seriePresencia As String,
                                    puntoVenta As String, marcaRetorno As String,
                                    serieReceptor As String) As String
        Try

            If Not tipo.Trim.Length = 3 Then
                Throw New Exception(StringResources.ReadString(1948))
            End If
            If serieComprobante.Trim.Length > 2 Then
                Throw New Exception(StringResources.ReadString(2021))
            End If
            If tipoDocReceptor.Trim.Length > 2 Then
                Throw New Exception(StringResources.ReadString(2100))
            End If
            If numDocReceptor.Trim.Length > 2 Then
                Throw New Exception(StringResources.ReadString(2179))
            End If
            If seriePresencia.Trim.Length > 12 Then
                Throw New Exception(StringResources.ReadString(2258))
            End If
            If Not puntoVenta.Trim.Length = 20 Then
                Throw New Exception(StringResources.ReadString(2359))
            End If
            If marcaRetorno.Trim.Length > 1 Then
                Throw New Exception(StringResources.ReadString(2448))
            End If
            If serieReceptor.Trim.Length > 8 Then
                Throw New Exception(StringResources.ReadString(2537))
            End If

            ' The joining uses untrimmed values, and tipo, puntoVenta, marcaRetorno and
            ' serieReceptor are not padded, so surrounding spaces count toward the total.
            Dim cadena As String = ""
            'Tipo de comprobante
            cadena = tipo
            'Serie
            cadena += serieComprobante.PadLeft(2, "0")
            'tipo documento receptor 
            cadena += tipoDocReceptor.PadLeft(2, "0")
            'numero documento receptor
            cadena += numDocReceptor.PadLeft(2, "0")
            'Serie presencia
            cadena += seriePresencia.PadLeft(12, "0")
            'punto de venta
            cadena += puntoVenta
            'marca retorno
            cadena += marcaRetorno
            'serie receptor
            cadena += serieReceptor

            ' The padded and fixed fields give 3+2+2+2+12+20 = 41 characters. Reaching 50
            ' therefore needs marcaRetorno and serieReceptor to add 9 more, which means one and
            ' eight characters.
            If Not cadena.Length = 50 Then
                Throw New Exception(StringResources.ReadString(2642))
            End If

            Return cadena
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Checks the field widths, builds a 34-digit string, and computes a weighted modulo-11 digit
    ''' over it.
    ''' </summary>
    Public Function BuildRetentionNumber(tipo As String, serie As String,
        puntoVenta As String, fecha As Date, codigo As String) As String
        Try
            If tipo.Trim.Length > 2 Then
                Throw New Exception(StringResources.ReadString(2729))
            End If
            If serie.Trim.Length > 3 Then
                Throw New Exception(StringResources.ReadString(2808))
            End If
            If puntoVenta.Trim.Length > 5 Then
                Throw New Exception(StringResources.ReadString(2899))
            End If
            If codigo.Trim.Length > 10 Then
                Throw New Exception(StringResources.ReadString(3008))
            End If

            Dim cadena As String = ""
            'tipo de comprobante
            cadena += tipo.PadLeft(2, "0")
            'serie
            cadena += serie.PadLeft(3, "0")
            'punto de venta
            cadena += puntoVenta.PadLeft(5, "0")
            'fecha
            cadena += fecha.ToString(StringResources.ReadString(3101))
            'DNCP
            cadena += codigo.PadLeft(10, "0")

            ' The padded fields account for 2+3+5+10 = 20 characters, so this passes only when the
            ' date format yields 14 characters.
            If Not cadena.Length = 34 Then
                Throw New Exception(StringResources.ReadString(3130))
            End If

            Dim valor As Integer = 0

            ' Every character must be a digit, or Integer.Parse throws a FormatException. The
            ' weights are 3 and 2 for the first two positions, then 9 down to 2 in four blocks of
            ' eight. They total 181, so valor is at most 181 × 9 = 1629.
            valor += Integer.Parse(cadena.Substring(0, 1)) * 3
            valor += Integer.Parse(cadena.Substring(1, 1)) * 2
            valor += Integer.Parse(cadena.Substring(2, 1)) * 9
            valor += Integer.Parse(cadena.Substring(3, 1)) * 8
            valor += Integer.Parse(cadena.Substring(4, 1)) * 7
            valor += Integer.Parse(cadena.Substring(5, 1)) * 6
            valor += Integer.Parse(cadena.Substring(6, 1)) * 5
            valor += Integer.Parse(cadena.Substring(7, 1)) * 4
            valor += Integer.Parse(cadena.Substring(8, 1)) * 3
            valor += Integer.Parse(cadena.Substring(9, 1)) * 2

            valor += Integer.Parse(cadena.Substring(10, 1)) * 9
            valor += Integer.Parse(cadena.Substring(11, 1)) * 8
            valor += Integer.Parse(cadena.Substring(12, 1)) * 7
            valor += Integer.Parse(cadena.Substring(13, 1)) * 6
            valor += Integer.Parse(cadena.Substring(14, 1)) * 5
            valor += Integer.Parse(cadena.Substring(15, 1)) * 4
            valor += Integer.Parse(cadena.Substring(16, 1)) * 3
            valor += Integer.Parse(cadena.Substring(17, 1)) * 2

            valor += Integer.Parse(cadena.Substring(18, 1)) * 9
            valor += Integer.Parse(cadena.Substring(19, 1)) * 8
            valor += Integer.Parse(cadena.Substring(20, 1)) * 7
            valor += Integer.Parse(cadena.Substring(21, 1)) * 6
            valor += Integer.Parse(cadena.Substring(22, 1)) * 5
            valor += Integer.Parse(cadena.Substring(23, 1)) * 4
            valor += Integer.Parse(cadena.Substring(24, 1)) * 3
            valor += Integer.Parse(cadena.Substring(25, 1)) * 2

            valor += Integer.Parse(cadena.Substring(26, 1)) * 9
            valor += Integer.Parse(cadena.Substring(27, 1)) * 8
            valor += Integer.Parse(cadena.Substring(28, 1)) * 7
            valor += Integer.Parse(cadena.Substring(29, 1)) * 6
            valor += Integer.Parse(cadena.Substring(30, 1)) * 5
            valor += Integer.Parse(cadena.Substring(31, 1)) * 4
            valor += Integer.Parse(cadena.Substring(32, 1)) * 3
            valor += Integer.Parse(cadena.Substring(33, 1)) * 2

            Dim verificador As Integer = 0
            Dim resto As Integer = 0
            resto = valor Mod 11
            ' Remainders 0 and 1 both map to 0, and any other remainder maps to 11 - resto. For
            ' example, valor 105 gives resto 6 and verificador 5, while valor 100 gives resto 1
            ' and verificador 0.
            If resto = 0 Or resto = 1 Then
                verificador = 0
            Else
                verificador = 11 - resto
            End If

            ' Returns the padded type, the weighted sum itself padded to five digits, and the
            ' check digit, not the 34-character string. Because the sum never exceeds 1629, the
            ' padded sum always starts with at least one zero.
            Return tipo.PadLeft(2, "0") + valor.ToString.PadLeft(5, "0") + verificador.ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Module
End Namespace
