Imports System.IO
Imports System.Text

''' <summary>
''' Sends raw bytes (a cut sequence) to a printer by name, through the system spooler's lp command.
''' </summary>
Public Class RawPrinterHelper
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim bytes As Byte() = Encoding.GetEncoding(28591).GetBytes(szString)
        Dim info As New ProcessStartInfo("lp", "-o raw" & If(String.IsNullOrEmpty(szPrinterName), "", " -d """ & szPrinterName & """"))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Try
            Using p As Process = Process.Start(info)
                p.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                p.StandardInput.Close()
                p.WaitForExit()
                Return p.ExitCode = 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
