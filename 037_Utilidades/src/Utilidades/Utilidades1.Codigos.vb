Imports System.IO
Imports System.Reflection
Imports EmbeddedData

Namespace Utilidades
''' <summary>
''' The licence values are coded with the tables held in the program's hidden resources. These
''' members hand each table on to the existing resource decoder and add no coding of their own:
''' without the resources they throw, as the readers of EmbeddedData do.
''' </summary>
Partial Public Class Utilidades1

    Public Const REP As String = "REP"
    Public Const REP_RPA As String = "REP_RPA"
    Public Const SRI As String = "SRI"
    Public Const SRI_RPA As String = "SRI_RPA"
    Public Const ROLES As String = "ROLES"
    Public Const ROLES_RPA As String = "ROLES_RPA"
    Public Const EXPERIENCIA As String = "EXPERIENCIA"
    Public Const LLAMADAS As String = "LLAMADAS"
    Public Const GENERACION_RECIBOS As String = "GENERACION_RECIBOS"
    Public Const INACTIVOS As String = "INACTIVOS"
    Public Const ESTADISTICAS As String = "ESTADISTICAS"

    Private Shared Function CodigoOculto(valor As String, tabla As String) As String
        Dim flujo As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(tabla)
        Return Text.Encoding.Unicode.GetString(ResourceDecoder.DecodeWithFallback(97L, flujo))
    End Function

    Private Function Codificar(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function EncodeValue(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function DecodeValue(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function Encrypt(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Public Function CifrarTexto(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Public Function DescifrarTexto(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function Formato_Cadena(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function Formato_Fecha(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function FormatearValor(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function c9192830c50addd4c8078d5ae374d939d(valor As String, tabla As String) As String
        Return CodigoOculto(valor, tabla)
    End Function

    Private Function Convertir_Fecha(fecha As String) As Date
        Return CDate(fecha)
    End Function

    ''' <summary>
    ''' Records the expiry date that the online check gave (AzureExpiryDate) in the Windows table.
    ''' </summary>
    Public Sub RegOkWin()
        ModificarCad(StringPool.ReadString(9536), AzureExpiryDate)
    End Sub
End Class
End Namespace
