' Stand-in for the Windows Management Instrumentation service (the COM object the moniker
' "WINMGMTS:\\.\ROOT\CIMV2" names), which Linux has not. CreateObject finds this class by its ProgId
' (Mono's Visual Basic runtime looks the ProgId up among the program's classes). Only what
' Utilidades.VariablesIniciales calls: ExecQuery of Win32_DesktopMonitor, answered from this machine's
' display connectors (/sys/class/drm): a connected monitor gives its PNPDeviceID from its EDID
' (maker code and product code, as Windows writes it). Under Xvfb there is none: an empty list.

Namespace Wmi
    <Runtime.InteropServices.ProgId("WINMGMTS:\\.\ROOT\CIMV2")>
    Public Class SWbemServices
        Public Function ExecQuery(consulta As String, Optional lenguaje As String = "WQL", Optional opciones As Integer = 0) As List(Of Win32_DesktopMonitor)
            If Not consulta.EndsWith("FROM Win32_DesktopMonitor", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException(consulta)
            Dim monitores As New List(Of Win32_DesktopMonitor)
            If Not IO.Directory.Exists("/sys/class/drm") Then Return monitores
            For Each conector In IO.Directory.GetDirectories("/sys/class/drm", "card*-*")
                Dim edid As String = IO.Path.Combine(conector, "edid")
                If IO.File.ReadAllText(IO.Path.Combine(conector, "status")).Trim() <> "connected" OrElse Not IO.File.Exists(edid) Then Continue For
                Dim datos As Byte() = IO.File.ReadAllBytes(edid)
                If datos.Length < 12 Then Continue For
                Dim fabricante As Integer = datos(8) * 256 + datos(9)
                Dim codigo As String = ChrW(64 + (fabricante >> 10 And 31)) & ChrW(64 + (fabricante >> 5 And 31)) & ChrW(64 + (fabricante And 31))
                monitores.Add(New Win32_DesktopMonitor With {.PNPDeviceID = "DISPLAY\" & codigo & (datos(11) * 256 + datos(10)).ToString("X4") & "\" & IO.Path.GetFileName(conector)})
            Next
            Return monitores
        End Function
    End Class

    Public Class Win32_DesktopMonitor
        Public Property PNPDeviceID As String
    End Class
End Namespace
