Imports System.Data.OleDb
Imports System.IO
Imports Xunit

''' <summary>
''' Every window of the part reads its settings, queries and column names from the program's coded resources
''' (CustomerDebtSupport.SharedState through Utilidades.Encriptar.DesEncriptar, StringTable, EmbeddedBlob), which are
''' not in the repository: each start stops there, before the licence check on Shown and before any job.
''' </summary>
Public Class ClientesConDeudaTests

    Private Shared Sub SeParaEnLosTextosOcultos(abrir As Func(Of Form))
        Dim ex As Exception = Record.Exception(Sub() abrir())
        Assert.NotNull(ex)
        Assert.Contains("DesEncriptar", ex.ToString())
    End Sub

    ''' <summary>The program's own start (My.Application's main form) and the till's stop at the coded texts.</summary>
    <Fact>
    Public Sub LaVentanaDeDeudasSeParaEnLosTextosOcultos()
        Dim datos As String = Path.Combine(Path.GetTempPath(), "deudas" & Guid.NewGuid().ToString("N") & ".accdb")
        Using cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & datos)
            cn.Open()
            SeParaEnLosTextosOcultos(Function() New frmClientesConDeuda())
            SeParaEnLosTextosOcultos(Function() New frmClientesConDeuda(cn, "D", "P", Nothing, "Castellano", 1))
            SeParaEnLosTextosOcultos(Function() New frmCobro(Point.Empty, New Size(800, 600), 1, "Cliente", 1, 1, 50))
        End Using
        File.Delete(datos)
    End Sub

End Class
