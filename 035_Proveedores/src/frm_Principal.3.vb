' Manages one record on this form: it proposes a fresh id and code, checks whether a code is
' already in use, resets the fields, tracks edits and carries out the accept button according to
' the current mode. Every edit event goes through the same flag check into ModoCambios, which
' shows the accept/cancel panel and sets `_statusMessage` to the edit mode if no mode is set yet.
' OnSaveClick reads `_statusMessage` to choose between the two save paths and deletion. Cancel and
' successful completion hide the panel through ShowEmployeeState. FindCodeInUse puts
' `_idProveedor` into its query, so the id set by LoadRecordState affects which rows it finds.
Imports System.Data.OleDb
Imports Utilidades
Imports Utilidades.Utilidades1
Imports PanelTactil
Imports ConfRegional
Imports Avisos
Imports BotonAyuda
Imports Buscar
Imports Recuperar
Imports EnvioMensajes
Imports Helpers

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets `_idProveedor` to one more than the value the first query returns, then proposes a code
    ''' for txtcodigo and moves it forward until FindCodeInUse no longer finds it.
    ''' </summary>
    Private Sub LoadRecordState()
        Dim Codigo_disponible As Long
        Dim Consulta As String
        Dim Reg As DataTableReader

        Consulta = StringResources.ReadString(1559)
        Reg = _conexionBd.ConsultaBD_DataTableReader(Consulta)
        If Reg.Read Then
            ' IIf turns a DBNull value into 1 before the increment, so a null gives id 2, a value
            ' of 7 gives 8, and no row at all gives 1.
            _idProveedor = Long.Parse(IIf(IsDBNull(Reg.Item(StringResources.ReadString(1644))) = True, 1, Reg.Item(StringResources.ReadString(1644)))) + 1
        Else
            _idProveedor = 1
        End If
        Reg.Close()

        Consulta = StringResources.ReadString(1651)
        ' The connection string is lowercased before the substring check. If it contains either
        ' resource string, a different query text is used to read the highest code.
        If LCase(_accessConnection.ConnectionString).Contains(StringResources.ReadString(1863)) Or LCase(_accessConnection.ConnectionString).Contains(StringResources.ReadString(1872)) Then
            Consulta = StringResources.ReadString(1887)
        End If
        Reg = _conexionBd.ConsultaBD_DataTableReader(Consulta)

        If Reg.Read Then
            ' A non-numeric value, DBNull included, clears the box here. The empty check further
            ' down then puts the resource default into it.
            If IsNumeric(Reg.Item(StringResources.ReadString(2123))) = False Then
                txtcodigo.Text = ""

            Else
                ' The addition is late-bound and its result is assigned as text, so a stored 41
                ' becomes "41"+1, which shows as 42.
                txtcodigo.Text = Reg.Item(StringResources.ReadString(2123)) + 1
            End If

        Else
            txtcodigo.Text = StringResources.ReadString(2132)
        End If
        Reg.Close()


        If txtcodigo.Text = "" Then
            txtcodigo.Text = StringResources.ReadString(2132)
        End If

        ' If the proposed code is taken, the box first gets the code that FindCodeInUse returned.
        ' The code is then raised one at a time until a lookup returns 0. For example, with 42 and
        ' 43 taken, the checks run 42, 43, then 44, which is kept.
        Codigo_disponible = FindCodeInUse(txtcodigo.Text)
        If Codigo_disponible > 0 Then
            txtcodigo.Text = Codigo_disponible
            If FindCodeInUse(txtcodigo.Text) > 0 Then
                Dim varTemp As Long = Codigo_disponible + 1
                txtcodigo.Text = varTemp
                Do While FindCodeInUse(txtcodigo.Text) > 0
                    varTemp += 1
                    txtcodigo.Text = varTemp
                Loop
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the matching row's code column, or 0 when no row matches. Each single quote in the
    ''' input is doubled so the text stays inside its SQL string literal.
    ''' </summary>
    Private Function FindCodeInUse(cadena As String) As Long
        With _conexionBd
            Dim Reg As DataTableReader
            Dim Codigo As Long = 0
            Reg = .ConsultaBD_DataTableReader(StringResources.ReadString(2135) & Replace(cadena, "'", "''") & StringResources.ReadString(2244) & CStr(_idProveedor) & StringResources.ReadString(2277))
            If Reg.Read Then Codigo = Reg.Item(StringResources.ReadString(1331))
            Reg.Close()
            Return Codigo
        End With
    End Function

    ''' <summary>
    ''' Puts every input back to its blank or resource default state for a new record. `cb_portes`
    ''' needs at least one item, or setting SelectedIndex to 0 fails.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtcodigo.Text = ""


        Me.txtnombre.Text = ""
        Me.txtDireccion.Text = ""
        Me.txtCP.Text = ""
        Me.txtTlfFijo.Text = ""
        Me.txtFax.Text = ""
        Me.txtContacto.Text = ""
        Me.txtNIF.Text = ""
        Me.txtPoblacion.Text = ""
        Me.txtProvincia.Text = ""
        Me.txtPais.Text = ""
        Me.txtEmail.Text = ""
        Me.txtFPago.Text = ""
        Me.txtImpuesto.Text = (StringResources.ReadString(1328))
        Me.txtRecEquiv.Text = StringResources.ReadString(1328)
        Me.txtPago.Text = ""
        Me.txtVencimiento1.Text = StringResources.ReadString(1328)
        Me.txtVencimiento2.Text = StringResources.ReadString(1328)
        Me.txtVencimiento3.Text = StringResources.ReadString(1328)


        Me.txtBanco.Text = ""
        Me.txtCuenta1.Text = ""
        Me.txtCuenta2.Text = ""
        Me.txtCuenta3.Text = ""
        Me.txtCuenta4.Text = ""
        Me.txtCuentaBancaria.Text = ""

        Me.txtTransporte.Text = ""
        Me.txtObservaciones.Text = ""
        Me.txtURL.Text = ""
        Me.cbDescuento.Text = StringResources.ReadString(1328)
        Me.cb_portes.SelectedIndex = 0


        ' Hides the colour sample and clears the colour held in the Tag. The label then copies the
        ' transparent background so both stay in step.
        Me.lblEjemploColor.Visible = False
        Me.picColor.BackColor = System.Drawing.Color.Transparent
        Me.picColor.Tag = ""
        Me.lblEjemploColor.BackColor = Me.picColor.BackColor

        ' Loads the image from ImageStorage and clears the Tag, so no photo path carries over to
        ' the next record.
        Me.picFoto.Image = ImageStorage.Value
        Me.picFoto.Tag = ""

        Me.lblPos.Text = StringResources.ReadString(1328)

        Me.txtObservaciones.Text = ""
        ' Resets _pendingAction to the migration's shop value.
        _pendingAction = Me._nomTienda
        Me.txtTelefono2.Text = ""

    End Sub

    Private Sub ApplyFocusColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigo.GotFocus, txtnombre.GotFocus, txtCP.GotFocus, txtTlfFijo.GotFocus, txtFax.GotFocus, txtContacto.GotFocus, txtNIF.GotFocus, txtPoblacion.GotFocus, txtProvincia.GotFocus, txtPais.GotFocus, txtEmail.GotFocus, txtFPago.GotFocus, txtBanco.GotFocus, txtCuenta1.GotFocus, txtCuenta2.GotFocus, txtCuenta3.GotFocus, txtCuenta4.GotFocus, txtTransporte.GotFocus, txtObservaciones.GotFocus, cbDescuento.GotFocus, txtRecEquiv.GotFocus, txtDireccion.GotFocus, txtImpuesto.GotFocus, txtVencimiento1.GotFocus, txtVencimiento2.GotFocus, txtVencimiento3.GotFocus, txtPago.GotFocus, lblPos.GotFocus, txtCuentaBancaria.GotFocus, txtTelefono2.GotFocus, txtURL.GotFocus
        ' The sender is late-bound, so this works for any control whose member is named backcolor,
        ' whether a text box, combo or label.
        sender.backcolor = Me._colorizer.ObtenerColor_Foco
    End Sub

    Private Sub ApplyTextBoxColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigo.LostFocus, txtnombre.LostFocus, txtCP.LostFocus, txtTlfFijo.LostFocus, txtFax.LostFocus, txtContacto.LostFocus, txtNIF.LostFocus, txtPoblacion.LostFocus, txtProvincia.LostFocus, txtPais.LostFocus, txtEmail.LostFocus, txtFPago.LostFocus, txtBanco.LostFocus, txtCuenta1.LostFocus, txtCuenta2.LostFocus, txtCuenta3.LostFocus, txtCuenta4.LostFocus, txtTransporte.LostFocus, txtObservaciones.LostFocus, cbDescuento.LostFocus, txtRecEquiv.LostFocus, txtDireccion.LostFocus, txtImpuesto.LostFocus, txtVencimiento1.LostFocus, txtVencimiento2.LostFocus, txtVencimiento3.LostFocus, txtPago.LostFocus, lblPos.LostFocus, txtCuentaBancaria.LostFocus, txtTelefono2.LostFocus, txtURL.LostFocus
        sender.backcolor = _colorizer.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' Edits only switch the form into change mode when both `_canModify` and `_cambiosPermitidos`
    ''' are True. Otherwise typing leaves the panel hidden.
    ''' </summary>
    Private Sub OnValueChangedRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodigo.TextChanged, txtnombre.TextChanged, txtCP.TextChanged, txtTlfFijo.TextChanged, txtFax.TextChanged, txtContacto.TextChanged, txtNIF.TextChanged, txtPoblacion.TextChanged, txtProvincia.TextChanged, txtPais.TextChanged, txtEmail.TextChanged, txtFPago.TextChanged, txtBanco.TextChanged, txtCuenta1.TextChanged, txtCuenta2.TextChanged, txtCuenta3.TextChanged, txtCuenta4.TextChanged, txtTransporte.TextChanged, txtObservaciones.TextChanged, cbDescuento.ValueChanged, txtRecEquiv.TextChanged, txtDireccion.TextChanged, txtImpuesto.TextChanged, txtVencimiento1.ValueChanged, txtVencimiento2.ValueChanged, txtVencimiento3.ValueChanged, txtPago.ValueChanged, lblPos.TextChanged, txtCuentaBancaria.TextChanged, txtTelefono2.TextChanged, txtURL.TextChanged
        If _canModify = True Then
            If _cambiosPermitidos = True Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The panel is placed at a fixed top of 576 and lined up with cmdPrimero. The mode is only
    ''' filled in when empty, so a mode set earlier, such as new or delete, is kept.
    ''' </summary>
    Public Sub ModoCambios()
        Me.lblMensajeEliminar.Visible = False

        Me.fm_boton.Top = 576
        Me.fm_boton.Left = Me.cmdPrimero.Left
        Me.fm_boton.Visible = True
        If Me._statusMessage = "" Then
            Me._statusMessage = StringResources.ReadString(2335)
        End If

    End Sub

    ''' <summary>
    ''' Hides the panel and redisplays the record, discarding pending edits. It then reloads
    ''' `_canModify` from the restriction kept for this form's name.
    ''' </summary>
    Private Sub OnCancelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ShowEmployeeState()
        Me._canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub

    Private Sub ShowEmployeeState()
        Me.fm_boton.Visible = False
        MostrarEmpleado()
    End Sub

    ''' <summary>
    ''' Uses the same two-flag check as the other change handlers. No Handles clause is attached
    ''' here.
    ''' </summary>
    Private Sub OnTextChangedRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._canModify = True Then
            If Me._cambiosPermitidos = True Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnPortesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_portes.SelectedIndexChanged
        If Me._canModify = True Then
            If Me._cambiosPermitidos = True Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnValidatedRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._canModify = True Then
            If Me._cambiosPermitidos = True Then
                ModoCambios()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The duplicate lookup runs before the mode switch, so it runs on every accept. Only the two
    ''' save modes use its result.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim CodigoEnlazado As Long = FindCodeInUse(txtcodigo.Text)

        Select Case Me._statusMessage

            Case StringResources.ReadString(1548)
                ' A nonzero result means another row already holds this code. Saving is blocked,
                ' and a message with that row's details is shown instead.
                If CodigoEnlazado = 0 Then
                    If guardar_datos() = True Then
                        ShowEmployeeState()
                        ' Only the new-record path reloads `_canModify` after a successful save.
                        ' The edit path keeps the current value.
                        Me._canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    ' Style 64 shows an information icon. The edit path below uses 16, which shows
                    ' a critical icon.
                    MsgBox(StringResources.ReadString(2371) & ObtenerDatoProveedor(Str(CodigoEnlazado)), 64 + 0, StringResources.ReadString(2490))
                End If


            Case StringResources.ReadString(2335)
                If CodigoEnlazado = 0 Then
                    If guardar_datos() = True Then
                        ShowEmployeeState()
                    End If
                Else
                    MsgBox(StringResources.ReadString(2371) & ObtenerDatoProveedor(Str(CodigoEnlazado)), 0 + 16, StringResources.ReadString(2490))
                End If

            Case StringResources.ReadString(2354)
                ' Deletion runs with no duplicate check and then returns the form to display
                ' state.
                EliminarProveedor()
                ShowEmployeeState()


        End Select
    End Sub

    ''' <summary>
    ''' Runs when the delete button is clicked. When the licence type equals the resource value, it
    ''' only shows the dialog and ends before any mode change.
    ''' </summary>
    Private Sub OnFormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click

        Select Case CStr(_licencia.ObtenerTipoLic)
            Case StringResources.ReadString(2523)
                Dim fmr As New frmModCaducado(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage)
                fmr.ShowDialog()
                Exit Sub
        End Select


        ModoCambios()
        ' The order matters here. ModoCambios only sets an empty mode, so assigning the delete
        ' mode afterwards replaces whatever mode it set or kept.
        Me._statusMessage = StringResources.ReadString(2354)
        Me.lblMensajeEliminar.Visible = True

    End Sub

End Class
