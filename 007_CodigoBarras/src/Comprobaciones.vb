Public Class Comprobaciones

#Region "TreatTextBoxText"
    ''' <summary>
    ''' Función que comprueba si el carácter insertado en un textbox es un número
    ''' </summary>
    ''' <param name="tecla"></param>
    ''' <returns>devuelve el carácter si es un número o un vacío si no lo es</returns>
    ''' <remarks>No lleva KeyPress del textbox, lo contiene</remarks>
    Public Function textoSoloNumeros(ByVal tecla As Char) As Char
        If Char.IsNumber(tecla) Then Return tecla 'Caso número
        ' Chr(0) is the rejection value for the caller. Control keys pass so backspace still
        ' edits.
        If Char.IsControl(tecla) Then Return tecla 'Trata el espacio y el borrado de caracteres
        'ignora todo lo demás, no permite que se introduzcan letras
        Return Chr(0)
    End Function
    ''' <summary>
    ''' Función que comprueba si el carácter insertado en un textbox es un número y tiene sólo una coma separador decimal
    ''' </summary>
    ''' <param name="tecla"></param>
    ''' <param name="cadena"></param>
    ''' <returns>devuelve el carácter si es número o la coma separador decimal o un vacío si no lo es</returns>
    ''' <remarks>No lleva KeyPress del textbox, lo contiene</remarks>
    Public Function ComprobarSoloNumerosDecimales(ByVal tecla As Char, ByVal cadena As TextBox) As Char
        Dim carácter As Char = Chr(0)
        'Tomamos el valor del punto decimal del equipo y en base a este, si es coma ó punto comprobamos la tecla pulsada
        Dim coma As String = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        'comprobamos si es número
        If Char.IsNumber(tecla) Then Return tecla 'Caso número
        'comprobamos si es la tecla retroceso, esc...
        If Char.IsControl(tecla) Then Return tecla 'Trata el espacio y el borrado de caracteres
        'Obtiene los puntos decimales, tiene en cuenta que el separador decimal puede ser la coma o el punto
        'y comprueba que no haya ya uno
        If Asc(tecla) = 46 Or Asc(tecla) = 44 Then
            If cadena.Text.Length > 0 Then
                If InStr(cadena.Text, coma) = 0 Then
                    'Si no hay cadena creamos el decimal, en el caso de cadena //0//, sin decimales, ponemos la coma separandolo
                    Dim Cad As Integer = cadena.Tag
                    ' Tag 0 means no leading zero has been added yet. Setting it to 1 makes the
                    ' prefix happen only once per box.
                    If Cad = 0 AndAlso cadena.SelectionStart = 0 Then
                        cadena.Text = "0" & cadena.Text
                        cadena.Tag = 1
                        cadena.SelectionStart = 1
                    End If
                    ' Either the point or the comma key returns the culture's separator, so a
                    ' typed point becomes a comma under a comma culture. The String is narrowed to
                    ' its first Char.
                    Return coma
                End If
            Else
                'en el caso de cadena vacía
                cadena.Text = "0"
                cadena.Tag = 1
                cadena.SelectionStart = cadena.Text.Length
                Return coma
            End If
        End If
        Return carácter
    End Function
    ''' <summary>
    ''' Función que comprueba si el carácter insertado en un textbox es un número separado de decímales en cantidad y tipo por un punto ó una coma
    ''' </summary>
    ''' <param name="tecla"></param>
    ''' <param name="cadena"></param>
    ''' <returns>devuelve el carácter si es un número, si es la coma separador decimal, si es un punto separador de decimales o un vacío si no lo es</returns>
    ''' <remarks>No lleva KeyPress del textbox, lo contiene</remarks>
    Public Function textoNumerico(ByVal tecla As Char, ByVal cadena As TextBox, Optional ByVal numdecimales As Integer = 0) As Char
        Dim carácter As Char = Chr(0)
        Dim coma As String = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Tag is converted to Integer, and an unset Tag gives 0.
        Dim posComa As Integer = cadena.Tag
        If numdecimales = 0 Then
            carácter = textoSoloNumeros(tecla)
        Else
            ' InStr returns 0 when the separator is absent.
            If InStr(cadena.Text, coma) = 0 Then 'es el primer punto decimal
                If Asc(tecla) = 46 Or Asc(tecla) = 44 Then 'El usuario a pulsado el punto 
                    ' The digits after the caret become the decimals. Example with 2 decimals: text
                    ' "123" takes the separator at its end, but not before the "1" (3 > 2).
                    If (cadena.Text.Length - cadena.SelectionStart) <= numdecimales Then
                        carácter = ComprobarSoloNumerosDecimales(tecla, cadena)
                    End If
                Else 'es un punto intermedio
                    carácter = ComprobarSoloNumerosDecimales(tecla, cadena)
                End If
            Else 'ya existe punto decimal
                If Asc(tecla) = 46 Or Asc(tecla) = 44 Then 'El usuario a pulsado el punto 
                    carácter = Chr(0)
                Else
                    ' InStr is 1-based, so this compares the 0-based caret with the separator's
                    ' 1-based position.
                    If cadena.SelectionStart < InStr(cadena.Text, coma) Then ' comprueba si el punto es antes o después
                        'es la fase entera del punto decimal
                        carácter = textoSoloNumeros(tecla)
                    Else
                        If Char.IsControl(tecla) Then
                            carácter = tecla
                        Else 'es la fase decimal del punto decimal
                            ' Counts the characters after the first separator, whatever the caret
                            ' position. With 2 decimals, "3,1" accepts one more digit and "3,14"
                            ' accepts none.
                            Dim Array As String = Split(cadena.Text, coma)(1)
                            Dim longitud As Integer = Array.Length
                            If longitud < numdecimales Then
                                carácter = ComprobarSoloNumerosDecimales(tecla, cadena)
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return carácter
    End Function
    ''' <summary>
    ''' Función que comprueba si el carácter insertado en un textbox es un número con dos decímales
    ''' </summary>
    ''' <param name="tecla"></param>
    ''' <returns>devuelve el carácter si es un número, si es la coma separador decimal, si es un punto separador de decimales o un vacío si no lo es</returns>
    ''' <remarks>No lleva KeyPress del textbox, lo contiene</remarks>
    Public Function textoNumericoDosDecimales(ByVal tecla As Char, ByVal cadena As TextBox) As Char
        ' Fixes the decimal count at 2.
        Return textoNumerico(tecla, cadena, 2)
    End Function

#End Region

End Class
