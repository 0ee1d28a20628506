Imports Xunit

Public Class UtilidadesTests
    ''' <summary>
    ''' Codis runs through CreateObject of "WINMGMTS:..." (the stand-in stubs/Wmi) and its ExecQuery without
    ''' throwing (it looks for one maker's monitor, so no code here); the processor code, whose System.Management
    ''' query Mono lacks, falls back on it and still has its four characters.
    ''' </summary>
    <Fact>
    Public Sub LosCodigosDelEquipoSeLeenSinWindows()
        Dim variables As New VariablesIniciales
        Assert.Equal("", variables.Codis())
        Dim azure As String = Nothing
        Assert.Equal(4, variables.localizarProcesador(azure).Length)
    End Sub
End Class
