Imports System.IO
Imports Xunit

Public Class CambiarEjecutableTests
    ''' <summary>
    ''' Runs the program as a user does, in a folder holding one program's database as marker: it
    ''' keeps the current build as _32, puts the _64 build under the main name and starts it.
    ''' </summary>
    <Fact>
    Public Sub CambiaAlEjecutableDe64BitsYLoArranca()
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "cambiar_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.Copy(GetType(CambiarEjecutable.Form1).Assembly.Location, Path.Combine(carpeta, "CambiarEjecutable.exe"))
        File.WriteAllText(Path.Combine(carpeta, "Peluqueria.accdb"), "")
        File.WriteAllText(Path.Combine(carpeta, "PPrincipal.exe"), "32")
        File.WriteAllText(Path.Combine(carpeta, "PPrincipal_64.exe"), "64")

        Dim inicio As New ProcessStartInfo("mono", "CambiarEjecutable.exe") With {.WorkingDirectory = carpeta, .UseShellExecute = False}
        inicio.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(inicio)
            If Not p.WaitForExit(60000) Then p.Kill()
        End Using

        Assert.Equal("32", File.ReadAllText(Path.Combine(carpeta, "PPrincipal_32.exe")))
        Assert.Equal("64", File.ReadAllText(Path.Combine(carpeta, "PPrincipal.exe")))
    End Sub
End Class
