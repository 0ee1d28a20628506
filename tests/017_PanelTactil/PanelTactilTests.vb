Imports Xunit

Public Class PanelTactilTests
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
    ''' A list of two pages: forward twice brings the first page back full.
    ''' </summary>
    <Fact>
    Public Sub PanelTactilDeDosPaginasVuelveALaPrimera()
        Using f As New Form, panel As New PanelTactil.PanelTactil With {.NumFilasPanelInterno = 2, .NumColumnasPanelInterno = 3, .MovimientoActivado = False}
            f.Controls.Add(panel)
            f.Show()
            Dim lista As New List(Of Object)
            For i As Integer = 1 To 8
                lista.Add(New PanelTactil.ObjetoPanel With {.Valor = i})
            Next
            panel.MostrarLista(lista)

            Dim adelante = DirectCast(panel.Controls.Find("cmd_Der", True)(0), Button)
            adelante.PerformClick()
            adelante.PerformClick()

            Dim visible = DirectCast(panel.Controls.Find("Panel_2", True)(0), TableLayoutPanel)
            Assert.True(visible.Visible)
            Assert.Equal(6, visible.Controls.Count)
        End Using
    End Sub

End Class
