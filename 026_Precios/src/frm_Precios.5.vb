' Runs the price-maintenance screen, whose load sequence is FormLoad, then PantallaInicial, then
' the products view. CargarDatosIniciales reads the default VAT, the zero-price flag, the
' movements concept and the current client id into shared fields before the screen is used. Three
' buttons switch between products, services and taxes, and each highlights itself and sets the
' voice clip. Provider filtering shows provider buttons built by LoadProviderButtons in an
' overlay, and the chosen provider is kept in lblProv.Tag and lblProv.Text.
Imports System.Drawing
Imports Utilidades
Imports System.Data.OleDb
Imports PanelTactil

Partial Public Class frm_Precios
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    Dim Catalogo As Boolean

#End Region

#Region "Generar Catalogos"
    ''' <summary>
    ''' Connects to the database before anything else, because PantallaInicial and every later query
    ''' go through _database. After loading, products is the first view shown. For the named price
    ''' databases, Frame4 and cmdServicios take opposite visibility according to the PrecioCeros
    ''' flag read in CargarDatosIniciales.
    ''' </summary>
    Private Sub FormLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        _database = New ConexionBD(_dbConnection)

        PantallaInicial()
        ShowProductsMode(cmdProductos, e)
        If _databaseName = "PRECIOS DE PRODUCTOS" Or _databaseName = "PRECIOS DE PRODUCTOS" Or _databaseName.Contains("PRECIOS DE SERVICIOS") Or _databaseName.Contains("PRECIOS DE IMPUESTOS") Or _databaseName.Contains("PRECIOS DE SERVICIOS") Or _databaseName.Contains("PRECIOS DE IMPUESTOS") Then
            Frame4.Visible = _flagValue1
            cmdServicios.Visible = Not _flagValue1
        End If

    End Sub

    Public Sub PantallaInicial()

        'Abrimos la tabla mt_Migracion y traemos los datos para configurar los precios (Importe mínimo de venta)

        CargarDatosMigracion()

        CargarDatosIniciales()
        LoadProviderButtons()

    End Sub

    ''' <summary>
    ''' Each lookup changes its fields only when a row comes back, so the previous values stay if a
    ''' table is empty. A null Iva falls back to 21, and a null Conceptos_Movimientos falls back to
    ''' "MOVIMIENTOS DE TPV".
    ''' </summary>
    Public Sub CargarDatosIniciales()
        Dim rsCargarDatos As DataTableReader
        'Mostramos los datos generales de la empresa 
        rsCargarDatos = _database.ConsultaBD_DataTableReader("Select Iva, CosteCero, ImporteMinimoVenta from mt_Migracion")
        If rsCargarDatos.Read Then
            _defaultTaxIndex = IIf(IsDBNull(rsCargarDatos("Iva")), 21, rsCargarDatos("Iva"))
        End If
        rsCargarDatos = _database.ConsultaBD_DataTableReader("Select PrecioCeros, Conceptos_Movimientos from mt_Empresa")
        If rsCargarDatos.Read Then
            _flagValue1 = rsCargarDatos("PrecioCeros")
            _currencySymbol = IIf(IsDBNull(rsCargarDatos("Conceptos_Movimientos")), "MOVIMIENTOS DE TPV", rsCargarDatos("Conceptos_Movimientos"))
        End If


        'Cogemos el idCliente para realizar una busqueda mas rapida posterior
        rsCargarDatos = _database.ConsultaBD_DataTableReader("Select Idclientes from Clientes where CodInternoCliente = '" & Replace(_connectionKey, "'", "''") & "'")

        If rsCargarDatos.Read Then _lastId = rsCargarDatos("Idclientes")

    End Sub

    ''' <summary>
    ''' The help page name comes from the title with spaces removed and lowercased, so a title of
    ''' "Precios Venta" opens preciosventa.html in the help folder.
    ''' </summary>
    Private Sub ShowHelp(sender As System.Object, e As System.EventArgs) Handles cmd_Ayuda.Click
        Dim Key As String = ""
        If Catalogo = False Then
            Key = "Precios"
        End If
        _resizer.AbrirAyuda(Key, Application.StartupPath & SEPARADOR & CARPETA_AYUDA & SEPARADOR & LCase(Replace(Me.lblTitulo.Text, " ", "")) & ".html")
    End Sub

    ''' <summary>
    ''' Opens the regional configuration form without blocking this one, passing on the same
    ''' connection, disk, licence and path values.
    ''' </summary>
    Private Sub OpenConfiguration(sender As Object, e As EventArgs) Handles Bandera.Click
        Dim frm As New ConfRegional.frm_Principal(_dbConnection, _diskName, _licenseHash, _resizer, _dataSourcePath)
        frm.Show()
    End Sub
#End Region

#Region "Control de Eventos"

    ''' <summary>
    ''' Paints the focused price box with the focus colour; ApplyTextBoxColor restores the normal
    ''' colour on leaving.
    ''' </summary>
    Private Sub ApplyFocusColor(sender As Object, e As EventArgs) Handles txtCoste.GotFocus, txtMargen.GotFocus, txtPrecio.GotFocus, txtNuevo.GotFocus
        sender.BackColor = _colorer.ObtenerColor_Foco
    End Sub
    Private Sub ApplyTextBoxColor(sender As Object, e As EventArgs) Handles txtCoste.LostFocus, txtMargen.LostFocus, txtPrecio.LostFocus, txtNuevo.LostFocus
        sender.BackColor = _colorer.ObtenercolorTextBox
    End Sub

    Private Sub OnBlankEventOne(sender As Object, e As EventArgs) Handles txtCoste.TextChanged, txtMargen.TextChanged, txtPrecio.TextChanged
    End Sub

    Private Sub OnBlankEventTwo(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnBlankEventThree(sender As Object, e As EventArgs)
    End Sub

#End Region

#Region "Cambiar Pantalla"


    ''' <summary>
    ''' Also serves as the initial view. It hides the tax, provider, cost and Panel3 groups, and it
    ''' resets the provider filter to all providers, which ShowServicesMode does not do.
    ''' </summary>
    Private Sub ShowProductsMode(sender As System.Object, e As System.EventArgs) Handles cmdProductos.Click

        'Iniciamos con este botón cualquier actuación, por lo que será el primero en mostrarse
        group_frImpuestos.Visible = False
        Group_frProveedores.Visible = False
        frCoste.Visible = False
        Panel3.Visible = False
        _labelText = "PRODUCTO"
        Me.cmdServicios.BackColor = _colorer.ObtenercolorFondoBoton
        Me.cmdImpuesto.BackColor = _colorer.ObtenercolorFondoBoton
        Me.cmdProductos.BackColor = _colorer.ObtenercolorZoom4

        Me.lblSeleccion.Text = Me.cmdProductos.Text
        Me.optTodosProv.Checked = True
        Me.optXProv.Checked = False
        Me.LocucionVoz1.IdAudio = VOZ_PRECIOS_PRODUCTOS

    End Sub

    Private Sub ShowServicesMode(sender As System.Object, e As System.EventArgs) Handles cmdServicios.Click

        group_frImpuestos.Visible = False
        Group_frProveedores.Visible = False
        frCoste.Visible = False
        Panel3.Visible = False
        _labelText = "SERVICIO"
        Me.cmdServicios.BackColor = _colorer.ObtenercolorZoom4
        Me.cmdImpuesto.BackColor = _colorer.ObtenercolorFondoBoton
        Me.cmdProductos.BackColor = _colorer.ObtenercolorFondoBoton
        Me.lblSeleccion.Text = Me.cmdServicios.Text

        Me.LocucionVoz1.IdAudio = VOZ_PRECIOS_SERVICIOS

    End Sub

    ''' <summary>
    ''' The tax group is moved onto Group_Panel1's position, and its grid is filled before it is
    ''' made visible.
    ''' </summary>
    Private Sub ShowTaxesMode(sender As System.Object, e As System.EventArgs) Handles cmdImpuesto.Click

        Me.group_frImpuestos.Location = Me.Group_Panel1.Location
        Me.Group_frProveedores.Visible = False
        LoadTaxGrid()
        Me.group_frImpuestos.Visible = True
        Me.cmdServicios.BackColor = _colorer.ObtenercolorFondoBoton
        Me.cmdImpuesto.BackColor = _colorer.ObtenercolorZoom4
        Me.cmdProductos.BackColor = _colorer.ObtenercolorFondoBoton
        Me.lblSeleccion.Text = Me.cmdImpuesto.Text
        Me.LocucionVoz1.IdAudio = VOZ_PRECIOS_IMPUESTOS

    End Sub

#End Region

#Region "Cargar Proveedores"
    ''' <summary>
    ''' Showing lblProv here means any provider already chosen stays on screen after switching back
    ''' to all providers.
    ''' </summary>
    Private Sub UpdateAllProvidersLabel(sender As System.Object, e As System.EventArgs) Handles optTodosProv.CheckedChanged
        If optTodosProv.Checked Then
            Me.lblProv.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The provider picker is overlaid exactly on Group_Panel1 rather than shown in its own place.
    ''' </summary>
    Private Sub PositionProviderGroup(sender As System.Object, e As System.EventArgs) Handles optXProv.CheckedChanged
        If optXProv.Checked Then
            Me.Group_frProveedores.Top = Me.Group_Panel1.Top
            Me.Group_frProveedores.Left = Me.Group_Panel1.Left
            Me.Group_frProveedores.Visible = True
        End If
    End Sub



    ''' <summary>
    ''' Builds one button per provider in C_Collate order and hands the whole list to
    ''' panelProveedores in one call.
    ''' </summary>
    Private Sub LoadProviderButtons()
        Dim contador As Integer = 1
        Dim lista As New List(Of Object)()
        Dim rdoCargarProv As DataTableReader

        rdoCargarProv = _database.ConsultaBD_DataTableReader("SELECT Nombre, C_Collate,IdProveedor, fondo, fondoletra FROM mt_Proveedores ORDER BY C_Collate;")
        While rdoCargarProv.Read
            objpanel_Prov = New ObjetoPanel()
            objpanel_Prov.VisibleLabel = True
            ' A stored colour longer than one character is used as an integer ARGB value.
            ' Otherwise a colour is picked by position: with contador starting at 1, the first
            ' provider gets remainder 1 (fr_Zoom3) and the twentieth gets remainder 0 (fr_Zoom4).
            If rdoCargarProv("fondo").ToString.Length > 1 Then
                objpanel_Prov.ColorBoton = Color.FromArgb(0, Color.FromArgb(rdoCargarProv("fondo")))
            Else
                Dim [rem] As Integer = contador Mod 20
                objpanel_Prov.ColorBoton = GetZoomColor([rem])
            End If
            objpanel_Prov.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objpanel_Prov.ColorLetraLabel = Me.lblTitulo.ForeColor
            objpanel_Prov.ModoTamañoImagenPictureBox = PictureBoxSizeMode.AutoSize
            objpanel_Prov.FuenteTextoBoton = New Font("Tahoma", 14, FontStyle.Bold)
            objpanel_Prov.TextoBoton = rdoCargarProv("fondoletra")
            objpanel_Prov.Anchor = AnchorStyles.Top
            ' The provider's name, letter text, colour and id travel with the button in Valor, so
            ' the click handler can read them back.
            Dim Prov As New DatosProveedor(rdoCargarProv("Nombre").ToString, rdoCargarProv("fondoletra").ToString, rdoCargarProv("fondo").ToString, "", rdoCargarProv("IdProveedor").ToString)
            objpanel_Prov.Valor = Prov
            AddHandler objpanel_Prov.ClickBoton, AddressOf OnProviderButtonClick
            lista.Add(objpanel_Prov)
            contador += 1
        End While

        Me.panelProveedores.MostrarLista(lista)

    End Sub
    ''' <summary>
    ''' Only remainders 0 to 3 map to a zoom frame colour; any other value falls to Case Else and
    ''' returns the default Color value. For example, the fourth provider gets remainder 4 and so
    ''' receives the default Color.
    ''' </summary>
    Private Function GetZoomColor(componente As Object) As Color
        Dim Resultado As Color
        Select Case componente
            Case (0)
                Resultado = Me.fr_Zoom4.BackColor
            Case (1)
                Resultado = Me.fr_Zoom3.BackColor
            Case (2)
                Resultado = Me.fr_Zoom2.BackColor
            Case (3)
                Resultado = Me.fr_Zoom1.BackColor
            Case Else
        End Select
        Return Resultado
    End Function
    ''' <summary>
    ''' e is the clicked panel object. A panel without a Valor clears the selection; otherwise Tag
    ''' and Text are filled from the DatosProveedor stored on it. The picker closes in both cases.
    ''' </summary>
    Private Sub OnProviderButtonClick(sender As Object, e As ObjetoPanel) Handles objpanel_Prov.ClickBoton
        Dim objProveedor As New ObjetoPanel()
        objProveedor = e
        If objProveedor.Valor Is Nothing Then
            Me.lblProv.Tag = ""
            Me.lblProv.Text = ""
        Else
            Dim miProv = DirectCast(objProveedor.Valor, DatosProveedor)
            Me.lblProv.Tag = miProv.First
            Me.lblProv.Text = miProv.Second
            Me.lblProv.Visible = True
        End If
        Me.Group_frProveedores.Visible = False
    End Sub
    ''' <summary>
    ''' Clears the chosen provider and returns the filter to all providers, which in turn fires
    ''' UpdateAllProvidersLabel.
    ''' </summary>
    Private Sub ResetProviderSelection(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Group_frProveedores.Visible = False
        Me.lblProv.Tag = ""
        Me.lblProv.Text = ""
        Me.optTodosProv.Checked = True
    End Sub
#End Region

End Class
