' Fills the debt form's secondary grids and handles its buttons and the edit-amount panel.
' LoadMotivosGrid joins the sale codes shown in grid_Deudas into one bracketed list to query the
' reasons history. LoadPagosGrid calls TieneDeuda to show the pending balance and then queries the
' client's payments. TieneDeuda nets a client's total paid against the total unpaid. The handlers
' share the fields _clientId, _clientCashId, _debtCount and _interestRate, and when the payment
' dialog returns OK they clear the client selection and reload the debts.
Imports Utilidades
Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

#Region "Listar Historico Motivos No Pagado"
    ''' <summary>
    ''' Walks every row of grid_Deudas and appends each sale code plus a separator. When
    ''' VisiblePanelNames is "NO", each code is also passed to PasarABDNueva before it is appended.
    ''' </summary>
    Private Sub LoadMotivosGrid()
        Dim str_mot As String = ""

        For Each lin As DataGridViewRow In grid_Deudas.Rows
            If SharedState.VisiblePanelNames = "NO" Then
                PasarABDNueva(lin.Cells("CodVenta").Value, EmbeddedBlob.ReadInt32(3384) <> 0)
            End If
            str_mot = str_mot & lin.Cells("CodVenta").Value & SeparadorCodigos
        Next


        ' Each sale code is followed by SeparadorCodigos, so the joined list ends with a separator; Mid
        ' trims it with ComienzoTexto and LongitudIgualTexto before the list goes inside the
        ' query's closing bracket.
        If str_mot.Length = 0 Then
            ' With no rows there is no code list, so the grid is emptied instead of running a
            ' query with an empty bracket.
            grid_Motivos.DataSource = Nothing
            Exit Sub
        End If
        str_mot = Mid(str_mot, ComienzoTexto, str_mot.Length - LongitudIgualTexto)
        Dim con As String = String.Concat(CONSULTA_dBase, str_mot, ")")

        Dim dtb As DataTable
        dtb = SharedState.Database.ConsultaBD_DataTable(con)
        dtb.TableName = TABLA_dBase

        grid_Motivos.DataSource = dtb
    End Sub

#End Region

#Region "Listar Historico Pagos CLientes"
    Private Sub LoadPagosGrid()
        Dim importe As Double
        importe = CERO
        ' Importe starts at CERO because TieneDeuda leaves it unchanged when the unpaid query
        ' returns no row. The Boolean result is ignored here, so a zero or negative net balance is
        ' still displayed.
        TieneDeuda(_clientCashId, importe)
        ' MaxRows is passed as FormatNumber's count of digits after the decimal point.
        txtPendientePago.Text = FormatNumber(importe, SharedState.MaxRows)

        Dim consultaPagos As String = String.Concat(CONSULTA_dBase_SinMotivo, _clientId)

        ' Both conditions are evaluated because And does not short-circuit. When both hold, Notes
        ' is inserted three times between fixed clauses appended after the client id.
        If SharedState.ShowDetails And SharedState.Notes = StringTable.GetString(6417) Then
            consultaPagos = String.Concat(consultaPagos, StringTable.GetString(10934), SharedState.Notes, StringTable.GetString(10999), SharedState.Notes, StringTable.GetString(11060), SharedState.Notes, StringTable.GetString(5165))
        End If

        Dim dtb As DataTable = SharedState.Database.ConsultaBD_DataTable(consultaPagos)
        dtb.TableName = TABLA_dBase_Mod
        gridPagos.DataSource = dtb
    End Sub

#End Region

#Region "Calcula Si Tiene Deuda"
    ''' <summary>
    ''' Returns True only when the net balance, unpaid minus paid, ends above CERO, and writes that
    ''' net value to valorDeuda. For example, unpaid 150 and paid 40 give 110 and True, while paid
    ''' 150 gives 0 and False.
    ''' </summary>
    Public Function TieneDeuda(ByVal codcliente As Long, ByRef valorDeuda As Double) As Boolean
        TieneDeuda = False


        Dim con As String = String.Concat(CONSULTA_dBase_DeudaCliente, codcliente, ")")
        Dim dTR As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(con)

        If dTR.Read Then
            valorDeuda = IIf(IsDBNull(dTR(CAMPO_Impagado)) = True, CERO, dTR(CAMPO_Impagado))
        End If


        ' The payments query only runs when there is a positive unpaid amount to reduce.
        If valorDeuda > CERO Then
            '----comprobamos si es que ya ha pagado algo
            con = String.Concat(CONSULTA_dBase_PagosRealizados, codcliente, ")")
            dTR = SharedState.Database.ConsultaBD_DataTableReader(con)
            If dTR.Read Then
                ' The payments query is read through the same CAMPO_Impagado column, with a null
                ' total counted as CERO.
                Dim pagado As Double = IIf(IsDBNull(dTR(CAMPO_Impagado)) = True, CERO, dTR(CAMPO_Impagado))
                valorDeuda = valorDeuda - pagado
            End If
        End If

        If valorDeuda > CERO Then TieneDeuda = True


    End Function

#End Region


#Region "Filtro Buscar Deudas por Texto"
    Private Sub OnSearchTextChanged(sender As Object, e As EventArgs) Handles ct_buscar_n.TextChanged
        Filtrar_DataGridView(ct_buscar_n.Text, columnaBusqueda, grid_Deudas)
    End Sub
#End Region

#Region "Boton Ver Todos Los Clientes"
    Private Sub ApplyDeudaFilter(sender As Object, e As EventArgs) Handles cmdVerTodos.Click
        ' Reloads the full list only if a date filter had been applied. In either case an empty
        ' filter then shows every row.
        If _datesFiltered Then
            _datesFiltered = False

            LoadDebts()

        End If
        Filtrar_DataGridView("", columnaBusqueda, grid_Deudas)
    End Sub
#End Region
#Region "Boton Cobros"

    Private Sub OpenCobroDialog(sender As Object, e As EventArgs) Handles cmdCobro.Click

        ' Converts frMotivos' offset, through ChildFrame and the form, into a screen point plus
        ' fixed shifts. The size reaches the form's right and bottom edges minus
        ' DesplazarFrBlanco; for example, Width 1000 with pt.X 300 and a margin of 10 gives 690.
        Dim pt As New Point(Me.Left + ChildFrame.Left + frMotivos.Left + DesplazarIzqFrBlanco, Me.Top + ChildFrame.Top + frMotivos.Top + DesplazarArribaFrBlanco)
        Dim tamaño As New Size(Me.Width - pt.X - DesplazarFrBlanco, Me.Height - pt.Y - DesplazarFrBlanco)

        Dim pant_pago As New frmCobro(pt, tamaño, _clientCashId, lblNomCliente.Text, _clientId, _debtCount, _interestRate)

        Dim resultado As DialogResult = pant_pago.ShowDialog
        ' Dispose is called explicitly because a form shown with ShowDialog is not disposed when
        ' it closes.
        pant_pago.Dispose()

        If resultado = DialogResult.OK Then
            lblNomCliente.Text = ""
            _clientCashId = CERO
            _clientId = CERO
            frMotivos.Visible = False
            frPagos.Visible = False

            cmdModificarDeuda.Visible = False
            cmdEliminarDeuda.Visible = False

            ' ApplyDeudaFilter may already call LoadDebts when _datesFiltered is set, so the debts
            ' can load twice here.
            ApplyDeudaFilter(sender, Nothing)
            LoadDebts()
        End If

    End Sub
#End Region

#Region "Botones Modificar o Borrar Deuda"
    Private Sub ShowModificarImporte(sender As Object, e As EventArgs) Handles cmdModificarDeuda.Click
        frModificarImporte.Location = frDeudas.Location
        frModificarImporte.Visible = True
        lblInfoModificar.Visible = True
        frNuevoImporte.Visible = True
        lblInfoEliminar.Visible = True
        txtImporteNuevo.Focus()

    End Sub


    Private Sub HideModificarImporte(sender As Object, e As EventArgs) Handles cmdCancelarImporte.Click
        frModificarImporte.Visible = False
    End Sub

#End Region


#Region "Carga Datos Deuda"


    Private Sub FillDeudaFields(ByVal lin As DataGridViewRow)
        txtFactura.Text = lin.Cells(campoCodFacturaDeuda).Value
        txtFecha.Text = lin.Cells(CampoFechaDeudas).Value
        txtImporte.Text = FormatNumber(lin.Cells(CampoImporteDeuda).Value, SharedState.MaxRows)
        txtPagado.Text = FormatNumber(IIf(IsDBNull(lin.Cells(CampoPagadoDeuda).Value) = True, CERO, lin.Cells(CampoPagadoDeuda).Value), SharedState.MaxRows)

        ' Relies on implicit conversion of the formatted texts to numbers. It pre-fills the
        ' outstanding amount; for example, 200 minus 50 paid gives 150.
        txtImporteNuevo.Text = txtImporte.Text - txtPagado.Text
        lblNomClienteMod.Text = lin.Cells(StringTable.GetString(6784)).Value


    End Sub

#End Region

#Region "Foco Nuevo"
    Private Sub OnImporteNuevoEnter(sender As Object, e As EventArgs) Handles txtImporteNuevo.GotFocus

        txtImporteNuevo.BackColor = _colorizer.ObtenerColor_Foco
        txtImporteNuevo.SelectAll()

    End Sub

    Private Sub OnImporteNuevoKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporteNuevo.KeyPress
        Dim soloNum As New Comprobaciones
        ' Each typed character is replaced by whatever textoNumerico returns, given the box and
        ' the MaxRows digit count.
        e.KeyChar = soloNum.textoNumerico(e.KeyChar, sender, SharedState.MaxRows)

    End Sub


    Private Sub OnImporteNuevoLeave(sender As Object, e As EventArgs) Handles txtImporteNuevo.LostFocus
        txtImporteNuevo.BackColor = _colorizer.ObtenercolorTextBox
    End Sub


#End Region


End Class
