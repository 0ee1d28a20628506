' Runs part of a Windows Forms editor for textile products that come in size and color variants,
' keeping an in-memory list of variant rows in _entries. Two builders add rows that pair each size
' with a color, storing the color in Description and the size in Supplier, and two filters prune
' that list on those same fields. Other handlers look up product names by barcode, show or hide
' the colors, sizes and prices frames, and close the form when the demo license check reports so.
' SetCurrentStep writes _accessLevel, which the tmrPasos tick reads to choose which step button
' blinks.
Imports System.Data.OleDb
Imports Utilidades
Imports ConfRegional
Imports Avisos
Imports PanelTactil

Partial Public Class frm_ProductoTexTallaColor
    Inherits Form

    ''' <summary>
    ''' Each keypress in the stock box is replaced by whatever Comprobaciones.textoNumerico returns
    ''' for it, so only characters that routine lets through reach the text.
    ''' </summary>
    Private Sub FilterNumericKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStockTC.KeyPress
        Dim Comprobaciones As New Comprobaciones()
        e.KeyChar = Comprobaciones.textoNumerico(e.KeyChar, sender)
    End Sub

    ''' <summary>
    ''' Rebuilds _entries from the rows whose Description equals the given code. BuildSizeVariants
    ''' stores the color code in Description, so this keeps only the rows of one color; with no
    ''' match the list ends up empty.
    ''' </summary>
    Private Sub KeepVariantsWithCode(_codigo As Long)
        Dim l As New List(Of VariantEntry)
        For Each Precio As VariantEntry In _entries
            If Precio.Description = _codigo Then
                l.Add(Precio)
            End If
        Next
        _entries = l
    End Sub

    ''' <summary>
    ''' Inverse filter: keeps each row whose Supplier differs from the given value and drops the
    ''' matching ones. Both builders put the size code in Supplier, so this removes every row of one
    ''' size.
    ''' </summary>
    Private Sub KeepVariantsWithValue(_CodProductoHijo As Long)
        Dim l As New List(Of VariantEntry)
        For Each Precio As VariantEntry In _entries
            If Precio.Supplier = _CodProductoHijo Then
            Else
                l.Add(Precio)
            End If
        Next
        _entries = l
    End Sub

    ''' <summary>
    ''' Closes the prices view and brings back the button strip; ShowColorStep also calls it
    ''' directly as a reset, passing Nothing for the event args.
    ''' </summary>
    Private Sub UpdatePanelVisibility(sender As Object, e As EventArgs) Handles btCerrarPrecios.Click
        If frProductoTC.Visible Then
            frProductoTC.Visible = False
        End If
        frPrecios.Visible = False
        Panel1.Visible = False
        If fr_botones.Visible = False Then
            fr_botones.Visible = True
        End If
    End Sub

    Private Sub HideSizePanel(sender As Object, e As EventArgs) Handles btCerrarTallas.Click
        frTallas.Visible = False
        Panel1.Visible = False
    End Sub

    Private Sub HideColorPanel(sender As Object, e As EventArgs) Handles btCerrarColor.Click
        frColores.Visible = False
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Appends one row per entry in _sizeItems for a fixed color, with price, tax, margin, cost and
    ''' quantity at zero and the brand taken from cbMarca. Rows are not checked for duplicates, so
    ''' calling twice with the same color adds the rows twice.
    ''' </summary>
    Private Sub BuildSizeVariants(_codColor As Long)
        For Each objeto As ObjetoPanel In _sizeItems
            Dim fila As New VariantEntry
            fila.Name = ""
            fila.Code = darcodigoHijo(objeto.Valor.ToString, _codColor.ToString)
            fila.Id = _productId
            fila.Description = _codColor
            fila.Price = 0
            fila.TaxRate = 0
            fila.Category = cbMarca.SelectedValue
            fila.Margin = 0
            fila.Cost = 0
            fila.Quantity = 0
            fila.Supplier = objeto.Valor
            _entries.Add(fila)
        Next
    End Sub

    ''' <summary>
    ''' Mirror of BuildSizeVariants for a fixed size across _colorItems, with the same field layout
    ''' so the two filters can act on rows from either builder.
    ''' </summary>
    Private Sub BuildColorVariants(_codTalla As Long)
        For Each objeto As ObjetoPanel In _colorItems
            Dim fila As New VariantEntry
            fila.Name = ""
            fila.Code = darcodigoHijo(_codTalla.ToString, objeto.Valor.ToString)
            fila.Id = _productId
            fila.Description = objeto.Valor
            fila.Price = 0
            fila.TaxRate = 0
            fila.Category = cbMarca.SelectedValue
            fila.Margin = 0
            fila.Cost = 0
            fila.Quantity = 0
            fila.Supplier = _codTalla
            _entries.Add(fila)
        Next
    End Sub

    ''' <summary>
    ''' Joins the size text and then the color text into the child code, e.g. size "3" with color
    ''' "12" gives "312". "00" is inserted only before a part that is blank after trimming, so an
    ''' empty size with color "5" gives "005"; non-blank parts are used without padding.
    ''' </summary>
    Function darcodigoHijo(ByVal codTalla As String, ByVal codColor As String) As String
        Dim codHijo As String = ""
        If Len(Trim(codTalla)) = 0 Then
            codHijo = codHijo & "00" & codTalla
        Else
            codHijo = codHijo & codTalla
        End If

        If Len(Trim(codColor)) = 0 Then
            codHijo = codHijo & "00" & codColor
        Else
            codHijo = codHijo & codColor
        End If

        Return codHijo
    End Function

    ''' <summary>
    ''' Tries three lookups in order and returns True at the first hit; an empty codigo returns
    ''' False without querying. Single quotes are doubled before being placed in the SQL.
    ''' </summary>
    Public Function comprobarCodBarrasTC(ByVal codigo As String, ByRef nombre As String, ByRef talla As String, ByRef color As String) As Boolean
        comprobarCodBarrasTC = False
        If codigo <> "" Then
            Dim consulta As DataTableReader = _database.ConsultaBD_DataTableReader("SELECT nombre FROM productos_texTallaColor WHERE codigo_barra='" &
                                                                                  Replace(codigo, "'", "''") & "' UNION ALL SELECT nombre FROM productos_texTallaColor WHERE codigo_p_hijo='" & Replace(codigo, "'", "''") & "'")
            ' A first hit sets only nombre, leaving talla and color as the caller passed them;
            ' with UNION ALL the barcode match is read before a child-code match.
            If consulta.Read Then
                nombre = consulta.Item("nombre")
                comprobarCodBarrasTC = True
            Else
                consulta = _database.ConsultaBD_DataTableReader("SELECT nombre FROM codigos_barras_productos_tex WHERE codigo_barra='" &
                                                               Replace(codigo, "'", "''") & "'")
                If consulta.Read Then
                    nombre = consulta.Item("nombre")
                    ' Products found only in the plain barcode table have no size or color, so
                    ' both outputs are cleared.
                    talla = ""
                    color = ""
                    comprobarCodBarrasTC = True
                Else
                    ' The incoming talla and color are used as LIKE patterns, so the caller's
                    ' values filter the match before being overwritten from the row found.
                    consulta = _database.ConsultaBD_DataTableReader("SELECT productos_texTallaColor.codigo_barra, productos_texTallaColor.nombre, productos_texTallaColor.nombre_talla, nombre_color FROM productos_hijos_texTallaColor INNER JOIN productos_texTallaColor ON productos_texTallaColor.codigo_p_hijo = productos_hijos_texTallaColor.codigo_p_hijo WHERE productos_hijos_texTallaColor.codigo_barra LIKE '" &
                                                                   Replace(codigo, "'", "''") & "' AND productos_texTallaColor.nombre_talla LIKE '" & Replace(talla, "'", "''") & "' AND productos_texTallaColor.nombre_color LIKE '" & Replace(color, "'", "''") & "'")
                    If consulta.Read Then
                        nombre = consulta.Item("nombre")
                        talla = consulta.Item("nombre_talla")
                        color = consulta.Item("nombre_color")
                        comprobarCodBarrasTC = True
                    End If
                End If
            End If
        End If
    End Function

    Private Sub OnControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles cmdBuscar.ControlRemoved

    End Sub

    Private Sub OnRegionalConfigClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.Click
        ' Opens the regional settings form with this form's connection and session values; Show is
        ' not modal, so this form stays usable.
        Dim f As New ConfRegional.frm_Principal(_dbConnection, _diskId, _loginPassword, _resizer, _companyCode)
        f.Show()
    End Sub

    Private Sub CheckLicenseExpired(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' When IsLicenseValid returns True, the expiry dialog is shown modally, then _instance is
        ' cleared and this form closes.
        If IsLicenseValid() Then
            Dim f As New frmModCaducado(_dbConnection, _diskId, _loginPassword, _resizer, _companyCode)
            Dim resultado As DialogResult = f.ShowDialog()
            _instance = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a demo license for which ComprobarFechas returns True; every other
    ''' license type gives False and the form stays open.
    ''' </summary>
    Private Function IsLicenseValid() As Boolean
        Dim tipoLicencia As String
        tipoLicencia = _licenseManager.ObtenerTipoLic
        IsLicenseValid = False

        If tipoLicencia = licDemo Then
            IsLicenseValid = _licenseManager.ComprobarFechas(tipoLicencia)
        End If
    End Function

    ''' <summary>
    ''' Returns the nombre for a barcode in codigos_barras_productos_tex, or "" when there is no row
    ''' or the value is null.
    ''' </summary>
    Private Function GetProductName(ByVal codigo As String) As String
        GetProductName = ""
        Dim consulta As DataTableReader = _database.ConsultaBD_DataTableReader("SELECT nombre FROM codigos_barras_productos_tex WHERE codigo_barra ='" & Replace(codigo, "'", "''") & "'")
        If consulta.Read Then
            GetProductName = IIf(IsDBNull(consulta("nombre")), "", consulta("nombre"))
        End If
    End Function

    ''' <summary>
    ''' Same lookup against productos_texTallaColor; it returns the nombre column, not a code.
    ''' </summary>
    Private Function GetProductCode(ByVal codigo As String) As String
        GetProductCode = ""
        Dim consulta As DataTableReader = _database.ConsultaBD_DataTableReader("SELECT nombre FROM productos_texTallaColor WHERE codigo_barra ='" & Replace(codigo, "'", "''") & "'")
        If consulta.Read Then
            GetProductCode = IIf(IsDBNull(consulta("nombre")), "", consulta("nombre"))
        End If
    End Function

    Private Sub RefreshEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNomSeccion.TextChanged, lblNomProveedor.TextChanged
        ' ModoCambios runs only when both _canModify and _changesEnabled are set.
        If _canModify Then
            If _changesEnabled Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tick swaps the current step button between cmd_Salir's color and the focus color, which
    ''' makes it blink. Steps 1 to 4 map to data, colors, sizes and prices; any other _accessLevel
    ''' does nothing.
    ''' </summary>
    Private Sub HighlightStepButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPasos.Tick
        Dim boton As Button = Nothing
        Select Case _accessLevel
            Case 1
                boton = btDatosProducto
            Case 2
                boton = btcolores
            Case 3
                boton = btTallas
            Case 4
                boton = btPrecios
        End Select

        If boton Is Nothing Then
        Else
            If boton.BackColor = cmd_Salir.BackColor Then
                boton.BackColor = _colorizer.ObtenerColor_Foco
            Else
                boton.BackColor = cmd_Salir.BackColor
            End If
        End If
    End Sub

    Private Sub SetCurrentStep(cPasos As Integer)
        ' The timer is stopped and all four buttons reset to the base color so the previous step
        ' is not left highlighted, then the new step is stored and the timer restarted. Nothing
        ' changes while fm_boton is hidden.
        If fm_boton.Visible Then
            tmrPasos.Enabled = False
            btDatosProducto.BackColor = cmd_Salir.BackColor
            btcolores.BackColor = cmd_Salir.BackColor
            btTallas.BackColor = cmd_Salir.BackColor
            btPrecios.BackColor = cmd_Salir.BackColor
            _accessLevel = cPasos
            tmrPasos.Enabled = True
        End If
    End Sub

    Private Sub ShowColorStep(ByVal sender As Object, ByVal e As System.EventArgs) Handles btDatosProducto.Click
        ' With the step buttons shown, all variant frames and Panel1 are hidden; otherwise a
        ' warning is shown and focus goes back to the name box.
        If fm_boton.Visible = True Then
            frColores.Visible = False
            frTallas.Visible = False
            UpdatePanelVisibility(btCerrarPrecios, Nothing)
            Panel1.Visible = False
        Else
            Dim respuesta As MsgBoxResult
            respuesta = MsgBox(NTraducc5, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, NTraduccion33)
            txtnombre.Focus()
        End If
    End Sub
End Class
