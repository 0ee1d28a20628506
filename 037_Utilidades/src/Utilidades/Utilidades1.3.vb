Namespace Utilidades
Partial Public Class Utilidades1
#Region "<Generador de Codigos>"
    ''' <summary>
    ''' Cifras builds a code from the NumId member and the key rec_aux. It slices NumId into four
    ''' character groups and may scale them by a factor picked by NumId's last digit. It then passes
    ''' the result five times through Crypt with rec_aux, folds character codes of that output into
    ''' a number shaped by nivel, and pads it to eight characters. NumId needs at least four
    ''' characters, or Left/Right get a negative length and raise an exception.
    ''' </summary>
    Public Function Cifras(ByVal rec_aux As String, ByVal nivel As Integer) As String
        ' Procedimiento que arma los Codigos
        Dim carac As String
        Dim C_A, C_B, C_C, C_D As String
        Dim Cad_C As String
        Dim Codigo As String
        Dim Cad_T, Cad_E As String
        ' Cad_E is the four characters just before the last one; for NumId "1234567891" it is
        ' "6789".
        Cad_E = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(NumId, 5), 4)
        ' Cad_T drops the last character and then the first three, so "1234567891" gives "456789".
        Cad_T = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(NumId, Microsoft.VisualBasic.Len(NumId) - 1), Microsoft.VisualBasic.Len(Microsoft.VisualBasic.Left(NumId, Microsoft.VisualBasic.Len(NumId) - 1)) - 3)
        ' Traced with "1234567891": C_A = "123" & "456" = "123456".
        C_A = Microsoft.VisualBasic.Left(NumId, 3) & Microsoft.VisualBasic.Left(Cad_T, 3)
        ' Continuing the trace: C_B = "567" & "89" = "56789".
        C_B = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(NumId, 6), 3) & Microsoft.VisualBasic.Right(Cad_T, 2)
        C_C = Microsoft.VisualBasic.Right(Cad_E, 2)
        ' Continuing the trace: C_C = "89" and C_D = "91" & "67" = "9167".
        C_D = Microsoft.VisualBasic.Right(NumId, 2) & Microsoft.VisualBasic.Left(Cad_E, 2)
        ' This unscaled join ("12345656789899167" in the trace) is kept only when the last
        ' character of NumId is 0, 9 or not a digit, since Val then gives 0 and no branch below
        ' matches.
        Cad_C = C_A & C_B & C_C & C_D   'Cadenas a usar para generar el Código
        ' A last digit d from 1 to 7 multiplies each group by d+1, and each product keeps only its
        ' first two characters. With last digit 1: 246912→"24", 113578→"11", 178→"17", 18334→"18",
        ' giving "24111718". A product below 10, such as from a group "0", adds one character and
        ' shortens Cad_C.
        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 1 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 2), 2)

        End If
        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 2 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 3), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 3), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 3), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 3), 2)

        End If
        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 3 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 4), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 4), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 4), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 4), 2)
        End If
        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 4 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 5), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 5), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 5), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 5), 2)
        End If

        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 5 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 6), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 6), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 6), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 6), 2)
        End If

        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 6 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 7), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 7), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 7), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 7), 2)
        End If

        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 7 Then
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 8), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 8), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 8), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 8), 2)
        End If
        If Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(NumId, 1)) = 8 Then
            ' Digit 8 reuses the factor 2 of digit 1.
            Cad_C = Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_A) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_B) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_C) * 2), 2) & Microsoft.VisualBasic.Left((Microsoft.VisualBasic.Val(C_D) * 2), 2)

        End If
        carac = ""
        carac = rec_aux
        ' If rec_aux is empty, Codigo is never assigned. For nivel 0 to 3, Asc then receives an
        ' empty string and raises an exception. Any other nivel returns Nothing.
        If carac <> "" Then
            Codigo = Crypt(Crypt(Crypt(Crypt(Crypt(Cad_C, carac), carac), carac), carac), carac)
        End If
        ' Cases 0 to 3 each join the decimal character codes of two characters of Codigo into one
        ' number, do the same with two others, and add the results. Cases 0 and 1 read position 4,
        ' case 3 reads position 3 and case 2 reads position 2, so Codigo must be that long. Any
        ' other nivel leaves the Crypt output as is.
        Select Case nivel
            Case 0
                ' Characters 1+2 and 3+4: for "ABCD", 6566 + 6768 = 13334, stored as the string
                ' "13334".
                Codigo = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(Codigo, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 2, 1))) + Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 3, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 4, 1)))

                ' Keeps at most the last six digits of the sum.
                Codigo = Microsoft.VisualBasic.Right(Codigo, 6)
            Case 1
                ' Like case 0, but the last character takes the place of the first.
                Codigo = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Right(Codigo, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 2, 1))) + Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 3, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 4, 1)))
                Codigo = Microsoft.VisualBasic.Right(Codigo, 6)
            Case 2
                ' Pairs character 1 with itself, and the last character with character 2.
                Codigo = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 1, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(Codigo, 1))) + Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Right(Codigo, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 2, 1)))
                Codigo = Microsoft.VisualBasic.Right(Codigo, 6)
            Case 3
                ' Pairs the last character with the first, then character 2 with character 3.
                Codigo = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Right(Codigo, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Left(Codigo, 1))) + Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 2, 1)) & Microsoft.VisualBasic.Asc(Microsoft.VisualBasic.Mid(Codigo, 3, 1)))
                Codigo = Microsoft.VisualBasic.Right(Codigo, 6)
        End Select
        ' Lengths 5 to 7 are padded on the left with zeros to eight, so "13334" becomes
        ' "00013334"; other lengths pass through unchanged. Cases 0 to 3 leave at most six
        ' characters, so the seven-character branch only applies when nivel is outside 0 to 3.
        If Len(Codigo) = 6 Then
            Codigo = "00" & Codigo
        ElseIf Len(Codigo) = 7 Then
            Codigo = "0" & Codigo
        ElseIf Len(Codigo) = 5 Then
            Codigo = "000" & Codigo
        End If

        Return Codigo
    End Function

    ''' <summary>
    ''' Creates the file at nombre, or truncates it if it exists, and closes it at once, leaving it
    ''' empty. Any exception, such as an invalid path, a missing folder or denied access, is caught
    ''' and reported as False.
    ''' </summary>
    Public Function crearArchivo(ByVal nombre As String) As Boolean
        ' Creamos la variable que nos devolvera el valor
        Dim estado As Boolean = True
        Try
            'Declaramos la variable fichero que corresponde al archivo
            ' que estamos creando
            Dim Fichero As System.IO.FileStream = System.IO.File.Create(nombre)
            'Cerramos el Archivo una vez creado
            Fichero.Close()
            'Liberamos recursos
            Fichero.Dispose()

        Catch ex As Exception
            'Si existiera algun problema al crear el archivo
            estado = False
        End Try
        'Retornamos el valor de la funcion
        Return estado
    End Function
#End Region
End Class
End Namespace
