Imports System.Data.OleDb
Imports System.IO
Imports Utilidades
Imports Xunit

''' <summary>
''' Utilidades.ConexionBD as the parts call it, on a fresh Access data file made from the shipped schema.
''' </summary>
Public Class ConexionBDTests
    Implements IDisposable
    Private ReadOnly _carpeta As String = Path.Combine(Path.GetTempPath(), "oledb_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _carpeta & "\datos\Prueba.mdb;Jet OLEDB:Database Password=clave")
    Private ReadOnly _bd As ConexionBD

    Public Sub New()
        _cn.Open()
        _bd = New ConexionBD(_cn)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _cn.Close()
        Directory.Delete(_carpeta, True)
    End Sub

    ''' Insert_BD_Local takes "campo=valor, ..." with six empty entries after the last pair.
    <Fact>
    Public Sub Insert_BD_LocalAnadeLaFila()
        _bd.Insert_BD_Local("PANTALLA", "NOMBREDISC=Caja1, RESOLICUSR=800, RESOLALTUSR=600, ", "", False)
        Dim fila As DataRow = _bd.ConsultaBD_DataTable("SELECT * FROM PANTALLA WHERE NOMBREDISC='CAJA1'").Rows(0)
        Assert.Equal(800, fila("RESOLICUSR"))
        Assert.Equal(600, fila("RESOLALTUSR"))
    End Sub

    <Fact>
    Public Sub Update_BD_LocalCambiaLaFilaDeLaCondicion()
        _bd.GrabacionBD("INSERT INTO PANTALLA (NOMBREDISC, RESOLICUSR) VALUES ('Caja1', 800)")
        _bd.Update_BD_Local("PANTALLA", "RESOLICUSR=1024, ", "", False, "NOMBREDISC='Caja1'")
        Assert.Equal(1024, _bd.ConsultaBD_DataTable("SELECT RESOLICUSR FROM PANTALLA WHERE NOMBREDISC='Caja1'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Delete_BD_LocalBorraLaFilaDeLaCondicion()
        _bd.GrabacionBD("INSERT INTO PANTALLA (NOMBREDISC) VALUES ('Caja1')")
        _bd.GrabacionBD("INSERT INTO PANTALLA (NOMBREDISC) VALUES ('Caja2')")
        _bd.Delete_BD_Local("PANTALLA", "", False, "NOMBREDISC='Caja1'")
        Assert.Equal("Caja2", _bd.ConsultaBD_DataTable("SELECT * FROM PANTALLA").Rows(0)("NOMBREDISC"))
    End Sub

    <Fact>
    Public Sub GenerarIncidenciaGuardaLaFechaDeHoy()
        _bd.GenerarIncidencia("Productos", "Codigo=5", "", "", "3", 7, "precio cambiado")
        Dim dt As DataTable = _bd.ConsultaBD_DataTable("SELECT * FROM Incidencia WHERE codigoIncidencia='3'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(Date.Today, dt.Rows(0)("fechaMsg"))
        Assert.Equal("Codigo=5", dt.Rows(0)("condIncidencia"))
        Assert.Equal(7, dt.Rows(0)("codEmpleado"))
    End Sub

    <Fact>
    Public Sub UnaSentenciaErroneaNoGrabaNiDevuelveLector()
        Assert.Equal(-1, _bd.GrabacionBD("INSERT INTO TablaQueNoExiste VALUES (1)"))
        Assert.Null(_bd.ConsultaBD("SELEC * FROM PANTALLA"))
    End Sub
End Class
