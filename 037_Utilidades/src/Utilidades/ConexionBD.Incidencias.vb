Namespace Utilidades
Partial Public Class ConexionBD
    ''' <summary>
    ''' Reads the current values of up to three fields of the row the condition names and compares
    ''' each with its new value in cadenaValores ("campo=valor, campo=valor ..."). Returns True when
    ''' any differs, with the old and new values of each field that changed.
    ''' </summary>
    Private Function Descomponer_cadena(ByVal Tabla As String, ByVal condicion As String, ByVal cadenaValores As String,
        ByVal Campo1 As String, ByRef DatoAnterior1 As String, ByRef DatoNuevo1 As String,
        ByVal Campo2 As String, ByRef DatoAnterior2 As String, ByRef DatoNuevo2 As String,
        ByVal Campo3 As String, ByRef DatoAnterior3 As String, ByRef DatoNuevo3 As String) As Boolean
        Dim campos As New List(Of String) From {Campo1}
        If Campo2 <> "" Then campos.Add(Campo2)
        If Campo3 <> "" Then campos.Add(Campo3)
        Dim resultado As Boolean = False
        Dim dr As DataTableReader = ConsultaBD_DataTableReader("SELECT " & String.Join(", ", campos) & " FROM " & Tabla & " WHERE " & condicion)
        If dr IsNot Nothing AndAlso dr.Read Then
            Dim anteriores(2) As String, nuevos(2) As String
            For i As Integer = 0 To campos.Count - 1
                Dim actual As String = Trim(UCase(CStr(IIf(IsDBNull(dr(i)), "", dr(i)))))
                Dim nuevo As String = ValorEnCadena(cadenaValores, campos(i))
                If actual <> nuevo Then
                    anteriores(i) = Replace(actual, Chr(34), "'")
                    nuevos(i) = nuevo
                    resultado = True
                End If
            Next
            DatoAnterior1 = anteriores(0) : DatoNuevo1 = nuevos(0)
            DatoAnterior2 = anteriores(1) : DatoNuevo2 = nuevos(1)
            DatoAnterior3 = anteriores(2) : DatoNuevo3 = nuevos(2)
        End If
        If dr IsNot Nothing Then dr.Close()
        Return resultado
    End Function

    ''' <summary>
    ''' The value given to campo in "campo=valor, campo=valor ...", upper-cased, without its quotes.
    ''' </summary>
    Private Function ValorEnCadena(ByVal cadenaValores As String, ByVal campo As String) As String
        For Each parte As String In Split(cadenaValores, ",")
            Dim par() As String = Split(parte, "=", 2)
            If par.Length = 2 AndAlso Trim(UCase(par(0))) = UCase(campo) Then
                Return Trim(UCase(par(1))).Trim(Chr(34), "'"c)
            End If
        Next
        Return ""
    End Function
End Class
End Namespace
