' Builds the textile product screen with its size and color options, a product grid, and touch
' panels of suppliers and sections. On load, the form opens the database wrapper and utility
' object and then calls PantallaInicial. PantallaInicial reads shared data through _mainForm,
' fills the supplier and section panels, chooses grid options and captions from the uppercased
' _currentCode, and then shows the product, colors and sizes. The panels reuse _selectedColor, so
' it is set before any panel is built. Closing sets _instance to TexTallaColorFormSlot.Form before
' the form closes.
Imports App.ResourceData
Partial Public Class frm_ProductoTexTallaColor
    Inherits Form

    Private Sub CloseButtonClick(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' The shared slot is reset before Close, so the next lookup of _instance gets
        ' TexTallaColorFormSlot.Form and not this closing form.
        _instance = TexTallaColorFormSlot.Form
        Close()
    End Sub

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must run before PantallaInicial, because supplier and section loading query through
        ' _database.
        _database = New Utilidades.ConexionBD(_dbConnection)
        ' Receives the new _database along with the stored disk id, password, current code and
        ' startup path.
        _licenseManager = New Utilidades.Utilidades1(_database, _diskId, _loginPassword, _currentCode, Application.StartupPath)


        PantallaInicial()

    End Sub
    Public Sub PantallaInicial()

        ' Set first because ConfigurarObjetoPanel uses _selectedColor as each panel's frame color
        ' and as the fallback button color.
        _selectedColor = _colorizer.ObtenerColor_MarcoBoton
        grid_Productos.BorderStyle = CType(BinaryResourceReader.ReadInt32(31772), BorderStyle)


        ' The delete and modify info labels take the new label's position, so the three labels
        ' share one spot on the form.
        lblInfoEliminacion.Location = lblInfoNuevo.Location
        lblInfoModificacion.Location = lblInfoNuevo.Location


        _mainForm.CargarDatosMigracion(_database, _nomTienda, _migracion)
        _mainForm.CargarDatosIniciales(_database, _processorKey, _numDecimales, _segundoImpuesto, _nomPrimerImpuesto, _empleadoQueAbrioPrograma)
        CargarProveedores()
        CargarSecciones()

        ' The season label and combo are set up only when the uppercased _currentCode contains one
        ' of four resource strings.
        If (_currentCode.ToUpper.Contains(StringResourceReader.ReadString(18896)) Or _currentCode.ToUpper.Contains(StringResourceReader.ReadString(18917)) Or _currentCode.ToUpper.Contains(StringResourceReader.ReadString(18932)) Or _currentCode.ToUpper.Contains(StringResourceReader.ReadString(11147))) Then
            lblTemporada.Visible = BinaryResourceReader.ReadInt32(31776) <> 0
            cbTemporada.Visible = BinaryResourceReader.ReadInt32(31780) <> 0
            _mainForm.CargarComboTemporadas(_dbConnection, cbTemporada, _changesEnabled)
        End If
        _mainForm.CargarComboMarcas(_dbConnection, cbMarca, _changesEnabled)


        ' The same fourth code test picks the grid flags, the title and the sizes button text
        ' here, and the form caption further down.
        If _currentCode.ToUpper.Contains(StringResourceReader.ReadString(11147)) Then
            _mainForm.cargarGridProductos(_dbConnection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(31784) <> 0, BinaryResourceReader.ReadInt32(31788) <> 0, BinaryResourceReader.ReadInt32(31792) <> 0, BinaryResourceReader.ReadInt32(31796) <> 0, BinaryResourceReader.ReadInt32(31800) <> 0)
            lblTitulo.Text = StringResourceReader.ReadString(21560)
            btTallas.Text = StringResourceReader.ReadString(21617)
        Else
            _mainForm.cargarGridProductos(_dbConnection, grid_Productos, _bindingSource, BinaryResourceReader.ReadInt32(31804) <> 0, BinaryResourceReader.ReadInt32(31808) <> 0, BinaryResourceReader.ReadInt32(31812) <> 0, BinaryResourceReader.ReadInt32(31816) <> 0, BinaryResourceReader.ReadInt32(31820) <> 0)
        End If


        ' Runs after the grid is loaded, followed by colors and sizes, so the form starts with a
        ' product already shown.
        MostrarProducto()
        CargarColores()
        CargarTallas()


        btcolores.Visible = BinaryResourceReader.ReadInt32(31824) <> 0
        btPrecios.Visible = BinaryResourceReader.ReadInt32(31828) <> 0
        btTallas.Visible = BinaryResourceReader.ReadInt32(31832) <> 0


        If _currentCode.ToUpper.Contains(StringResourceReader.ReadString(11147)) Then
            Text = StringResourceReader.ReadString(21560)
        Else
            Text = StringResourceReader.ReadString(17330)
        End If


        ' Read last, after all loading, from the restriction stored for this form's Name.
        _canModify = _colorizer.ObtenerRestriccionModificar(Name)
        _mainForm.QuitarBotonesConfiguracion(_currentCode, Frame4)

    End Sub

    ''' <summary>
    ''' Each supplier row gives two panels that share one Proveedor object and one color: one
    ''' filters products, the other shows the supplier. The optional name narrows the query.
    ''' </summary>
    Public Sub CargarProveedores(Optional nombre As String = "")
        Dim cont As Integer = BinaryResourceReader.ReadInt32(32112)
        Dim listaPanel As New List(Of Object)
        Dim listaPanel2 As New List(Of Object)

        ' If nombre is not long enough to pass the length check, the query is only the base text
        ' plus the closing resource text.
        Dim consulta As String = StringResourceReader.ReadString(21648)

        If nombre.Length > BinaryResourceReader.ReadInt32(32116) Then
            ' Doubling single quotes keeps the name inside the SQL string literal, so O'Neil
            ' becomes O''Neil.
            consulta = String.Concat(consulta, StringResourceReader.ReadString(21822), nombre.Replace("'", "''"), StringResourceReader.ReadString(21861))
        End If

        consulta = String.Concat(consulta, StringResourceReader.ReadString(21866))
        Dim dataReader As DataTableReader
        dataReader = _database.ConsultaBD_DataTableReader(consulta)
        Dim colorBoton As Color
        Dim prov As Principal.Proveedor

        ' Only the filter list gets this leading entry. Its value is ObjectSlot.Item, not a
        ' supplier.
        CrearObjetoPanel(objpanel_ProvF, ObtenerColorSegunValor(BinaryResourceReader.ReadInt32(32120)), StringResourceReader.ReadString(4187), "", ObjectSlot.Item)
        AddHandler objpanel_ProvF.ClickBoton, AddressOf FiltrarPorProveedor
        listaPanel.Add(objpanel_ProvF)

        While dataReader.Read
            ' A row with a stored color uses that ARGB value with a fixed alpha from resources.
            ' Other rows take palette colors in turn from a counter taken modulo a resource
            ' integer.
            If dataReader.Item(StringResourceReader.ReadString(1521)).ToString.Length > BinaryResourceReader.ReadInt32(32124) Then
                colorBoton = Color.FromArgb(BinaryResourceReader.ReadInt32(32128), Color.FromArgb(CInt(dataReader.Item(StringResourceReader.ReadString(1521)))))
            Else
                colorBoton = ObtenerColorSegunValor(cont Mod BinaryResourceReader.ReadInt32(32132))
            End If

            ' One Proveedor instance is passed as the value of both panels below, so filter and
            ' display refer to the same object.
            prov = New Principal.Proveedor(dataReader.Item(StringResourceReader.ReadString(1128)).ToString, dataReader.Item(StringResourceReader.ReadString(931)).ToString, dataReader.Item(StringResourceReader.ReadString(1446)).ToString, dataReader.Item(StringResourceReader.ReadString(1510)).ToString, dataReader.Item(StringResourceReader.ReadString(1141)).ToString)
            CrearObjetoPanel(objpanel_ProvF, colorBoton, CStr(dataReader.Item(StringResourceReader.ReadString(931))), "", prov)
            AddHandler objpanel_ProvF.ClickBoton, AddressOf FiltrarPorProveedor
            listaPanel.Add(objpanel_ProvF)

            CrearObjetoPanel(objpanel_Prov, colorBoton, CStr(dataReader.Item(StringResourceReader.ReadString(931))), "", prov)
            AddHandler objpanel_Prov.ClickBoton, AddressOf MostrarProveedor
            listaPanel2.Add(objpanel_Prov)
            cont = cont + BinaryResourceReader.ReadInt32(32136)
        End While

        ' panelProveedoresF gets the filter panels, including the leading entry. panelProveedores
        ' gets only the per-supplier display panels.
        panelProveedoresF.MostrarLista(listaPanel)
        panelProveedores.MostrarLista(listaPanel2)

    End Sub

    ''' <summary>
    ''' Works like CargarProveedores but for sections: the same quote doubling, the same color
    ''' choice and the same leading filter entry, with handlers FiltrarPorSeccion and
    ''' MostrarSeccion.
    ''' </summary>
    Private Sub CargarSecciones(Optional nombre As String = "")

        Dim contColor As Integer = BinaryResourceReader.ReadInt32(32140)
        Dim listaPanel As New List(Of Object)
        Dim listaPanel2 As New List(Of Object)
        Dim consulta As String = StringResourceReader.ReadString(21907)


        If nombre.Length > BinaryResourceReader.ReadInt32(32144) Then
            consulta = String.Concat(consulta, StringResourceReader.ReadString(21822), nombre.Replace("'", "''"), StringResourceReader.ReadString(21861))
        End If

        consulta = String.Concat(consulta, StringResourceReader.ReadString(21866))
        Dim dataReader As DataTableReader
        dataReader = _database.ConsultaBD_DataTableReader(consulta)
        Dim colorBoton As Color
        Dim seccion As Principal.Seccion
        CrearObjetoPanel(objpanel_SeccF, ObtenerColorSegunValor(BinaryResourceReader.ReadInt32(32148)), StringResourceReader.ReadString(4402), "", ObjectSlot.Item)
        AddHandler objpanel_SeccF.ClickBoton, AddressOf FiltrarPorSeccion
        listaPanel.Add(objpanel_SeccF)

        While dataReader.Read

            If dataReader.Item(StringResourceReader.ReadString(1521)).ToString.Length > BinaryResourceReader.ReadInt32(32152) Then
                colorBoton = Color.FromArgb(BinaryResourceReader.ReadInt32(32156), Color.FromArgb(CInt(dataReader.Item(StringResourceReader.ReadString(1521)))))
            Else
                colorBoton = ObtenerColorSegunValor(contColor Mod BinaryResourceReader.ReadInt32(32160))
            End If

            seccion = New Principal.Seccion(dataReader.Item(StringResourceReader.ReadString(1128)).ToString, dataReader.Item(StringResourceReader.ReadString(931)).ToString, dataReader.Item(StringResourceReader.ReadString(1446)).ToString, dataReader.Item(StringResourceReader.ReadString(1510)).ToString, dataReader.Item(StringResourceReader.ReadString(1141)).ToString)
            CrearObjetoPanel(objpanel_SeccF, colorBoton, CStr(dataReader.Item(StringResourceReader.ReadString(931))), "", seccion)
            AddHandler objpanel_SeccF.ClickBoton, AddressOf FiltrarPorSeccion
            listaPanel.Add(objpanel_SeccF)

            CrearObjetoPanel(objpanel_Secc, colorBoton, CStr(dataReader.Item(StringResourceReader.ReadString(931))), "", seccion)
            AddHandler objpanel_Secc.ClickBoton, AddressOf MostrarSeccion
            listaPanel2.Add(objpanel_Secc)
            ' The counter moves only on loop passes, so rows with stored colors still advance the
            ' palette position for the rows after them.
            contColor = contColor + BinaryResourceReader.ReadInt32(32164)
        End While

        panelSeccionesF.MostrarLista(listaPanel)
        panelSecciones.MostrarLista(listaPanel2)
    End Sub

    ''' <summary>
    ''' The panel is passed ByRef and replaced with a new ObjetoPanel, so the caller's variable ends
    ''' up holding the new instance.
    ''' </summary>
    Private Sub ConfigurarObjetoPanel(ByRef panel As PanelTactil.ObjetoPanel, colorBoton As String, textoBoton As String, imagen As String, objDatos As Object)

        panel = New PanelTactil.ObjetoPanel()
        panel.VisibleLabel = BinaryResourceReader.ReadInt32(32168) <> 0

        ' A long enough color string is read as a number. If its prefix matches a resource string,
        ' it is read as ARGB. Otherwise it is read as an OLE color, where red is in the low byte,
        ' so "255" gives red. An empty string falls back to _selectedColor.
        If colorBoton.Length > BinaryResourceReader.ReadInt32(32172) Then
            If colorBoton.Substring(BinaryResourceReader.ReadInt32(32176), BinaryResourceReader.ReadInt32(32180)) = StringResourceReader.ReadString(5562) Then
                panel.ColorBoton = Color.FromArgb(CInt(colorBoton))
            Else
                panel.ColorBoton = ColorTranslator.FromOle(CInt(colorBoton))
            End If
        Else
            panel.ColorBoton = _selectedColor
        End If

        panel.AlineacionTextoLabel = CType(BinaryResourceReader.ReadInt32(32192), ContentAlignment)
        ' The label text takes the title label's fore color, so panel text matches the form title.
        panel.ColorLetraLabel = lblTitulo.ForeColor
        panel.ColorMarcoBoton = _selectedColor
        panel.ModoTamañoImagenPictureBox = CType(BinaryResourceReader.ReadInt32(32196), PictureBoxSizeMode)
        panel.FuenteTextoBoton = New Font(StringResourceReader.ReadString(212), BinaryResourceReader.ReadSingle(32200), CType(BinaryResourceReader.ReadInt32(32204), FontStyle))
        panel.TextoBoton = textoBoton
        panel.Anchor = CType(BinaryResourceReader.ReadInt32(32208), AnchorStyles)
        ' Valor holds the data object given by the caller (a Proveedor, a Seccion or
        ' ObjectSlot.Item), which the click handlers can read back.
        panel.Valor = objDatos
    End Sub
End Class
