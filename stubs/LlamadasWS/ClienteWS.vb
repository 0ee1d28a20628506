' Stand-in for the debt web service the till calls (LlamadasWS.TieneDeuda). It asks a service on this machine:
' GET <DeudaWS_Url>?usuario=..&cliente=.. answering the debt as a plain number (setting DeudaWS_Url in the program's
' .config appSettings, default http://127.0.0.1:8089/deuda). When nothing answers, the customer has no debt.
Imports System.Configuration
Imports System.Globalization
Imports System.Net

Public Class ClienteWS

    Public Function TieneDeuda(ByVal usuario As String, ByVal codCliente As Long, ByRef deuda As Double) As Boolean
        deuda = 0
        Dim url As String = If(ConfigurationManager.AppSettings("DeudaWS_Url"), "http://127.0.0.1:8089/deuda")
        Try
            Using cliente As New WebClient()
                Dim respuesta As String = cliente.DownloadString(url & "?usuario=" & Uri.EscapeDataString(usuario) & "&cliente=" & codCliente)
                deuda = Double.Parse(respuesta.Trim(), CultureInfo.InvariantCulture)
            End Using
        Catch ex As WebException
            Return False
        End Try
        Return deuda > 0
    End Function

End Class
