Imports System.Data.OleDb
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

    ''' <summary>A temp data file made from the shipped schemas.</summary>
    Private Shared Function Conexion() As OleDbConnection
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "utl_" & Guid.NewGuid().ToString("N") & ".mdb"))
        cn.Open()
        Return cn
    End Function

    Private Shared Function Valor(cn As OleDbConnection, sql As String) As Object
        Using cmd As New OleDbCommand(sql, cn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The administrator has taken the delete button of a window away from this workstation (disk 1, processor 1)
    ''' in Pro_OperAdmin: as every window does, Colorear colours it with the workstation's ids and the button is
    ''' disabled, the others are not.
    ''' </summary>
    <Fact>
    Public Sub UnBotonRestringidoParaEsteEquipoQuedaDeshabilitado()
        Using cn = Conexion()
            Call New OleDbCommand("INSERT INTO Pro_OperAdmin (Formulario, Campo, discoempresa, procedimientoempresa, Condiciones) VALUES ('Secciones.Secciones.frm_Principal', 'frm_Principal', 1, 1, 'cmdEliminar')", cn).ExecuteNonQuery()
            Using f As New Form With {.Name = "frm_Principal"}
                Dim eliminar As New Button With {.Name = "cmdEliminar"}
                Dim nuevo As New Button With {.Name = "cmdNuevo"}
                f.Controls.AddRange({eliminar, nuevo})
                Call New Colorear(cn, "1", "1", "Secciones.Secciones.frm_Principal").ColorearFormulario(f)
                Assert.False(eliminar.Enabled)
                Assert.True(nuevo.Enabled)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The colour button (AumentarIndicecol) moves the 'SIGUIENTE INDICECOL' counter past the window's index
    ''' (this workstation's row: 200): from 150 to 201, and a second click keeps it there.
    ''' </summary>
    <Fact>
    Public Sub ElContadorDeIndicesPasaDelIndiceDeLaVentanaYSeQueda()
        Using cn = Conexion()
            For Each consulta As String In {"INSERT INTO Pro_OperGuardadas (ICPOper, ICPDescripcion) VALUES (150, 'SIGUIENTE INDICECOL')",
                                            "INSERT INTO Pro_OperGuardadas (ICPOper, ICPasistentes) VALUES (11, 200)"}
                Call New OleDbCommand(consulta, cn).ExecuteNonQuery()
            Next
            Dim colorear As New Colorear(cn, "1", "1", "Secciones.Secciones.frm_Principal")
            colorear.AumentarIndicecol()
            Assert.Equal(201L, CLng(Valor(cn, "SELECT ICPOper FROM Pro_OperGuardadas WHERE ICPDescripcion = 'SIGUIENTE INDICECOL'")))
            colorear.AumentarIndicecol()
            Assert.Equal(201L, CLng(Valor(cn, "SELECT ICPOper FROM Pro_OperGuardadas WHERE ICPDescripcion = 'SIGUIENTE INDICECOL'")))
        End Using
    End Sub

    ''' <summary>
    ''' A two-decimal box filtered by textoNumerico, as the till's amount boxes are: 125.50 typed key by key gives
    ''' 125, the separator and 50; a third decimal is refused.
    ''' </summary>
    <Fact>
    Public Sub UnImporteDeTresCifrasTomaSusDosDecimales()
        Using caja As New TextBox
            Dim comprobar As New Comprobaciones
            For Each tecla As Char In "125.505"
                Dim aceptada As Char = comprobar.textoNumerico(tecla, caja, 2)
                If aceptada <> ChrW(0) Then caja.SelectedText = aceptada
            Next
            Assert.Equal("125" & Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator & "50", caja.Text)
        End Using
    End Sub
End Class
