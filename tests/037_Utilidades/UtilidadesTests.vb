Imports Xunit

Public Class UtilidadesTests
    ''' <summary>
    ''' The machine codes read the monitors through WMI (CreateObject of "WINMGMTS:...", the stand-in
    ''' stubs/Wmi): under Xvfb there is no monitor, so no monitor code, and the processor code still has
    ''' its four characters.
    ''' </summary>
    <Fact>
    Public Sub LosCodigosDelEquipoSeLeenSinWindows()
        Dim variables As New VariablesIniciales
        Assert.Equal("", variables.Codis())
        Dim azure As String = Nothing
        Assert.Equal(4, variables.localizarProcesador(azure).Length)
    End Sub
End Class
