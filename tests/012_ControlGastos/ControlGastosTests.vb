Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class ControlGastosTests
    Private Shared Function Control(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function Abrir() As ControlGastos.frmPrincipal
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "gastos_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        Return New ControlGastos.frmPrincipal With {.con = cn}
    End Function

    ''' <summary>A click on the line, as the mouse gives it.</summary>
    Private Shared Sub Pulsar(grid As DataGridView, fila As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, fila)})
    End Sub

    ''' <summary>
    ''' A new concept, then an amount for it in March, then a click on its line and a second one in
    ''' May: the rows land in Gastos and the grid shows them by month, in the line's total and in
    ''' the month's total.
    ''' </summary>
    <Fact>
    Public Sub NuevoGastoConImporteSeGuardaYSeSuma()
        Dim cn As OleDbConnection
        Using f = Abrir()
            cn = f.con
            f.Show()
            Control(Of Button)(f, "cmdNuevoGasto").PerformClick()
            Control(Of TextBox)(f, "txtConcepto").Text = "Luz"
            Control(Of Button)(f, "btnGuardarDescrip").PerformClick()

            Dim grid = Control(Of DataGridView)(f, "gridGastos")
            Assert.Equal(1, grid.Rows.Count)
            Control(Of TextBox)(f, "txtImporte").Text = (12.5).ToString()
            Control(Of DateTimePicker)(f, "dtpFecha").Value = New Date(Date.Today.Year, 3, 10)
            Control(Of Button)(f, "cmdGuardar").PerformClick()
            Assert.False(Control(Of Panel)(f, "Panel2").Visible)
            Pulsar(grid, 0)
            Assert.True(Control(Of Panel)(f, "Panel2").Visible)
            Control(Of TextBox)(f, "txtImporte").Text = "30"
            Control(Of DateTimePicker)(f, "dtpFecha").Value = New Date(Date.Today.Year, 5, 2)
            Control(Of Button)(f, "cmdGuardar").PerformClick()

            Assert.Equal(12.5D, CDec(grid.Rows(0).Cells("fecha_3").Value))
            Assert.Equal(30D, CDec(grid.Rows(0).Cells("fecha_5").Value))
            Assert.Equal(42.5D, CDec(grid.Rows(0).Cells("Importe").Value))
            Assert.Equal(12.5D, CDec(Control(Of DataGridView)(f, "gridTotales").Rows(0).Cells(3).Value))
        End Using
        cn = New OleDbConnection(cn.ConnectionString)
        cn.Open()
        Using cmd As New OleDbCommand("SELECT Count(*) FROM Gastos WHERE Concepto='Luz'", cn)
            Assert.Equal(3, CInt(cmd.ExecuteScalar()))
        End Using
    End Sub

    ''' <summary>
    ''' The next twelve months: the button beside "12 meses" shows next year's expenses and totals,
    ''' without this year's.
    ''' </summary>
    <Fact>
    Public Sub MuestraLosDoceMesesSiguientes()
        Using f = Abrir()
            For Each fila In {New Object() {"Luz", New Date(Date.Today.Year, 6, 1), 10D}, New Object() {"Agua", New Date(Date.Today.Year + 1, 2, 1), 7D}}
                Dim cmd As New OleDbCommand("INSERT INTO Gastos (Concepto, Fecha, Importe) VALUES (?, ?, ?)", f.con)
                cmd.Parameters.AddWithValue("@c", fila(0)) : cmd.Parameters.AddWithValue("@f", fila(1)) : cmd.Parameters.AddWithValue("@i", fila(2))
                cmd.ExecuteNonQuery()
            Next
            f.Show()
            Dim siguiente = Control(Of Button)(f, "cmdSiguiente")
            Assert.True(siguiente.Visible)
            siguiente.PerformClick()

            Dim grid = Control(Of DataGridView)(f, "gridGastos")
            Assert.Equal("Control de Gastos " & (Date.Today.Year + 1), Control(Of Label)(f, "lblTitulo").Text)
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("Agua", grid.Rows(0).Cells("Concepto").Value)
            Assert.Equal(7D, CDec(grid.Rows(0).Cells("fecha_2").Value))
            Assert.Equal(FormatNumber(7, 2), Control(Of TextBox)(f, "txtTotalGeneral").Text)
        End Using
    End Sub

End Class
