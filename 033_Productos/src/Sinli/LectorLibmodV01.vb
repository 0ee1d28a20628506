' Reads a fixed-width text file into a list of AvisoCambioLibro. It first loads every line, then
' checks a 26-character header starting "HOLIB0" and a 108-character "DES" record. The sender and
' the period dates from the DES record go back through the ByRef parameters. Each later non-empty
' line becomes one notice holding the book identifier, a modification date and its 1-based line
' number. Any malformed record throws InvalidDataException, so a partial list is never returned.
Imports System.IO
Imports System.Text

Namespace Sinli
Public Class LectorLibmodV01
    Private Const LONGITUD_REGISTRO_CAMBIO_PRECIO As Integer = 117
    Private Const LONGITUD_REGISTRO_CAMBIO_AVISO As Integer = 57
    Private Const LONGITUD_REGISTRO_CABECERA As Integer = 26

    Public Shared Function Leer(ruta As String, ByRef emisor As String, ByRef fechaInicio As Date, ByRef fechaFin As Date) As List(Of AvisoCambioLibro)

        If String.IsNullOrWhiteSpace(ruta) OrElse File.Exists(ruta) = False Then Throw New FileNotFoundException("Ruta no valida", ruta)

        '### Leer todas las líneas del archivo ####
        Dim lineas As New List(Of String)
        ' The True argument lets a byte order mark at the start of the file override ISO-8859-1.
        Using sr As New StreamReader(ruta, Encoding.GetEncoding("ISO-8859-1"), True)
            While sr.EndOfStream = False
                lineas.Add(sr.ReadLine())
            End While
        End Using

        ' The header and DES lines are both required; a file with only those two lines returns an
        ' empty list.
        If lineas.Count < 2 Then Throw New InvalidDataException("No hay cabecera con información sobre el mensaje")

        '### Primera línea: Cabecera ####
        Dim cabecera = lineas(0)
        ' OrElse short-circuits, so the Substring calls only run once the length is known to be
        ' 26.
        If cabecera.Length <> LONGITUD_REGISTRO_CABECERA OrElse cabecera.Substring(0, 5) <> "HOLIB" OrElse cabecera.Substring(5, 1) <> "0" Then Throw New InvalidDataException("Registro cabecera invalido")

        '### Segunda línea: Información del emisor, periodo del mensaje  ####
        Dim emisorPeriodo = lineas(1)
        ' Fixed layout: the sender is columns 3–72, the start date is 89–96 and the end date is
        ' 97–104 (0-based).
        If emisorPeriodo.Length <> 108 OrElse emisorPeriodo.Substring(0, 3) <> "DES" Then Throw New InvalidDataException("Registro 'DES' invalido")
        emisor = emisorPeriodo.Substring(3, 70).Trim()
        fechaInicio = LeerFechaYYYYMMDD(emisorPeriodo.Substring(89, 8), "Fecha inicio del mensaje")
        fechaFin = LeerFechaYYYYMMDD(emisorPeriodo.Substring(97, 8), "Fecha fin del mensaje")
        ' Equal start and end dates are accepted.
        If fechaFin < fechaInicio Then Throw New InvalidDataException("La fecha del fin del periodo del mensaje no puede ser anterior a la fecha de inicio del mensaje")

        Dim avisos As New List(Of AvisoCambioLibro)
        '### Líneas con cambios de precio ####
        For i = 2 To lineas.Count - 1
            Dim linea = lineas(i)
            ' Only truly empty lines are skipped; a whitespace-only line fails the length check
            ' and throws.
            If linea.Length = 0 Then Continue For 'Podría haber líneas vacías sin información

            'Cambio aviso on/off
            If linea.Length <> LONGITUD_REGISTRO_CAMBIO_AVISO OrElse linea.Substring(0, 4) <> "9999" Then Throw New InvalidDataException("Registro de cambio de precio invalido en la línea " & (i + 1).ToString() & ".")
            ' The identifier is columns 4–23, trimmed of padding.
            Dim indentificador = linea.Substring(4, 20).Trim()
            If indentificador.Length = 0 Then Throw New InvalidDataException("Identificador del libro no establecido en registro de cambio linea " & (i + 1).ToString() & " ")
            avisos.Add(New AvisoCambioLibro With {
                       .Isbn = indentificador,
                       .FechaModificacion = LeerFechaYYYYMMDD(linea.Substring(49, 8), "Fecha de modificación"),
                       .NumeroLinea = i + 1})

        Next
        Return avisos
    End Function

    ''' <summary>
    ''' The parse uses the invariant culture and the exact pattern yyyyMMdd. Surrounding whitespace
    ''' is allowed, but a blank or malformed field throws with the field name and the raw text.
    ''' </summary>
    Private Shared Function LeerFechaYYYYMMDD(cadena As String, nombreCampo As String) As Date
        Dim fechaFinMensaje As Date
        If Date.TryParseExact(cadena, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture,
                System.Globalization.DateTimeStyles.AllowWhiteSpaces, fechaFinMensaje) = False Then
            Throw New InvalidDataException("Campo " & nombreCampo & ": Fecha no valida '" & cadena & "'")
        End If
        Return fechaFinMensaje
    End Function

End Class
End Namespace
