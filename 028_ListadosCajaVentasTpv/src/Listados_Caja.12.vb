Partial Public Class Listados_Caja

#Region "Declaraciones"

#End Region

#Region "Metodos Generales"

    ''' <summary>
    ''' Coloca los caracteres en el centro del texto recibido.
    ''' </summary>
    ''' <param name="texto">Recibe el texto al que se van a agregar los espacios.</param>
    ''' <param name="numCaracteres">El entero es la cantidad de caracteres a los que debe llegar finalmente el texto.</param>
    ''' <returns>Devuelve un string con centrado.</returns>
    Public Function TextoCentro(texto As String, numCaracteres As Integer) As String
        Dim l_textoNuevo As String = ""

        Dim l_longTexto As Integer = texto.Length
        Dim l_caracteresARemover As Integer
        If l_longTexto > numCaracteres Then
            l_caracteresARemover = l_longTexto - numCaracteres
            l_textoNuevo = texto.Remove(numCaracteres, l_caracteresARemover)
        Else
            l_textoNuevo = texto
        End If

        l_longTexto = l_textoNuevo.Length
        ' Both sides get the same number of spaces: "abc" to width 8 gets 2 each side, and an
        ' odd gap gets one more space at the end so the result reaches 8.
        Dim l_mitadNumCaracteres As Integer = (numCaracteres - l_longTexto) \ 2

        For l_i As Integer = 1 To l_mitadNumCaracteres
            l_textoNuevo = " " & l_textoNuevo & " "
        Next
        If l_textoNuevo.Length < numCaracteres Then
            l_textoNuevo &= " "
        End If

        Return l_textoNuevo
    End Function

    ''' <summary>
    ''' Agrega caracteres al principio de la cadena para que quede alineado a la "derecha" en el caso de los montos.
    ''' </summary>
    ''' <param name="texto">Es el texto que se quiere alinear.</param>
    ''' <param name="numCaracteres">Es el ancho total en caracteres que quedara la cadena.</param>
    ''' <returns>Devuelve la cadena alineada a la derecha.</returns>
    Public Function textoDerecha(texto As String, numCaracteres As Integer) As String
        Dim l_textoNuevo As String = ""

        If texto.Length >= numCaracteres Then

            ' Too-long text keeps its rightmost characters, so an amount loses its leading digits
            ' rather than its decimals.
            l_textoNuevo = texto.Substring((texto.Length - numCaracteres))
        ElseIf texto.Length < numCaracteres Then
            l_textoNuevo = texto
            While l_textoNuevo.Length < numCaracteres
                l_textoNuevo = " " & l_textoNuevo
            End While
        End If

        Return l_textoNuevo
    End Function

    Public Function TextoDetalle(nroTicket As String, concepto As String, importe As Double, numCaracteres As Integer, Optional esFPago As Boolean = False) As String
        Dim l_resultado As String = ""

        If esFPago Then
            l_resultado &= concepto
        Else
            ' A ticket number of "False" prints as blank, centred in a 13-character column.
            l_resultado = TextoCentro(IIf(nroTicket = "False", " ", nroTicket), 13)
            l_resultado &= concepto
        End If

        ' The amount is right-aligned in whatever width the ticket and concept leave.
        Dim restoCaracteres = Math.Max(numCaracteres - l_resultado.Length, 0)

        l_resultado &= textoDerecha(FormatNumber(importe, DecimalPlaces), restoCaracteres)

        Return l_resultado
    End Function

    Public Function CorteTexto(numCaracteres As Integer, texto As String) As String
        Dim l_resultado As String = ""

        Dim RON As Integer = 1

        If texto.Length > 0 Then
            If Asc(texto(0)) = 10 Then
                texto = texto.Substring(1)
            End If

            If texto.Length > numCaracteres Then
                ' Mid$ is 1-based, so each wrapped line holds numCaracteres-1 characters plus
                ' CRLF. Width 10 on 25 characters gives lines of 9, 9 and 7.
                l_resultado &= Mid$(texto, RON, numCaracteres - 1) & Constants.vbCrLf
                RON = numCaracteres
                While Not RON >= (texto.Length)
                    If texto.Substring(RON).Length >= numCaracteres Then
                        l_resultado &= Mid$(texto, RON, numCaracteres - 1) & Constants.vbCrLf
                        RON += numCaracteres - 1
                    Else
                        l_resultado &= texto.Substring(RON - 1) & Constants.vbCrLf
                        RON = texto.Length
                    End If
                End While
            Else
                ' Text exactly numCaracteres long stays on one line.
                l_resultado &= texto & Constants.vbCrLf
            End If
        End If

        Return l_resultado
    End Function

    Public Function CortarTextoLargo(numcaracteres As Integer, texto As String) As String
        Dim l_resultado As String = ""

        If texto.Contains(Constants.vbCrLf) Then
            ' Splitting on CR alone leaves each later section starting with the LF of its CRLF,
            ' which CorteTexto strips.
            Dim l_arrTextos = texto.Split(Constants.vbCr)
            For Each seccionTexto As String In l_arrTextos
                l_resultado &= CorteTexto(numcaracteres, seccionTexto)
            Next
        Else
            ' This branch adds a second CRLF, so text without CRLF ends with an empty line; the
            ' multi-line branch does not.
            l_resultado &= CorteTexto(numcaracteres, texto) & Constants.vbCrLf
        End If


        Return l_resultado
    End Function

#End Region

End Class
