Imports System.Data.OleDb
Imports App.ResourceData

Partial Public Class frm_ProdElaborado
    Inherits System.Windows.Forms.Form

#Region "Constructores y variables"

#End Region

#Region "Funciones y métodos"

#End Region

#Region "Funciones y metodos"

    ''' <summary>
    ''' Assembles the product record as one SQL fragment, appending each field as a resource prefix,
    ''' the value and the same closing fragment (resource 2462), but only when PuedeGuardar returns
    ''' True. It then inserts or updates according to _editMode, saves the ingredients, reloads the
    ''' product grid, locates this product in it and shows it again.
    ''' </summary>
    Public Function guardar_datos() As Boolean
        Dim sSql As String
        Dim res As Boolean

        sSql = ""
        ' res starts from a stored flag and is returned unchanged when PuedeGuardar refuses the
        ' save; it is only replaced after the write and refresh steps below.
        res = BinaryResourceReader.ReadInt32(12104) <> 0

        If PuedeGuardar() = True Then

            sSql = sSql & StringResourceReader.ReadString(2447) & CStr(_productId) & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(2465) & txtcodigo.Text & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(2494) & txtnombre.Text & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(2509) & cbSeccion.SelectedValue & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(15933)
            ' Cost and price keep stored defaults unless their text is longer than a stored
            ' threshold. Assigning text to a Double relies on implicit conversion, so non-numeric
            ' text raises InvalidCastException and the save stops.
            Dim coste As Double = BinaryResourceReader.ReadDouble(12108)
            Dim precio As Double = BinaryResourceReader.ReadDouble(12116)
            If txtPrecio.Text.Length > BinaryResourceReader.ReadInt32(12124) Then
                precio = txtPrecio.Text
            End If
            sSql = sSql & StringResourceReader.ReadString(2593) & precio & StringResourceReader.ReadString(2462)
            If txtCoste.Text.Length > BinaryResourceReader.ReadInt32(12128) Then
                coste = txtCoste.Text
            End If
            sSql = sSql & StringResourceReader.ReadString(2547) & coste & StringResourceReader.ReadString(2462)
            ' The margin comes from txtmargen when it has enough text; otherwise it is derived
            ' from the price and cost chosen above, e.g. price 4.5 and cost 1.5 give 3.
            If txtmargen.Text.Length > BinaryResourceReader.ReadInt32(12132) Then
                sSql = sSql & StringResourceReader.ReadString(2560) & CDbl(txtmargen.Text) & StringResourceReader.ReadString(2462)
            Else
                sSql = sSql & StringResourceReader.ReadString(2560) & (precio - coste) & StringResourceReader.ReadString(2462)
            End If
            ' The tax uses the typed value when present and a stored integer default otherwise;
            ' CDbl throws on non-numeric text.
            sSql = sSql & StringResourceReader.ReadString(2608) & If(txtImpuesto.Text.Length > BinaryResourceReader.ReadInt32(12136), CDbl(txtImpuesto.Text), BinaryResourceReader.ReadInt32(12140)) & StringResourceReader.ReadString(2462)
            ' When the second tax is blank, a fixed fragment is appended instead of a value.
            If txtSegundoImpuesto.Text.Length > BinaryResourceReader.ReadInt32(12144) Then
                sSql = sSql & StringResourceReader.ReadString(2617) & CDbl(txtSegundoImpuesto.Text) & StringResourceReader.ReadString(2462)
            Else
                sSql = sSql & StringResourceReader.ReadString(15960)
            End If
            ' Val never throws; it reads leading digits and yields 0 for text without them, e.g.
            ' "12abc" gives 12.
            sSql = sSql & StringResourceReader.ReadString(2640) & Val(txtStockMinimo.Text) & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(2692) & BinaryResourceReader.ReadInt32(12148) & StringResourceReader.ReadString(2462)
            If chMostrarEnCaja.Checked Then
                sSql = sSql & StringResourceReader.ReadString(2711) & BinaryResourceReader.ReadInt32(12152) & StringResourceReader.ReadString(2462)
            Else
                sSql = sSql & StringResourceReader.ReadString(2711) & BinaryResourceReader.ReadInt32(12156) & StringResourceReader.ReadString(2462)
            End If
            sSql = sSql & StringResourceReader.ReadString(2740) & lblPos.Text & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(2759) & picImagen.Tag & StringResourceReader.ReadString(2462)
            sSql = sSql & StringResourceReader.ReadString(15987)
            ' optUnidades and the fallback branch append the same fragment, so only optPeso gives
            ' a different unit type.
            If optUnidades.Checked Then
                sSql = sSql & StringResourceReader.ReadString(2787)
            ElseIf optPeso.Checked Then
                sSql = sSql & StringResourceReader.ReadString(2812)
            Else
                sSql = sSql & StringResourceReader.ReadString(2787)
            End If
            ' The unit column is written only for one stored database name. A selected index equal
            ' to a stored value appends a fixed fragment; any other index writes the combo text.
            If _databaseName = StringResourceReader.ReadString(777) Then
                Select Case cmbUnidad.SelectedIndex
                    Case BinaryResourceReader.ReadInt32(12168)
                        sSql = sSql & StringResourceReader.ReadString(16004)
                    Case Else
                        sSql = sSql & StringResourceReader.ReadString(2837) & cmbUnidad.Text & StringResourceReader.ReadString(2462)
                End Select
            End If
            ' If _editMode matches neither stored mode, nothing is written, but the ingredients
            ' are still saved and the grid reloaded.
            If _editMode = StringResourceReader.ReadString(2188) Then
                sSql = sSql & StringResourceReader.ReadString(16049)
                ' Insert mode also appends today's date as ToShortDateString, so its format
                ' follows the current culture.
                sSql = sSql & StringResourceReader.ReadString(2965) & DateTime.Now.ToShortDateString & StringResourceReader.ReadString(2462)
                _dbConnection.Insert_BD_Local(StringResourceReader.ReadString(2994), sSql, _nomTienda, _migracion, "")
            ElseIf _editMode = StringResourceReader.ReadString(2262) Then
                ' The update filter is built from _productId; when _migracion is True, the image
                ' path is appended to it.
                _dbConnection.Update_BD_Local(StringResourceReader.ReadString(3013), sSql, _nomTienda, _migracion, StringResourceReader.ReadString(3032) & CStr(_productId) & IIf(_migracion, StringResourceReader.ReadString(3051) & _imagePath & StringResourceReader.ReadString(3082), ""), BinaryResourceReader.ReadInt32(12188) <> 0, CStr(BinaryResourceReader.ReadInt32(12192)), StringResourceReader.ReadString(3085), "", _empleadoQueAbrioPrograma)
            End If

            ' Ingredients are saved after the product write, then the grid is reloaded so
            ' BuscarEnGrid can find the row by id before MostrarProducto displays it.
            GuardarIngredientes()
            _principal.cargarGridProductosElaboradosPanaderia(_connection, grid_Productos, _bindingSourceMain)

            Dim encontrado As Boolean = _principal.BuscarEnGrid(CStr(_productId), "", StringResourceReader.ReadString(1128), "", grid_Productos)
            MostrarProducto()
            res = BinaryResourceReader.ReadInt32(12196) <> 0
        End If
        Return res
    End Function

    ''' <summary>
    ''' Sets a stored integer value on this product's row, deletes rows in a second table matched by
    ''' _productId, then reloads the grid and redisplays the product.
    ''' </summary>
    Private Sub SyncLocalProduct()
        Dim sSql As String
        sSql = StringResourceReader.ReadString(3893) & CStr(BinaryResourceReader.ReadInt32(12200)) & StringResourceReader.ReadString(2462)

        _dbConnection.Update_BD_Local(StringResourceReader.ReadString(2994), sSql, _nomTienda, _migracion, StringResourceReader.ReadString(3032) & CStr(_productId), BinaryResourceReader.ReadInt32(12204) <> 0, StringResourceReader.ReadString(3908), "", "", _empleadoQueAbrioPrograma)
        _dbConnection.Delete_BD_Local(StringResourceReader.ReadString(3911), _nomTienda, _migracion, StringResourceReader.ReadString(3956) & CStr(_productId))
        _principal.cargarGridProductosElaboradosPanaderia(_connection, grid_Productos, _bindingSourceMain)
        MostrarProducto()

    End Sub

    ''' <summary>
    ''' Runs once the form is first shown. When IsLicenseValid returns True, the modal dialog
    ''' blocks, and _instance is cleared and the form closed only after it is dismissed.
    ''' </summary>
    Private Sub CheckLicenseOnLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IsLicenseValid() = True Then
            Dim f As New Avisos.frmModCaducado(_connection, _currentUser, _companyName, _resizer, _appVersion)
            f.ShowDialog()
            _instance = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The stored default in res is kept unless the license-type check agrees with a stored flag;
    ''' only then does ComprobarFechas decide the result.
    ''' </summary>
    Private Function IsLicenseValid() As Boolean
        Dim tipoLicencia As String
        tipoLicencia = _licenseChecker.ObtenerTipoLic
        Dim res As Boolean
        res = BinaryResourceReader.ReadInt32(12212) <> 0
        ' Comparing the String with a Double makes VB convert the text to a number, so non-numeric
        ' license text throws InvalidCastException.
        If (tipoLicencia = BinaryResourceReader.ReadDouble(12216)) = (BinaryResourceReader.ReadInt32(12224) <> 0) Then
            res = _licenseChecker.ComprobarFechas(tipoLicencia)
        End If

        Return res
    End Function

#End Region

#Region "Controles"

    ''' <summary>
    ''' Forwards to the picture handler with picImagen as sender, so clicking either control edits
    ''' picImagen's color.
    ''' </summary>
    Private Sub OnPictureClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEjemploColor.Click
        PickImageColor(picImagen, e)
    End Sub

    Private Sub PickImageColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles picImagen.Click
        Dim myDialog As New ColorDialog
        ' The dialog result is compared with a stored integer standing for the accepted result.
        If myDialog.ShowDialog() = BinaryResourceReader.ReadInt32(12228) Then
            Dim colorArgb As String
            ' ToArgb returns a signed Integer that is stored as decimal text, e.g. opaque red
            ' gives "-65536".
            colorArgb = myDialog.Color.ToArgb
            If colorArgb.Length > BinaryResourceReader.ReadInt32(12232) Then
                picImagen.Tag = colorArgb
                ' Late-bound CallByName assigns two properties on sender, named by stored strings:
                ' the first gets the ARGB text and the second the Color itself.
                CallByName(sender, StringResourceReader.ReadString(3695), CallType.Let, colorArgb)
                CallByName(sender, StringResourceReader.ReadString(2243), CallType.Let, myDialog.Color)
                lblEjemploColor.BackColor = myDialog.Color
                ' Changes mode is entered only when both _canModify and _flagTwo are True.
                If _canModify Then
                    If _flagTwo Then
                        ModoCambios()
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the unit selection uses the same two-flag check before entering changes mode.
    ''' </summary>
    Private Sub OnEditCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnidad.SelectedIndexChanged
        If _canModify Then
            If _flagTwo Then
                ModoCambios()
            End If

        End If
    End Sub

#End Region

End Class
