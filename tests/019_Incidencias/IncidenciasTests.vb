Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class IncidenciasTests
    Private Shared Function Control(Of T As Control)(f As Form, nombre As String) As T
        Return DirectCast(f.Controls.Find(nombre, True)(0), T)
    End Function

    Private Shared Function Abrir() As Incidencias.frm_Incidencias
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Path.GetTempPath(), "inc_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        For Each consulta As String In {"INSERT INTO Operarios (codOperario, NombreOperario, nombreAbreviado) VALUES (7, 'Ana Pérez', 'ANA')",
                         "INSERT INTO Incidencias (Fecha, Hora, Programa, CodIncidencia, Operario, Dato1, Dato1_ant, Dato1_New, Descripcion, Observacion) VALUES (#03/10/2026#, #10:30:00#, 'Clientes', '5', '7', 'Nombre', 'ANA', 'ANNA', 'Cambio de nombre', 'Corregido')"}
            Call New OleDbCommand(consulta, cn).ExecuteNonQuery()
        Next
        Return New Incidencias.frm_Incidencias(cn, "1", "2", New Utilidades.Redimensionar(cn, "1", "2"), "Ninguno")
    End Function

    ''' <summary>
    ''' Opening records the start; the incidents of a date range are listed and one's detail shows
    ''' its program, operator and the field that changed.
    ''' </summary>
    <Fact>
    Public Sub ListaLasIncidenciasDelRangoYMuestraSuDetalle()
        Using f = Abrir()
            f.Show()
            Control(Of MonthCalendar)(f, "calendar1").SetDate(New Date(2026, 3, 1))
            Control(Of MonthCalendar)(f, "calendar2").SetDate(New Date(2026, 3, 31))
            Control(Of Button)(f, "cmdMostrarIncidencias").PerformClick()

            Dim grid = Control(Of DataGridView)(f, "grid_Incidencias")
            Assert.Equal(1, grid.Rows.Count)
            f.mostrarDetalle(0)

            Assert.Equal("10/03/2026", Control(Of TextBox)(f, "txtFecha").Text)
            Assert.Equal("[Clientes] Cambio de nombre", Control(Of TextBox)(f, "txtDescripcion").Text)
            Assert.Equal("Ana Pérez[ANA", Control(Of TextBox)(f, "txtQuien").Text)
            Assert.Equal("Nombre", Control(Of Label)(f, "lblDato1").Text)
            Assert.Equal("ANNA", Control(Of TextBox)(f, "txtDato1_New").Text)
            Assert.Equal("Corregido", Control(Of TextBox)(f, "txtObservacion").Text)
            Assert.False(Control(Of Panel)(f, "frDato2").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' The start record is written dated a year back, so a range of the last months leaves it out.
    ''' </summary>
    <Fact>
    Public Sub ElArranqueQuedaRegistradoConSuFecha()
        Using f = Abrir()
            f.Show()
            Dim calendario = Control(Of MonthCalendar)(f, "calendar1")
            calendario.SetDate(Date.Today.AddYears(-1).AddDays(-1))
            Control(Of MonthCalendar)(f, "calendar2").SetDate(Date.Today.AddYears(-1).AddDays(1))
            Control(Of Button)(f, "cmdMostrarIncidencias").PerformClick()
            Dim grid = Control(Of DataGridView)(f, "grid_Incidencias")
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("frm_Incidencias", grid.Rows(0).Cells("Programa").Value)
        End Using
    End Sub
End Class
