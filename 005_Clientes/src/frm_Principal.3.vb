' Drives the client record screen of the main form: navigation buttons and grid clicks move the
' grid's current row to a valid index and then call MostrarCliente to show that client. Editing is
' gated by two flags: change events from the input controls call ModoCambios only while both
' _canEdit and _editMode are true. ModoCambios shows the save and cancel panel and records the
' pending action in _accionActual. The New and Delete buttons set _accionActual to "NUEVO" or ""
' beforehand, and OnGuardarClick branches on that value. Cancel and a successful save go back
' through RefrescarVista, which hides the panel and reloads the current client.
Imports System.Data.OleDb
Imports Utilidades
Imports Avisos
Imports App

Partial Public Class frm_Principal
    Inherits Form

    'Declaaciones datos

#Region "BOTON CLIENTES"

    Private Sub OnAyudaClick(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        Dim NombreFichero As String = ""

        ' The manual file name is only filled in for the "lista" access level; otherwise it stays
        ' empty.
        If _accessRights = "lista" Then
            NombreFichero = "FT_Clientes_Modificar.pdf"
        End If

        ' The help folder comes from the form title, lowercased and with spaces removed, so a
        ' title of "Ficha Clientes" points to MANUALES\Documentos\fichaclientes\.
        _resizer.AbrirAyuda(NombreFichero, Application.StartupPath & "\MANUALES\Documentos\" & LCase(Replace(Me.lblTitulo.Text, " ", "")) & "\")

    End Sub

    Private Sub OnConfiguracionRegionalClick(sender As Object, e As EventArgs) Handles Bandera.Click
        ' The regional settings form receives the same connections, folders, resizer and company
        ' code as this form, and it opens modeless.
        Dim frmRegional As New ConfRegional.frm_Principal(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
        frmRegional.Show()
    End Sub

    Private Sub OnSiguienteClick(sender As Object, e As EventArgs) Handles cmdSiguiente.Click
        'movimientos
        If grid_Clientes.RowCount > 1 Then
            Dim seleccion As Long

            ' With no current row the move goes to the first row.
            If grid_Clientes.CurrentRow Is Nothing Then
                seleccion = 0
            Else
                seleccion = grid_Clientes.CurrentRow.Index + 1

            End If
            ' The index is clamped to the last row. With 5 rows and the current row at index 4,
            ' the index becomes 5 and is then reduced back to 4.
            If seleccion > (grid_Clientes.Rows.Count - 1) Then seleccion = grid_Clientes.Rows.Count - 1

            grid_Clientes.ClearSelection()
            ' Setting CurrentCell on the RECID column moves the current row, and MostrarCliente
            ' reads from that row.
            grid_Clientes.CurrentCell = grid_Clientes.Rows(CInt(seleccion)).Cells("RECID")
            grid_Clientes.Refresh()
            MostrarCliente()
        End If
    End Sub

    Private Sub OnUltimoClick(sender As Object, e As EventArgs) Handles cmdUltimo.Click
        ' Requires more than one row, as in the Next button, whereas First and Previous accept a
        ' single row.
        If grid_Clientes.RowCount > 1 Then
            grid_Clientes.ClearSelection()
            grid_Clientes.CurrentCell = grid_Clientes.Rows(grid_Clientes.RowCount - 1).Cells("RECID") ' ultimo elemento de la matriz
            grid_Clientes.Refresh()
            MostrarCliente()
        End If
    End Sub

    Private Sub OnAnteriorClick(sender As Object, e As EventArgs) Handles cmdAnterior.Click
        If grid_Clientes.RowCount > 0 Then


            Dim seleccion As Long

            If grid_Clientes.CurrentRow Is Nothing Then
                seleccion = 0
            Else
                ' Moving back from the first row gives -1, which is clamped to 0, so the selection
                ' stays on the first row.
                seleccion = grid_Clientes.CurrentRow.Index - 1
                If seleccion < 0 Then seleccion = 0
            End If
            grid_Clientes.ClearSelection()
            grid_Clientes.CurrentCell = grid_Clientes.Rows(CInt(seleccion)).Cells("RECID")
            grid_Clientes.Refresh()
            MostrarCliente()
        End If

    End Sub

    Private Sub OnPrimeroClick(sender As Object, e As EventArgs) Handles cmdPrimero.Click
        If grid_Clientes.RowCount > 0 Then
            grid_Clientes.ClearSelection()
            grid_Clientes.CurrentCell = grid_Clientes.Rows(0).Cells("RECID")
            grid_Clientes.Refresh()

            MostrarCliente()
        End If
    End Sub


    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Clientes.CellClick
        Dim seleccion As Long = e.RowIndex
        If grid_Clientes.Rows.Count = 0 Then Exit Sub
        ' A click on a column header arrives with RowIndex -1, and that case (like any index out
        ' of range) is treated as row 0.
        If seleccion < 0 Or seleccion >= grid_Clientes.Rows.Count Then seleccion = 0
        grid_Clientes.ClearSelection()
        grid_Clientes.CurrentCell = grid_Clientes.Rows(CInt(seleccion)).Cells("RECID")
        grid_Clientes.Refresh()

        MostrarCliente()
    End Sub


    Private Sub OnNuevoClick(sender As Object, e As EventArgs) Handles NewClientButton.Click
        ' A new client is only started when the client limit of the licence is not reached;
        ' otherwise the limit warning dialog is shown instead.
        If _licencia.ComprobarLimiteItems("LIMITE_CLIENTES") = False Then
            _canEdit = True
            lblMensajeEliminar.Visible = True
            ' The form is cleared before the next number is loaded, because clearing also empties
            ' txtcodigo.
            LimpiarFormulario()

            'no genera cliente a tiempo real, sino al guardar.
            QueryHelpers.LoadNextNumber(_dbConnection, _clientId, txtcodigo)

            'focus a nombres
            Me.txtnombre.Focus()

            ' Actualizó las acciones
            _accionActual = "NUEVO"


        Else
            Dim visFRM_LIMITE As New frmAvisoLimite(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, "LIMITE_CLIENTES")
            Dim rt1 As DialogResult = visFRM_LIMITE.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Empties every input, sets both date pickers to the current date, clears the observations
    ''' grid and removes the photo image and its Tag.
    ''' </summary>
    Private Sub LimpiarFormulario()
        Me.txtcodigo.Text = ""
        Me.txtnombre.Text = ""
        Me.txtapellidos.Text = ""
        Me.txtTlfMovil.Text = ""
        Me.txtEmail.Text = ""
        Me.txtDireccion.Text = ""
        Me.txtPoblacion.Text = ""
        Me.txtProvincia.Text = ""
        Me.txtCP.Text = ""
        Me.txtTlfFijo.Text = ""

        Me.txtNIF.Text = ""
        Me.txtRecomendadoPor.Text = ""
        Me.txtDescuento.Text = ""
        Me.txtAtendidoPor.Text = ""
        Me.txtTarjeta.Text = ""
        Me.txtNumero.Text = ""
        Me.txtPuerta.Text = ""
        Me.txtPiso.Text = ""

        Me.dpCumpleaños.Value = Date.Now
        Me.dpFechaAlta.Value = Date.Now
        Me.cbSexo.SelectedValue = ""

        Me.ch_Etiquetas.Checked = False
        Me.chkWA.Checked = False
        Me.chkSMS.Checked = False
        Me.txtUltimaVisita.Text = ""
        Me.lb_Observaciones.Rows.Clear()
        Me.picFoto.Tag = ""

        Me.picFoto.Image = Nothing
        Me.rbNacional.Checked = False
    End Sub


    Private Sub AplicarColorFoco(sender As Object, e As EventArgs) Handles txtcodigo.GotFocus, txtNIF.GotFocus, txtUltimaVisita.GotFocus, txtTarjeta.GotFocus, txtRecomendadoPor.GotFocus,
        txtTlfFijo.GotFocus, txtCP.GotFocus, txtProvincia.GotFocus, txtPoblacion.GotFocus, txtDireccion.GotFocus, txtEmail.GotFocus, txtTlfMovil.GotFocus, txtapellidos.GotFocus, txtnombre.GotFocus, txtDescuento.GotFocus, txtPiso.GotFocus, txtPuerta.GotFocus, txtNumero.GotFocus
        ' sender is typed as Object, so .color is resolved by late binding at run time on
        ' whichever text box raised the event.
        sender.color = _colorizer.ObtenerColor_Foco()

    End Sub

    Private Sub AplicarColorTextBox(sender As Object, e As EventArgs) Handles txtcodigo.LostFocus, txtNIF.LostFocus, txtUltimaVisita.LostFocus, txtTarjeta.LostFocus, txtRecomendadoPor.LostFocus,
        txtTlfFijo.LostFocus, txtCP.LostFocus, txtProvincia.LostFocus, txtPoblacion.LostFocus, txtDireccion.LostFocus, txtEmail.LostFocus, txtTlfMovil.LostFocus, txtapellidos.LostFocus, txtnombre.LostFocus, txtDescuento.LostFocus, txtPiso.LostFocus, txtPuerta.LostFocus, txtNumero.LostFocus
        sender.color = _colorizer.ObtenercolorTextBox
    End Sub


    Private Sub OnEstadoCambiado(sender As Object, e As EventArgs) Handles txtcodigo.TextChanged, txtNIF.TextChanged, txtTarjeta.TextChanged, txtRecomendadoPor.TextChanged, txtTlfFijo.TextChanged,
        txtCP.TextChanged, txtProvincia.TextChanged, txtPoblacion.TextChanged, txtDireccion.TextChanged, txtEmail.TextChanged, txtTlfMovil.TextChanged, txtapellidos.TextChanged, txtnombre.TextChanged, txtDescuento.TextChanged

        ' Edits only count as changes when editing is allowed and the form is in edit mode;
        ' otherwise typing leaves the save panel hidden.
        If _canEdit Then
            If _editMode Then
                ModoCambios()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Places the save/cancel panel at a fixed height of 245, aligned with the First button. It
    ''' only sets "MODIFICAR" when no action is pending, so a pending "NUEVO" or delete action is
    ''' kept.
    ''' </summary>
    Public Sub ModoCambios()
        Me.fm_boton.Top = 245
        Me.fm_boton.Left = cmdPrimero.Left
        Me.fm_boton.Visible = True

        Me.lblMensajeEliminar.Visible = True

        If Me._accionActual = "" Then
            Me._accionActual = "MODIFICAR"
        End If
    End Sub

    ''' <summary>
    ''' Cancelling hides the panel, reloads the client from the grid's current row and re-reads the
    ''' edit restriction for this form by name.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        RefrescarVista()
        _canEdit = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub


    Private Sub RefrescarVista()
        Me.fm_boton.Visible = False
        MostrarCliente()
    End Sub

    Private Sub OnCampoCambiado(sender As Object, e As EventArgs) Handles dpCumpleaños.ValueChanged
        If _canEdit Then
            If _editMode Then
                ModoCambios()
            End If
        End If

    End Sub


    Private Sub OnFiltroCambiado(sender As Object, e As EventArgs) Handles cbSexo.SelectedIndexChanged
        If _canEdit Then
            If _editMode Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnFechaCambiada(sender As Object, e As EventArgs) Handles ch_Etiquetas.CheckedChanged, chkSMS.CheckedChanged, chkWA.CheckedChanged
        If _canEdit Then
            If _editMode Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnGuardarClick(sender As Object, e As EventArgs) Handles cmdAceptar.Click


        ' Counts stored records that match the typed code for the current client id. Both "NUEVO"
        ' and "MODIFICAR" only save when that count is zero.
        Dim coincidencias As Long = QueryHelpers.GetRecordCount(_dbConnection, Me.txtcodigo.Text, _clientId)

        Select Case _accionActual
            Case "NUEVO"
                If coincidencias = 0 Then
                    If guardar_datos() Then
                        RefrescarVista()
                        _canEdit = _colorizer.ObtenerRestriccionModificar(Me.Name)
                    End If
                Else
                    ' The message text adds a name that QueryHelpers.GetNameById looks up using
                    ' the count value.
                    MsgBox("No se pudo guardar el cliente asociado a la etiqueta: " & QueryHelpers.GetNameById(_dbConnection, coincidencias), MsgBoxStyle.Information, "Mensaje")
                End If

            Case "MODIFICAR"
                If coincidencias = 0 Then

                    If guardar_datos() Then
                        RefrescarVista()
                    End If
                Else
                    MsgBox("No se pudo guardar el cliente asociado a la etiqueta: " & QueryHelpers.GetNameById(_dbConnection, coincidencias), MsgBoxStyle.Information, "Mensaje")
                End If

            ' An empty action is the one set by the Delete button, and it goes to SaveClient
            ' instead of guardar_datos.
            Case ""
                SaveClient()
                RefrescarVista()


        End Select

    End Sub

    Private Sub OnValidarLicenciaLoad(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        ' A DEMO licence opens the expired notice and leaves the form unchanged.
        Dim tipoLic As String = CStr(_licencia.ObtenerTipoLic())

        If (tipoLic) = "DEMO" Then

            Dim VisFrmCad As New Avisos.frmModCaducado(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
            Dim rta As DialogResult = VisFrmCad.ShowDialog()
        Else
            ' ModoCambios would set "MODIFICAR" when the action is empty, so the action is set to
            ' "" afterwards. That way the next save takes the SaveClient branch.
            ModoCambios()
            _accionActual = ""
            lblMensajeEliminar.Visible = True

        End If


    End Sub

#End Region

End Class
