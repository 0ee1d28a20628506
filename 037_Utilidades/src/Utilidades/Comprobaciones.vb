Option Compare Text
Namespace Utilidades
Public Class Comprobaciones

    ''' <summary>
    ''' Char.IsNumber also accepts other Unicode numeric characters, not only 0 to 9.
    ''' </summary>
    Public Function textoSoloNumeros(tecla As System.Char) As Char

        If Char.IsNumber(tecla) Then
            'para indicar que realmente ha introducido un número
            Return tecla
        ElseIf Char.IsControl(tecla) Then
            'Si es tecla que no produce entrada de caracter
            Return tecla
        Else
            ' ChrW(0) is the value returned for a rejected key.
            Return ChrW(0)
        End If

    End Function
    Public Function ComprobarSoloNumerosDecimales(tecla As Char, cadena As Object) As Char

        Dim nulo As Char = ChrW(0)
        Dim separadordecimal As String

        ' The separator is read from the current thread culture on every call, so it is "," or "."
        ' depending on the regional settings.
        separadordecimal = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator()

        If Char.IsNumber(tecla) Then
            'para indicar que realmente ha introducido un número
            Return tecla
        ElseIf Char.IsControl(tecla) Then
            'Si es tecla que no produce entrada de caracter
            Return tecla
        Else
            ' Either key is taken as the decimal key, whichever separator the culture uses; the
            ' separator, not the typed key, is returned.
            If Asc(tecla) = 44 Or Asc(tecla) = 46 Then 'Coma o punto
                'Hay que saber si es el separador decimal segun el lenguage local
                'O incluso si es el separador de miles, pues tambien habria que estudiarlo
                If cadena.text.Length > 2 Then
                    'si tiene igual o mas de 3 digitos
                    If (InStr(cadena.text, separadordecimal, CompareMethod.Text) = 0) Then
                        'si no ha introducido aun el separador decimal

                        Dim largo As Integer = cadena.Tag
                        If largo = 3 Then
                            'insertamos un cero antes del punto o coma introducida
                            cadena.text = "0" & cadena.text
                            cadena.Tag = 4
                        End If
                        'e insertamos el punto o coma correspondiente segun configuracion regional
                        Return separadordecimal

                    End If

                Else
                    If cadena.text = "" Then
                        cadena.text = "0"
                        ' Setting the text puts the caret at the start; the separator goes after the zero.
                        cadena.SelectionStart = 1
                    End If
                    cadena.Tag = 1
                    Return separadordecimal

                End If
            End If
        End If

        Return nulo

    End Function
    Public Function textoNumerico(tecla As Char, cadena As Object, Optional numdecimales As Integer = 0) As Char
        Dim nulo As Char = ChrW(0)
        Dim separadordecimal As String

        separadordecimal = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator()
        Dim sdigitos As Integer = cadena.Tag


        ' With the default of 0 decimals, only digits and control keys are allowed.
        If numdecimales = 0 Then
            nulo = textoSoloNumeros(tecla)
        Else


            ' InStr returns 0 when the separator is absent, otherwise its 1-based position.
            If InStr(cadena.text, separadordecimal, CompareMethod.Text) = 0 Then
                'El separador decimal no se ha introducido aun
                If Asc(tecla) = 44 Or Asc(tecla) = 46 Then
                    'y se acaba de introducir


                    If (cadena.text.Length - cadena.SelectionStart <= numdecimales) Then
                        'no rebasamos el numero de digitos decimales que se pasa, 
                        'aunque el cero lo introduce el programa automaticamente antes de esto, 
                        'Cada vez que se teclea el separador decimal
                        nulo = ComprobarSoloNumerosDecimales(tecla, cadena)


                    End If

                Else
                    nulo = ComprobarSoloNumerosDecimales(tecla, cadena)

                End If
            Else
                ' Once the separator is in the text, a further comma or point is always rejected.
                If Asc(tecla) = 44 Or Asc(tecla) = 46 Then
                    nulo = ChrW(0)

                Else
                    If cadena.SelectionStart < InStr(cadena.text, separadordecimal, CompareMethod.Text) Then
                        'no rebasamos aun los digitos del separador decimal
                        nulo = textoSoloNumeros(tecla)
                    Else

                        ' Control keys such as Backspace still pass when the decimals are full, so
                        ' the user can delete.
                        If Char.IsControl(tecla) Then
                            'Si es tecla que no produce entrada de caracter, o es separador decimal y ya esta puesto
                            nulo = tecla
                        Else

                            ' Split is only reached with the separator present, so ArrCad(1)
                            ' exists and holds the text after it: "12,5" gives "5", length 1, so
                            ' with two decimals one more digit is accepted.
                            Dim ArrCad As String() = Split(cadena.text, separadordecimal, 6, CompareMethod.Text)

                            Dim longitud As Integer = ArrCad(1).Length
                            If longitud < numdecimales Then

                                nulo = ComprobarSoloNumerosDecimales(tecla, cadena)

                            End If

                        End If


                    End If
                End If
            End If
        End If
        Return nulo

    End Function
    Public Function textoNumericoDosDecimales(tecla As Char, cadena As Object) As Char
        Return textoNumerico(tecla, cadena, 2)

    End Function
End Class
End Namespace
