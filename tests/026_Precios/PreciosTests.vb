Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class PreciosTests
    Private Shared Function Conexion() As OleDbConnection
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "pre_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        Return cn
    End Function

    Private Shared Function Abrir(cn As OleDbConnection) As Precios.frm_Precios
        Return New Precios.frm_Precios(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "spanish")
    End Function

    ''' <summary>
    ''' The window's Resize handler reads its flags from the hidden numbers, and the window is resized while it is being
    ''' laid out: so it stops there, before the increase, the supplier panel or the tax change can be reached.
    ''' </summary>
    <Fact>
    Public Sub LaVentanaSeDetieneEnSusNumerosOcultosAlDimensionarse()
        Using cn = Conexion()
            Dim ex = Assert.ThrowsAny(Of Exception)(Function() Abrir(cn))
            Assert.Contains("HandleWindowStateResize", ex.ToString())
        End Using
    End Sub
End Class
