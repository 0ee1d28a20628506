Imports System.IO
Imports System.Text

Namespace Sinli

''' <summary>
''' Lee fichero txt con listado de libros descargado de sinli.
''' URL: http://www.sinli.org
''' </summary>
Public Class LectorLibrosV10

    ''' <summary>
    ''' Longitud de un libro en el modelo SinliV4
    ''' </summary>
    Const LONGITUD_LIBRO_V4 As Integer = 117

    ''' <summary>
    ''' Longitud de la cabecera sólo para el modelo SinliV10
    ''' </summary>
    Const LONGITUD_CABECERA_V10 As Integer = 42

    ''' <summary>
    ''' Longitud de un libro en sinliV10
    ''' </summary>
    Const LONGITUD_LIBRO_V10 As Integer = 3718 'V7.4

    ''' <summary>
    ''' Lee el contenido del archivo de Sinli y devuelve lista de libros a actualizar.
    ''' </summary>
    ''' <param name="ruta">Ruta de archivo Sinli</param>
    ''' <param name="proveedor">Nombre proveedor leido</param>
    ''' <returns>Lista de libros</returns>
    Public Shared Function Leer(ruta As String, ByRef proveedor As String) As List(Of LibroSinli)

        If String.IsNullOrWhiteSpace(ruta) OrElse File.Exists(ruta) = False Then
            Throw New FileNotFoundException("Archivo no encontrado", ruta)
        End If


        ' ISO-8859-1 maps each byte to one character, so the fixed widths count bytes and
        ' characters alike.
        Dim lineasArchivo As New List(Of String)

        ' Recupera el contenido del archivo
        Using stream As New StreamReader(ruta, Encoding.GetEncoding("iso-8859-1"), False)
            Do While (stream.EndOfStream = False)
                lineasArchivo.Add(stream.ReadLine())
            Loop
        End Using

        ' Comprueba que tenga algún libro
        If lineasArchivo.Count < 2 Then
            Throw New InvalidDataException("No existen libros en el archivo")
        End If

        ' Comprueba que sea el archivo correcto
        Dim lineaInfo As String = lineasArchivo(0)
        ' Length is checked first so that OrElse stops before any Substring can run past a short
        ' line. The marker "V7.4" fills the last four of the 42 characters.
        If lineaInfo.Length <> LONGITUD_CABECERA_V10 OrElse
            lineaInfo.Substring(0, 1) <> "I" OrElse
            lineaInfo.Substring(1, 5) <> "Sinli" OrElse
            lineaInfo.Substring(38, 4) <> "V7.4" Then

            Throw New InvalidDataException("El archivo de libros está dañado")
        End If

        Dim lineaProveedor As String = lineasArchivo(1)
        ' The supplier line must also be 42 characters long and start with "690".
        If lineaProveedor.Length <> LONGITUD_CABECERA_V10 OrElse
            lineaProveedor.Substring(0, 3) <> "690" Then

            Throw New InvalidDataException("El archivo de libros está dañado")

        End If

        ' The caller's proveedor is written only after both header lines pass.
        proveedor = lineaProveedor.Substring(3, 34).Trim()

        ' ------------------------------ La cabecera es correcta
        ' A partir de la linia cabecera
        Dim libros As New List(Of LibroSinli)

        For i = 2 To lineasArchivo.Count - 1
            Dim lineaLibro As String = lineasArchivo(i)
            ' Blank lines are skipped, but any other length throws. Every book line is exactly
            ' 3718 characters, so all the fixed offsets below stay in range. The furthest field
            ' ends at &H358 + 1000 = 1856.
            If lineaLibro.Length = 0 Then
                ' Linea vacia, continua
                Continue For

            ElseIf lineaLibro.Length <> LONGITUD_LIBRO_V10 Then
                ' Error linea con tamaño incorrecta
                Throw New InvalidDataException(String.Concat("Error en la linea ", (i + 1).ToString,
                                                             ": longitud ", lineaLibro.Length.ToString,
                                                             " incorrecta, se esperaba ", LONGITUD_LIBRO_V10.ToString,
                                                             "."))

            End If

            ' The number passed is the 1-based line number used in error messages.
            libros.Add(AnalisisLinea(lineaLibro, i + 1))

        Next

        ' A file with only blank lines after the header also fails.
        If libros.Count = 0 Then
            Throw New InvalidDataException("El archivo de libros está dañado")

        End If

        Return libros

    End Function

    ''' <summary>
    ''' Analiza el contenido de una linea con datos de libro
    ''' </summary>
    Private Shared Function AnalisisLinea(linea As String, numeroLinea As Integer) As LibroSinli

        Dim libro As New LibroSinli

        libro.NumeroLinea = numeroLinea
        libro.Ean = ObtenerDato(linea, &HB, 13)
        libro.Isbn = ObtenerDato(linea, &H1C, 13)
        libro.Referencia = ObtenerDato(linea, &H29, 13)

        libro.Titulo = ObtenerDato(linea, &H38, 95)

        libro.Subtitulo = ObtenerDato(linea, &H9F, 95)
        libro.Autores = ObtenerDato(linea, &H106, 45)
        libro.Editorial = ObtenerDato(linea, &H135, 95)
        libro.Encuadernacion = ObtenerDato(linea, &H19C, 3)
        libro.Lengua = ObtenerDato(linea, &H19F, 3)
        libro.FechaPublicacion = ObtenerDato(linea, &H1A2, 8)
        libro.NumeroPaginas = ObtenerDato(linea, &H1BB, 5)
        libro.Materia = ObtenerDato(linea, &H6CF, 44)
        libro.EstadoCatalogo = ObtenerDato(linea, &H1C0, 1)
        ' All three numbers carry four implied decimals, so "000125000" becomes 12.5.
        libro.PvpSinIva = ConvertirNumero(ObtenerDato(linea, &H1C3, 9))
        libro.PvpConIva = ConvertirNumero(ObtenerDato(linea, &H1D6, 9))
        libro.PorcentajeIva = ConvertirNumero(ObtenerDato(linea, &H1DF, 5))
        libro.TipoPrecio = ObtenerDato(linea, &H1FF, 1)
        libro.Sinopsis = ObtenerDato(linea, &H358, 1000)

        ' Either an EAN or an ISBN is enough.
        If libro.Ean.Length = 0 AndAlso libro.Isbn.Length = 0 Then
            Throw New InvalidDataException(String.Concat("Error en la linea ", numeroLinea.ToString,
                                                         ": el libro no tiene EAN"))
        ElseIf libro.Titulo.Length = 0 Then
            Throw New InvalidDataException(String.Concat("Error en la linea ", numeroLinea.ToString,
                                                         ": el libro no tiene titulo"))
        End If

        Return libro

    End Function

    Private Shared Function ObtenerDato(linea As String, inicio As Integer, longitud As Integer) As String
        ' Substring throws if inicio + longitud passes the end of the line. Callers rely on the
        ' length check in Leer.
        Return linea.Substring(inicio, longitud).Trim
    End Function

    Private Shared Function ConvertirNumero(numero As String) As Nullable(Of Decimal)

        Dim nuevoValor As Nullable(Of Decimal)

        ' A blank or unparsable number gives Nothing rather than zero, so a missing price is not
        ' read as free.
        If numero.Length = 0 Then
            nuevoValor = Nothing
            Return nuevoValor
        End If

        Dim nro As Decimal
        ' The invariant culture makes "." the decimal mark whatever the machine's locale.
        If Decimal.TryParse(numero, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, _
                            nro) = False Then

            nuevoValor = Nothing
        Else
            ' Los precios se reflejan en el archivo con 4 decimales
            nuevoValor = nro / 10000

        End If

        Return nuevoValor

    End Function

End Class

Public Class AvisoCambioLibro

    Public Property Isbn As String
    Public Property FechaModificacion As DateTime
    Public Property NumeroLinea As Integer

End Class


End Namespace
