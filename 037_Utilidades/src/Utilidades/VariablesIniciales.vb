Imports System.Reflection

Namespace Utilidades
Public Class VariablesIniciales

    ''' <summary>
    ''' Returns the first PNPDeviceID that contains "Samsung", with that word removed. Returns an
    ''' empty string when no monitor matches.
    ''' </summary>
    Private Function ObtenerCodigoMonitor() As String
        Dim codigo As String = ""

        Dim WMI = CreateObject("WINMGMTS:" & "\" & "\" & "." & "\ROOT\CIMV2")
        Dim LISTADEITEMS = WMI.ExecQuery("SELECT * FROM Win32_DesktopMonitor", , 48)

        For Each item In LISTADEITEMS 'RECORREMOS TODO EL LISTADO
            Dim dato = item.GetType().InvokeMember("PNPDeviceID", BindingFlags.GetProperty, Nothing, item, Nothing)
            If dato.ToString Like "*" & "Samsung" & "*" Then
                codigo = Replace(dato.ToString, "Samsung", "")
                Exit For
            End If
        Next

        Return codigo
    End Function

    Public Function Codis() As String
        Return ObtenerCodigoMonitor()
    End Function

    Public Function localizarProcesador(ByRef ValorAzure As String) As String
        Return ObtenerCodigoProcesador(ValorAzure)
    End Function

    Private Function ObtenerCodigoProcesador(ByRef ValorAzure As String) As String
        ValorAzure = ""
        Dim ValAzu As String = ""
        Dim nombreProcesador As String
        Try
            nombreProcesador = String.Empty
            Dim Q As New System.Management.SelectQuery("Select Name from Win32_Processor")
            Dim win As New System.Management.ManagementObjectSearcher(Q)
            ' With several processors, the last Name returned is the one used.
            For Each item As System.Management.ManagementObject In win.Get()
                nombreProcesador = item("Name").ToString
            Next
            ValorAzure = CalcularCodigoLargo(nombreProcesador)
            ValAzu = CalcularCodigoCorto(nombreProcesador)
        Catch ex As Exception
            ' ValorAzure gets the same text as the short code. Val gives 0 for text with no
            ' leading number, which makes the code "7788".
            ValAzu = Val(Codis()) + 7788
            ValorAzure = ValAzu
        End Try
        ' The short code always ends up exactly four characters long. It is padded on the right
        ' with zeros ("12" becomes "1200") or cut to its first four characters.
        If ValAzu.Length < 4 Then
            While ValAzu.Length < 4
                ValAzu = ValAzu & "0"
            End While
        ElseIf ValAzu.Length > 4 Then
            ValAzu = Mid(ValAzu, 1, 4)
        End If

        Return ValAzu
    End Function

    ''' <summary>
    ''' Converts the last Len-13 characters and keeps the last four characters of the result. Names
    ''' shorter than 14 characters give "", which the caller pads to "0000".
    ''' </summary>
    Private Function CalcularCodigoCorto(ByVal texto As String) As String
        Dim resultado As String = ""
        Dim posicion As Integer

        For posicion = 0 To Len(texto) - 14 Step 1
            resultado = ConvertirCaracter(Mid(texto, Len(texto) - posicion, 1)) & resultado
        Next
        Return Right(resultado, 4)
    End Function

    ''' <summary>
    ''' Converts every character except the first six. A name of six characters or fewer gives "".
    ''' </summary>
    Private Function CalcularCodigoLargo(ByVal texto As String) As String
        Dim resultado As String = ""
        Dim posicion As Integer

        For posicion = 0 To Len(texto) - 7 Step 1
            resultado = ConvertirCaracter(Mid(texto, Len(texto) - posicion, 1)) & resultado
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' Letters A to F map to 0 to 5, digits are kept as they are, and a space becomes "".
    ''' </summary>
    Private Function ConvertirCaracter(ByVal caracter As String) As String
        Select Case caracter
            Case "A"
                Return 0
            Case "B"
                Return 1
            Case "C"
                Return 2
            Case "D"
                Return 3
            Case "E"
                Return 4
            Case "F"
                Return 5
            Case 0 To 9
                Return caracter
            Case " "
                Return ""
            Case Else
                Return 6
        End Select
    End Function

End Class
End Namespace
