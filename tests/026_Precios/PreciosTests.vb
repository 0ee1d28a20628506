Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class PreciosTests
    Private Shared Function Conexion(ParamArray sql() As String) As OleDbConnection
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "pre_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each s In sql
            Call New OleDbCommand(s, cn).ExecuteNonQuery()
        Next
        Return cn
    End Function

    Private Shared Function Abrir(cn As OleDbConnection) As Precios.frm_Precios
        Return New Precios.frm_Precios(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "spanish")
    End Function

    ''' <summary>
    ''' The window's Resize handler reads its flags from the hidden numbers, and the window is resized while it is being
    ''' laid out: so it stops there, before the increase, the supplier panel or the tax change can be reached, and no
    ''' price or tax changes.
    ''' </summary>
    <Fact>
    Public Sub LaVentanaSeDetieneEnSusNumerosOcultosAlDimensionarse()
        Using cn = Conexion("INSERT INTO PRODUCTOS (REFERENCIA, COSTE, PRECIO) VALUES ('A1', 20, 30)",
                            "INSERT INTO articulos_impuestos (contador_impuesto, impuesto_articulo, porcen_impuesto) VALUES (1, 'General', 21)")
            Dim ex = Assert.ThrowsAny(Of Exception)(Function() Abrir(cn))
            Assert.Contains("HandleWindowStateResize", ex.ToString())
            Assert.Equal(30.0, CDbl(New OleDbCommand("SELECT PRECIO FROM PRODUCTOS", cn).ExecuteScalar()))
            Assert.Equal(21.0, CDbl(New OleDbCommand("SELECT porcen_impuesto FROM articulos_impuestos", cn).ExecuteScalar()))
        End Using
    End Sub
End Class
