Imports System.Data.OleDb
Imports System.Reflection
Imports Xunit

' The product file (frm_Principal) on a temp database made from the shipped schema. The window's
' licence reader is hidden (absent here), so the tests begin behind it: they put the window in the state
' its passing branch leaves and go on from there.
Public Class FichaProductoTests
    Implements IDisposable

    Private ReadOnly _ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "productos_" & Guid.NewGuid().ToString("N") & ".mdb")
    Private ReadOnly _con As OleDbConnection
    Private ReadOnly _f As frm_Principal

    Public Sub New()
        ' Open, as ConexionBD.AbrirConexion hands it to the window.
        _con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ruta)
        _con.Open()
        Ejecutar("INSERT INTO FMFICHA (GM3, GM4) VALUES (3, 100)")
        Ejecutar("INSERT INTO FMFICHA (GM3, GM4) VALUES (2, 500)")
        Ejecutar("INSERT INTO GSeccion (Seccion) VALUES ('BEBIDAS')")
        Ejecutar("INSERT INTO FProveed (RefProveed, Proveedor) VALUES ('P1', 'Proveedor Uno')")
        _f = New frm_Principal(_con, "1", "1", New Utilidades.Redimensionar(_con, "1", "1"), LITerror)
        Poner("_dbConnection", New Utilidades.ConexionBD(_con))
        Dim p As New Principal
        p.CargarComboSecciones(_con, Control(Of ComboBox)("cbSeccion"), False)
        p.CargarComboProveedores(_con, Control(Of ComboBox)("cbProveedor"), False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _f.Dispose()
        _con.Close()
    End Sub

    Private Sub Ejecutar(sql As String)
        Using cmd As New OleDbCommand(sql, _con)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Escalar(sql As String) As Object
        Dim abierta As Boolean = _con.State = ConnectionState.Open
        If Not abierta Then _con.Open()
        Using cmd As New OleDbCommand(sql, _con)
            Escalar = cmd.ExecuteScalar()
        End Using
        If Not abierta Then _con.Close()
    End Function

    Private Function Campo(nombre As String) As FieldInfo
        Return GetType(frm_Principal).GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
    End Function

    Private Sub Poner(nombre As String, valor As Object)
        Campo(nombre).SetValue(_f, valor)
    End Sub

    Private Function Control(Of T)(nombre As String) As T
        Dim p As PropertyInfo = GetType(frm_Principal).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return CType(p.GetValue(_f), T)
    End Function

    Private Sub Llamar(nombre As String, ParamArray args() As Object)
        GetType(frm_Principal).GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(_f, args)
    End Sub

    ' As TryEnterNewProduct leaves the window once the item limit lets it through.
    Private Sub EntrarEnAlta()
        Dim codigo As Long
        Call New Principal().darcodigo(New Utilidades.ConexionBD(_con), codigo, Control(Of TextBox)("txtcodigo"))
        Poner("_codeNumber", codigo)
        Poner("_currentAction", "Anyadir")
    End Sub

    <Fact>
    Public Sub UnProductoNuevoSeGuardaYSeEncuentraDeNuevo()
        EntrarEnAlta()
        Assert.Equal("101", Control(Of TextBox)("txtcodigo").Text)
        Control(Of TextBox)("txtnombre").Text = "Agua mineral"
        Control(Of TextBox)("txtPrecio").Text = "1.5"
        Control(Of TextBox)("txtCoste").Text = "0.5"
        Control(Of ComboBox)("cbSeccion").SelectedValue = "BEBIDAS"
        ' A product with no code, listed before it, leaves a null cell in the searched column.
        Ejecutar("INSERT INTO FMFamilia (IdArticulo, Familia, Seccion, Inhibido) VALUES (1, 'Agua', 'BEBIDAS', 0)")
        Llamar("SaveProduct", _f, EventArgs.Empty)

        Assert.Equal("Agua mineral", CStr(Escalar("SELECT Familia FROM FMFamilia WHERE Codigo = '101' AND Inhibido = 0")))
        Assert.Equal(101L, CLng(Escalar("SELECT GM4 FROM FMFICHA WHERE GM3 = 3")))
        Dim grid As DataGridView = Control(Of DataGridView)("grid_Productos")
        Assert.True(New Principal().BuscarEnGrid("101", "", "Codigo", "", grid))
        _f.MostrarProducto()
        Assert.Equal("Agua mineral", Control(Of TextBox)("txtnombre").Text)
        Assert.Equal("BEBIDAS", Control(Of ComboBox)("cbSeccion").SelectedValue)
    End Sub

    <Fact>
    Public Sub UnCodigoDeBarrasSeAnadeYNoSeRepiteEnOtroProducto()
        EntrarEnAlta()
        Control(Of TextBox)("txtnombre").Text = "Agua mineral"
        Llamar("SaveProduct", _f, EventArgs.Empty)
        Control(Of TextBox)("txtNuevoCodigo").Text = "8410000000017"
        Llamar("HandleBarcodeEntry", _f, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(1, CInt(Escalar("SELECT COUNT(*) FROM ArticulosPadresHijos WHERE Codigo = '8410000000017' AND IdArticuloPadre = 101")))
        Assert.True(_f.ExisteCodBarrasEnGrid("8410000000017"))
        ' A code already in the list is ignored.
        Control(Of TextBox)("txtNuevoCodigo").Text = "8410000000017"
        Llamar("HandleBarcodeEntry", _f, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(1, CInt(Escalar("SELECT COUNT(*) FROM ArticulosPadresHijos")))
    End Sub

    <Fact>
    Public Sub ElPanelDeSeccionesFiltraLaLista()
        Ejecutar("INSERT INTO GSeccion (Seccion) VALUES ('COMIDA')")
        Ejecutar("INSERT INTO FMFamilia (IdArticulo, Codigo, Familia, Seccion, Inhibido) VALUES (1, '1', 'Agua', 'BEBIDAS', 0)")
        Ejecutar("INSERT INTO FMFamilia (IdArticulo, Codigo, Familia, Seccion, Inhibido) VALUES (2, '2', 'Bocadillo', 'COMIDA', 0)")
        Dim grid As DataGridView = Control(Of DataGridView)("grid_Productos")
        Call New Principal().cargarGridProductos(_con, grid, CType(Campo("_bindingSource").GetValue(_f), BindingSource), False, False)
        Llamar("LoadPanels")
        ' The last button made is the last section, COMIDA.
        Llamar("FiltrarPorSeccion", Nothing, Control(Of PanelTactil.ObjetoPanel)("objpanel_Secc"))
        Assert.Equal("COMIDA", Control(Of Label)("lblFiltro").Text)
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("Bocadillo", CStr(grid.Rows(0).Cells("Familia").Value))
    End Sub

    <Fact>
    Public Sub ElLimiteDeArticulosSigueEnVigor()
        ' Without the licence data the licence checker cannot be built, so "new" never enters add mode.
        Assert.ThrowsAny(Of Exception)(Function() New Utilidades.Utilidades1(New Utilidades.ConexionBD(_con), "1", "1", "", ""))
        Dim e As Exception = Record.Exception(Sub() Llamar("TryEnterNewProduct", _f, EventArgs.Empty))
        Assert.NotNull(e)
        Assert.NotEqual("Anyadir", CStr(Campo("_currentAction").GetValue(_f)))
        Assert.Equal(0, CInt(Escalar("SELECT COUNT(*) FROM FMFamilia")))
    End Sub

    ' Text that is not a number yet (a lone sign, pasted in) in the cost or price box leaves the margin as it is;
    ' once both boxes hold numbers the margin is price minus cost.
    <Fact>
    Public Sub UnSignoSueltoEnCosteOPrecioNoRompeElMargen()
        Control(Of TextBox)("txtPrecio").Text = "12"
        Control(Of TextBox)("txtCoste").Text = "-"
        Control(Of TextBox)("txtPrecio").Text = "15"
        Control(Of TextBox)("txtCoste").Text = "10"
        Assert.Equal(5.0, CDbl(Control(Of TextBox)("txtmargen").Text))
    End Sub

    ' The textile list (textile, not generic) shows the child articles with their parent's code, each with the
    ' article id the textile windows read to show and save it.
    <Fact>
    Public Sub LaListaTextilMuestraLosHijosConSuArticulo()
        Ejecutar("INSERT INTO FMFamilia (IdArticulo, ID, Codigo, Familia, Inhibido) VALUES (1, 1, 'P1', 'Camisa', 0)")
        Ejecutar("INSERT INTO FMFamilia (IdArticulo, ID, Codigo, Familia, Inhibido) VALUES (2, 2, 'H1', 'Camisa azul M', 0)")
        Ejecutar("INSERT INTO ArticulosPadresHijos (Codigo, IdArticuloPadre, IdArticuloHijo) VALUES ('H1', 1, 2)")
        Dim grid As DataGridView = Control(Of DataGridView)("grid_Productos")
        Call New Principal().cargarGridProductos(_con, grid, CType(Campo("_bindingSource").GetValue(_f), BindingSource), True, False)
        Assert.Equal(1, grid.Rows.Count)
        Assert.Equal("P1", CStr(grid.Rows(0).Cells("CodigoPadre").Value))
        Assert.Equal(2L, CLng(grid.Rows(0).Cells(c_ordenLista).Value))
    End Sub

    ' A shop with no products yet: a click on a column header of the empty list does nothing.
    <Fact>
    Public Sub UnClicEnLaCabeceraDeLaListaVaciaNoRompe()
        Dim grid As DataGridView = Control(Of DataGridView)("grid_Productos")
        Call New Principal().cargarGridProductos(_con, grid, CType(Campo("_bindingSource").GetValue(_f), BindingSource), False, False)
        Llamar("GridCellClicked", grid, New DataGridViewCellEventArgs(0, -1))
        Assert.Null(grid.CurrentCell)
    End Sub

End Class
