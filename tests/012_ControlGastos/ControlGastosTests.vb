Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class ControlGastosTests
    Private Shared Function Control(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' A new concept, then an amount for it in March: the row lands in Gastos and the grid shows
    ''' it under March, in the line's total and in the month's total.
    ''' </summary>
    <Fact>
    Public Sub NuevoGastoConImporteSeGuardaYSeSuma()
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "gastos_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        Using f As New ControlGastos.frmPrincipal With {.con = cn}
            f.Show()
            Control(Of Button)(f, "cmdNuevoGasto").PerformClick()
            Control(Of TextBox)(f, "txtConcepto").Text = "Luz"
            Control(Of Button)(f, "btnGuardarDescrip").PerformClick()

            Dim grid = Control(Of DataGridView)(f, "gridGastos")
            Assert.Equal(1, grid.Rows.Count)
            Control(Of TextBox)(f, "txtImporte").Text = (12.5).ToString()
            Control(Of DateTimePicker)(f, "dtpFecha").Value = New Date(Date.Today.Year, 3, 10)
            Control(Of Button)(f, "cmdGuardar").PerformClick()

            Assert.Equal(12.5D, CDec(grid.Rows(0).Cells("fecha_3").Value))
            Assert.Equal(12.5D, CDec(grid.Rows(0).Cells("Importe").Value))
            Assert.Equal(12.5D, CDec(Control(Of DataGridView)(f, "gridTotales").Rows(0).Cells(3).Value))
        End Using
        cn = New OleDbConnection(cn.ConnectionString)
        cn.Open()
        Using cmd As New OleDbCommand("SELECT Count(*) FROM Gastos WHERE Concepto='Luz'", cn)
            Assert.Equal(2, CInt(cmd.ExecuteScalar()))
        End Using
    End Sub

End Class
