Imports System.IO
Imports Xunit

Public Class CambiarEjecutableTests
    ''' <summary>
    ''' Runs the program as a user does, in a folder holding one program's database as marker: it
    ''' keeps the current build as _32, puts the _64 build under the main name and starts it.
    ''' </summary>
    <Fact>
    Public Sub CambiaAlEjecutableDe64BitsYLoArranca()
        CambiaYArranca("Peluqueria.accdb", "PPrincipal")
    End Sub
    ''' <summary>The free supermarket's database swaps and starts the supermarket's GM_Principal builds.</summary>
    <Fact>
    Public Sub ElSupermercadoGratuitoCambiaSuPropioEjecutable()
        CambiaYArranca("GRATISUPERMERCADO.accdb", "GM_Principal")
    End Sub

    Private Shared Sub CambiaYArranca(baseDeDatos As String, programa As String)
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "cambiar_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.Copy(GetType(CambiarEjecutable.Form1).Assembly.Location, Path.Combine(carpeta, "CambiarEjecutable.exe"))
        File.WriteAllText(Path.Combine(carpeta, baseDeDatos), "")
        File.WriteAllText(Path.Combine(carpeta, programa & ".exe"), "32")
        File.WriteAllText(Path.Combine(carpeta, programa & "_64.exe"), "64")

        Dim inicio As New ProcessStartInfo("mono", "CambiarEjecutable.exe") With {.WorkingDirectory = carpeta, .UseShellExecute = False}
        inicio.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(inicio)
            If Not p.WaitForExit(60000) Then p.Kill()
        End Using

        Assert.Equal("32", File.ReadAllText(Path.Combine(carpeta, programa & "_32.exe")))
        Assert.Equal("64", File.ReadAllText(Path.Combine(carpeta, programa & ".exe")))
    End Sub
End Class
