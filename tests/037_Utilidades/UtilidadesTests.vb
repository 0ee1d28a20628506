Imports System.Data.OleDb
Imports System.IO
Imports Utilidades
Imports Xunit

Public Class UtilidadesTests
    Private Shared Function NuevaBase() As OleDbConnection
        Dim fichero As String = Path.Combine(Path.GetTempPath(), "utl_" & Guid.NewGuid().ToString("N") & ".accdb")
        Dim cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fichero)
        cn.Open()
        Return cn
    End Function

    Private Shared Sub Ejecutar(cn As OleDbConnection, sql As String)
        Using cmd As New OleDbCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The form takes the scheme of its colour index from Utl_Parametros, nested panels the next
    ''' level's colour, and a button listed for the form in Pro_OperAdmin is disabled.
    ''' </summary>
    <Fact>
    Public Sub ColorearFormularioPintaPorNivelesYBloqueaLosCamposListados()
        Using cn = NuevaBase()
            Ejecutar(cn, "INSERT INTO Utl_Parametros (Pro_Parametro, ColorPadre, ColorHijo, ColorNieto, ColorBisNieto) VALUES (303, '10|20|30', '40|50|60', '70|80|90', '1|2|3')")
            Ejecutar(cn, "INSERT INTO Pro_OperAdmin (Formulario, Campo, discoempresa, procedimientoempresa, Condiciones) VALUES ('frmPrueba', 'frmPrueba', 12, 0, 'cmdBorrar')")
            Using f As New Form With {.Name = "frmPrueba"}
                Dim panel As New Panel, interior As New Panel, borrar As New Button With {.Name = "cmdBorrar"}, guardar As New Button With {.Name = "cmdGuardar"}
                interior.Controls.Add(borrar)
                panel.Controls.Add(interior)
                f.Controls.AddRange({panel, guardar})

                Call New Colorear(cn, "1", "2", "frmPrueba").ColorearFormulario(f)

                Assert.Equal(Color.FromArgb(10, 20, 30), f.BackColor)
                Assert.Equal(Color.FromArgb(40, 50, 60), panel.BackColor)
                Assert.Equal(Color.FromArgb(70, 80, 90), interior.BackColor)
                Assert.False(borrar.Enabled)
                Assert.True(guardar.Enabled)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Texts and grid headers with a row in the current language are translated; the rest stay.
    ''' </summary>
    <Fact>
    Public Sub TraducirFormularioTraduceLosTextosConFila()
        Using cn = NuevaBase()
            Ejecutar(cn, "INSERT INTO Language (Id_idioma) VALUES (2)")
            Ejecutar(cn, "INSERT INTO Idiomas (Id_idioma, textBase, text) VALUES (2, 'Guardar', 'Save')")
            Ejecutar(cn, "INSERT INTO Idiomas (Id_idioma, textBase, text) VALUES (2, 'Cliente', 'Customer')")
            Using f As New Form
                Dim guardar As New Button With {.Text = "Guardar"}, otro As New Label With {.Text = "Sin traducir"}
                Dim grid As New DataGridView
                grid.Columns.Add("c", "Cliente")
                Dim panel As New Panel
                panel.Controls.Add(guardar)
                f.Controls.AddRange({panel, otro, grid})

                Call New Idiomas().TraducirFormulario(cn, f)

                Assert.Equal("Save", guardar.Text)
                Assert.Equal("Sin traducir", otro.Text)
                Assert.Equal("Customer", grid.Columns(0).HeaderText)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Doubling the size doubles the controls; a control tagged "Image" keeps its size, and fonts
    ''' never grow.
    ''' </summary>
    <Fact>
    Public Sub CambiarTamañoEscalaLosControlesSalvoLasImagenes()
        Using f As New Form With {.Width = 400, .Height = 300}
            Dim boton As New Button With {.Left = 10, .Top = 20, .Width = 50, .Height = 30}
            Dim imagen As New PictureBox With {.Width = 40, .Height = 40, .Tag = "Image"}
            f.Controls.AddRange({boton, imagen})
            Dim letra As Single = boton.Font.Size

            Call New Redimensionar(Nothing, "1", "2").CambiarTamaño(f, 400, 300, 800, 600, False)

            Assert.Equal(New Rectangle(20, 40, 100, 60), boton.Bounds)
            Assert.Equal(New Size(40, 40), imagen.Size)
            Assert.Equal(letra, boton.Font.Size)
        End Using
    End Sub

    ''' <summary>
    ''' A list longer than one page fills the visible grid and shows the paging arrows.
    ''' </summary>
    <Fact>
    Public Sub PanelTactilPaginaLaLista()
        Using panel As New PanelTactil.PanelTactil With {.NumFilasPanelInterno = 2, .NumColumnasPanelInterno = 3}
            Dim lista As New List(Of Object)
            For i As Integer = 1 To 8
                lista.Add(New PanelTactil.ObjetoPanel With {.Valor = i})
            Next

            panel.MostrarLista(lista)

            Dim visible = DirectCast(panel.Controls.Find("Panel_2", True)(0), TableLayoutPanel)
            Assert.Equal(6, visible.Controls.Count)
            Assert.Equal(1, DirectCast(visible.Controls(0), PanelTactil.ObjetoPanel).Valor)
            Assert.True(panel.Controls.Find("cmd_Der", True)(0).Visible)
        End Using
    End Sub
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
