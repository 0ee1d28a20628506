Imports Utilidades

Namespace AccessKeys
Friend Module CheckCodeBuilder
    ''' <summary>
    ''' Only the first eight characters are weighed, read from the eighth back to the first with
    ''' weights cycling 2 to 7 and then restarting at 2. Each of those characters must be a digit:
    ''' Mid returns an empty string past the end of a shorter input, and CInt cannot convert that.
    ''' Example: "12345678" gives 8·2+7·3+6·4+5·5+4·6+3·7+2·2+1·3 = 138, 138 Mod 11 = 6 and 11−6 =
    ''' 5, so the result is "12345678-5".
    ''' </summary>
    Public Function ComputeModulo11Digit(cadena As String) As String
        'Calcula el digito verificador del parametro cadena
        Dim semilla As Integer
        Dim digitoVerificador As String = ""
        Dim suma As Integer = 0
        semilla = 2
        Dim digito As Integer
        digito = 0
        For t = 8 To 1 Step -1
            digito = CInt(Mid(cadena, t, 1))
            suma = suma + (digito * semilla)
            semilla = semilla + 1
            If semilla = 8 Then
                semilla = 2
            End If
        Next
        ' The result ranges from 1 to 11. It is 11 only when suma is a multiple of 11, and it is
        ' 10 when the remainder is 1. The two checks below map these two-character results to a
        ' single character.
        digitoVerificador = CStr(11 - (suma Mod 11))

        If digitoVerificador = "10" Then
            digitoVerificador = "K" 'Si el digito verificador genera un cociente igual a 10, utilizar la letra K
        End If
        If digitoVerificador = "11" Then
            digitoVerificador = "0"
        End If

        ' The whole input, including any characters after the eighth, is returned with a hyphen
        ' and the check character appended.
        Return cadena & "-" & digitoVerificador
    End Function

    ''' <summary>
    ''' Builds a 20-character key from system (3), branch (5), voucher type (2) and issuer RUT (10),
    ''' each left-padded with zeros. Empty arguments become all zeros, and a Nothing argument fails
    ''' at Trim.
    ''' </summary>
    Public Function BuildTwentyDigitCode(codigoSistema As String, codigoSucursal As String,
                                         tipoComprobante As String, rutEmisor As String) As String
        Try
            ' Lengths are checked after trimming. Padding the trimmed value then brings each part
            ' to exactly its width.
            If codigoSistema.Trim.Length > 3 Then Throw New Exception(StringResources.ReadString(1429))
            If codigoSucursal.Trim.Length > 5 Then Throw New Exception(StringResources.ReadString(1522))
            If tipoComprobante.Trim.Length > 2 Then Throw New Exception(StringResources.ReadString(1631))
            If rutEmisor.Trim.Length > 10 Then Throw New Exception(StringResources.ReadString(1736))

            Dim Clave As String = ""
            Clave = codigoSistema.Trim.PadLeft(3, "0"c)
            Clave = Clave & codigoSucursal.Trim.PadLeft(5, "0"c)
            Clave = Clave & tipoComprobante.Trim.PadLeft(2, "0"c)
            Clave = Clave & rutEmisor.Trim.PadLeft(10, "0"c)

            If Clave.Trim.Length < 20 Then Throw New Exception(StringResources.ReadString(1839))

            Return Clave
        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Produces a 50-character key from 3+2+2+2+12+20+1+8 characters. claveBase must have the same
    ''' 20-character length that BuildTwentyDigitCode produces.
    ''' </summary>
    Public Function BuildFiftyDigitCode(prefijo As String, tipoEmision As String,
                                        tipoAmbiente As String, tipoDocumento As String,
                                        serie As String, claveBase As String,
                                        digitoControl As String, folio As String) As String
        Try
            If Not prefijo.Trim.Length = 3 Then Throw New Exception(StringResources.ReadString(1948))
            If tipoEmision.Trim.Length > 2 Then Throw New Exception(StringResources.ReadString(2021))
            If tipoAmbiente.Trim.Length > 2 Then Throw New Exception(StringResources.ReadString(2100))
            If tipoDocumento.Trim.Length > 2 Then Throw New Exception(StringResources.ReadString(2179))
            If serie.Trim.Length > 12 Then Throw New Exception(StringResources.ReadString(2258))
            If Not claveBase.Trim.Length = 20 Then Throw New Exception(StringResources.ReadString(2359))
            ' digitoControl and folio are only limited here and are not padded when appended.
            If digitoControl.Trim.Length > 1 Then Throw New Exception(StringResources.ReadString(2448))
            If folio.Trim.Length > 8 Then Throw New Exception(StringResources.ReadString(2537))

            Dim clave As String = ""
            clave = prefijo
            clave = clave & tipoEmision.PadLeft(2, "0"c)
            clave = clave & tipoAmbiente.PadLeft(2, "0"c)
            clave = clave & tipoDocumento.PadLeft(2, "0"c)
            clave = clave & serie.PadLeft(12, "0"c)
            clave = clave & claveBase
            clave = clave & digitoControl
            clave = clave & folio

            ' This check is what actually requires digitoControl to have exactly 1 character and
            ' folio exactly 8. For example, folio "123" leaves the key at 45 characters and
            ' throws.
            If Not clave.Length = 50 Then Throw New Exception(StringResources.ReadString(2642))

            Return clave
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Assembles a 34-character key, but returns a short code derived from it instead of the key
    ''' itself.
    ''' </summary>
    Public Function BuildThirtyFourDigitCode(ByVal py_TipoComprobante As String,
                                             ByVal py_CodigoPuntoVenta As String,
                                             ByVal py_NumeroSucursal As String,
                                             ByVal py_FechaEmision As Date,
                                             ByVal rutEmisor As String) As String
        Try
            If py_TipoComprobante.Trim.Length > 2 Then Throw New Exception(StringResources.ReadString(2729))
            If py_CodigoPuntoVenta.Trim.Length > 3 Then Throw New Exception(StringResources.ReadString(2808))
            If py_NumeroSucursal.Trim.Length > 5 Then Throw New Exception(StringResources.ReadString(2899))
            If rutEmisor.Trim.Length > 10 Then Throw New Exception(StringResources.ReadString(3008))

            Dim clave As String = ""
            clave = clave & py_TipoComprobante.PadLeft(2, "0"c)
            clave = clave & py_CodigoPuntoVenta.PadLeft(3, "0"c)
            clave = clave & py_NumeroSucursal.PadLeft(5, "0"c)
            ' The date text must have 14 characters so that 2+3+5+14+10 equals the 34 checked
            ' below.
            clave = clave & py_FechaEmision.ToString(StringResources.ReadString(3101))
            clave = clave & rutEmisor.PadLeft(10, "0"c)

            If Not clave.Length = 34 Then Throw New Exception(StringResources.ReadString(3130))

            'Obtener digito verificador de la clave:
            Dim total As Integer = 0

            ' Weights 3,2,9,8,7,6,5,4 repeat from the first character. Every character must be a
            ' digit, or Integer.Parse throws FormatException. The largest possible total is 9 ×
            ' 181 = 1629, which fits the five-digit padding used on return.
            total = total + (Integer.Parse(clave.Substring(0, 1)) * 3)
            total = total + (Integer.Parse(clave.Substring(1, 1)) * 2)
            total = total + (Integer.Parse(clave.Substring(2, 1)) * 9)
            total = total + (Integer.Parse(clave.Substring(3, 1)) * 8)
            total = total + (Integer.Parse(clave.Substring(4, 1)) * 7)
            total = total + (Integer.Parse(clave.Substring(5, 1)) * 6)
            total = total + (Integer.Parse(clave.Substring(6, 1)) * 5)
            total = total + (Integer.Parse(clave.Substring(7, 1)) * 4)
            total = total + (Integer.Parse(clave.Substring(8, 1)) * 3)
            total = total + (Integer.Parse(clave.Substring(9, 1)) * 2)
            total = total + (Integer.Parse(clave.Substring(10, 1)) * 9)
            total = total + (Integer.Parse(clave.Substring(11, 1)) * 8)
            total = total + (Integer.Parse(clave.Substring(12, 1)) * 7)
            total = total + (Integer.Parse(clave.Substring(13, 1)) * 6)
            total = total + (Integer.Parse(clave.Substring(14, 1)) * 5)
            total = total + (Integer.Parse(clave.Substring(15, 1)) * 4)
            total = total + (Integer.Parse(clave.Substring(16, 1)) * 3)
            total = total + (Integer.Parse(clave.Substring(17, 1)) * 2)
            total = total + (Integer.Parse(clave.Substring(18, 1)) * 9)
            total = total + (Integer.Parse(clave.Substring(19, 1)) * 8)
            total = total + (Integer.Parse(clave.Substring(20, 1)) * 7)
            total = total + (Integer.Parse(clave.Substring(21, 1)) * 6)
            total = total + (Integer.Parse(clave.Substring(22, 1)) * 5)
            total = total + (Integer.Parse(clave.Substring(23, 1)) * 4)
            total = total + (Integer.Parse(clave.Substring(24, 1)) * 3)
            total = total + (Integer.Parse(clave.Substring(25, 1)) * 2)
            total = total + (Integer.Parse(clave.Substring(26, 1)) * 9)
            total = total + (Integer.Parse(clave.Substring(27, 1)) * 8)
            total = total + (Integer.Parse(clave.Substring(28, 1)) * 7)
            total = total + (Integer.Parse(clave.Substring(29, 1)) * 6)
            total = total + (Integer.Parse(clave.Substring(30, 1)) * 5)
            total = total + (Integer.Parse(clave.Substring(31, 1)) * 4)
            total = total + (Integer.Parse(clave.Substring(32, 1)) * 3)
            total = total + (Integer.Parse(clave.Substring(33, 1)) * 2)

            Dim digito As Integer = 0
            Dim modulo As Integer = 0
            modulo = total Mod 11
            ' Remainders 0 and 1 both give digit 0, so the result stays a single digit. Example:
            ' total 150 gives 150 Mod 11 = 7 and digit 11−7 = 4.
            If modulo = 0 Or modulo = 1 Then
                digito = 0
            Else
                digito = 11 - modulo
            End If

            ' Returns the padded voucher type, the total padded to five digits and the check
            ' digit. With type "1" and total 150, this is "01001504".
            Return py_TipoComprobante.PadLeft(2, "0"c) & total.ToString.PadLeft(5, "0"c) & digito.ToString
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Module
End Namespace
