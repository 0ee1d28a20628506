Imports System.Data.OleDb
Imports Xunit

Public Class EtiquetasTests

    ''' <summary>
    ''' The menu opens; both of its choices lead to 007's screens, which stop at their hidden
    ''' strings (BarcodeApp.StringTable) before they show.
    ''' </summary>
    <Fact>
    Public Sub El_menu_abre_y_sus_pantallas_se_detienen_en_los_textos_ocultos()
        Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "menu_" & Guid.NewGuid.ToString("N") & ".mdb"))
        con.Open()
        Dim menu = Etiquetas.FrmMenu.Instance(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), Etiquetas.constIdiomaEspanhol)
        menu.Show()
        Dim boton = Function(n As String) CType(menu.Controls.Find(n, True)(0), Button)
        Assert.Equal("Version Nueva", boton("btnuevo").Text)
        Assert.Throws(Of TypeInitializationException)(Sub() boton("btnuevo").PerformClick())
        Assert.Throws(Of TypeInitializationException)(Sub() boton("btnAntiguo").PerformClick())
        boton("Button3").PerformClick()
        Assert.False(menu.Visible)
    End Sub

End Class
