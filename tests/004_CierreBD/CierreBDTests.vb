Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Xunit

''' <summary>
''' Form1 can't be built here: its controls take their names and texts from hidden strings. The
''' steps of the year close that rest on plain code run on an instance made without its constructor.
''' </summary>
Public Class CierreBDTests
    Implements IDisposable
    Private ReadOnly nombre As String = "cierre" & Guid.NewGuid().ToString("N").Substring(0, 8)

    ' The program works in its own folder, which under the test host is the host's: leave it as it was.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim carpeta As String = Path.Combine(Application.StartupPath, "DB", nombre)
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        For Each fichero In {Path.Combine(Application.StartupPath, "BDHistorico", nombre & ".MDB"), Path.Combine(Application.StartupPath, nombre & ".mdb")}
            If File.Exists(fichero) Then File.Delete(fichero)
        Next
        If Directory.Exists(Path.Combine(Application.StartupPath, "BDHistorico")) Then
            For Each fichero In Directory.GetFiles(Path.Combine(Application.StartupPath, "BDHistorico"), nombre & "_*")
                File.Delete(fichero)
            Next
        End If
    End Sub

    Private Function Cierre() As CierreBD.Form1
        Dim f = DirectCast(FormatterServices.GetUninitializedObject(GetType(CierreBD.Form1)), CierreBD.Form1)
        GetType(CierreBD.Form1).GetField("_databaseFileName", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, nombre)
        GetType(CierreBD.Form1).GetField("MonthsToKeep", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 12)
        Return f
    End Function

    Private Function Base(ruta As String, ParamArray sentencias As String()) As String
        Dim completa As String = Path.Combine(Application.StartupPath, ruta)
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & completa)
            cn.Open()
            For Each sentencia In sentencias
                Call New OleDbCommand(sentencia, cn).ExecuteNonQuery()
            Next
        End Using
        Return completa
    End Function

    ''' <summary>
    ''' The year may be closed only when the last version is more than twelve months old.
    ''' </summary>
    <Fact>
    Public Sub SoloSeCierraConMasDeDoceMeses()
        Dim version As String = Base(Path.Combine("DB", nombre, "base.mdb"), "INSERT INTO VERSION (LAST) VALUES (#" & Date.Today.AddMonths(-13).ToString("MM/dd/yyyy") & "#)")
        Assert.True(Cierre().HayMasDeUnAnio())

        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & version)
            cn.Open()
            Call New OleDbCommand("UPDATE VERSION SET LAST = #" & Date.Today.AddMonths(-12).ToString("MM/dd/yyyy") & "#", cn).ExecuteNonQuery()
        End Using
        Assert.False(Cierre().HayMasDeUnAnio())
    End Sub

    ''' <summary>The newest of several VERSION dates decides.</summary>
    <Fact>
    Public Sub DecideLaVersionMasReciente()
        Base(Path.Combine("DB", nombre, "base.mdb"),
             "INSERT INTO VERSION (LAST) VALUES (#" & Date.Today.AddMonths(-13).ToString("MM/dd/yyyy") & "#)",
             "INSERT INTO VERSION (LAST) VALUES (#" & Date.Today.AddMonths(-1).ToString("MM/dd/yyyy") & "#)")
        Assert.False(Cierre().HayMasDeUnAnio())
    End Sub

    ''' <summary>
    ''' A second close does not overwrite the history copy of the first, which holds the rows the
    ''' first close deleted from the live database.
    ''' </summary>
    <Fact>
    Public Sub UnSegundoCierreConservaLaCopiaAnterior()
        Base(Path.Combine("DB", nombre, "base.mdb"), "INSERT INTO VERSION (LAST) VALUES (#01/01/2020#)")
        Dim f = Cierre()
        f.CrearCopiaBaseDeDatos()
        Base(Path.Combine("DB", nombre, "base.mdb"), "DELETE FROM VERSION")
        f.CrearCopiaBaseDeDatos()

        Dim filas As Integer = 0
        For Each copia In Directory.GetFiles(Path.Combine(Application.StartupPath, "BDHistorico"), nombre & "*")
            Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & copia)
                cn.Open()
                filas += CInt(New OleDbCommand("SELECT COUNT(*) FROM VERSION", cn).ExecuteScalar())
            End Using
        Next
        Assert.Equal(1, filas)
    End Sub

    ''' <summary>
    ''' The close keeps a copy of the database in BDHistorico and records its date in Fechas with
    ''' the next number.
    ''' </summary>
    <Fact>
    Public Sub CopiaLaBaseYRegistraLaFechaDelCierre()
        Base(Path.Combine("DB", nombre, "base.mdb"), "INSERT INTO VERSION (LAST) VALUES (#01/01/2020#)")
        Dim fechas As String = Base(nombre & ".mdb", "INSERT INTO Fechas (Fecha, Hora, Usuario, Numero) VALUES ('2025/01/01', ' 10:00:00', '1', 4)")

        Dim f = Cierre()
        f.CrearCopiaBaseDeDatos()
        f.GuardarFechasCierre()

        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "BDHistorico", nombre & ".MDB")))
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fechas)
            cn.Open()
            Assert.Equal(Now.ToString("yyyy/MM/dd"), New OleDbCommand("SELECT Fecha FROM Fechas WHERE Numero = 5", cn).ExecuteScalar())
        End Using
    End Sub
End Class
