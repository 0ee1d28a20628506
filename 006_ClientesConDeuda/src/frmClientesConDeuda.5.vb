Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across all instances; on closing it is set to whatever DebtClientFormHolder.Form
    ''' holds at that moment.
    ''' </summary>
    Private Shared _formInstance As frmClientesConDeuda

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _formInstance = DebtClientFormHolder.Form
    End Sub

    ''' <summary>
    ''' Customer data is loaded before LoadDebts runs, so the shared values that build the debt
    ''' query (Notes, ShowDetails) are read after loading. Only the first row of the name query is
    ''' used; if it returns no row, _clientName keeps its previous value.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        SharedState.LoadCustomerData()
        LoadDebts()
        SharedState.SetPanelVisibility(Frame4)
        Dim tabla As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(StringTable.GetString(4995) & SharedState.CustomerCode & StringTable.GetString(5165))
        If tabla.Read Then
            _clientName = CStr(tabla.Item(StringTable.GetString(5168)))
        End If
        ' The search box sits 20 pixels past the label's right edge, e.g. Left 10 and Width 80 put
        ' it at 110.
        ct_buscar_n.Left = Label4.Left + Label4.Width + 20
    End Sub


    ''' <summary>
    ''' Builds the debt query from string-table fragments, binds the result, then hides rows that
    ''' need no attention.
    ''' </summary>
    Private Sub LoadDebts()
        Dim motivoDeuda As String = StringTable.GetString(5185)
        Dim sentencia As String = StringTable.GetString(5415) & motivoDeuda & StringTable.GetString(6203)
        ' The Boolean And evaluates both sides, so Notes is compared even when ShowDetails is
        ' False; the extra clause is added only when both hold.
        If ((SharedState.ShowDetails And SharedState.Notes <> StringTable.GetString(6417)) = True) Then
            sentencia = sentencia & StringTable.GetString(6434) & SharedState.Notes & StringTable.GetString(6501) & SharedState.Notes & StringTable.GetString(5165)
        End If
        ' A selected cash id (set by a grid click) narrows the query to that id; zero means no
        ' narrowing.
        If (_clientCashId > 0) Then
            sentencia &= StringTable.GetString(6560) & _clientCashId
        End If
        sentencia &= StringTable.GetString(6619)
        Dim dt As DataTable = SharedState.Database.ConsultaBD_DataTable(sentencia)

        dt.TableName = StringTable.GetString(6700)

        grid_Deudas.DataSource = dt

        ' The same table backs the binding source, which Filtrar_DataGridView needs non-empty
        ' before it will filter.
        _debtBindingSource.DataSource = dt

        ' Rows are only hidden, not removed, so they stay in the DataTable and count toward
        ' filtered results.
        For Each row As DataGridViewRow In grid_Deudas.Rows
            ' A row whose amount cell is 0 gets a local update keyed by its id cell and is hidden.
            If (row.Cells(StringTable.GetString(2013)).Value = 0) Then
                SharedState.Database.Update_BD_Local(StringTable.GetString(6713), StringTable.GetString(6740), SharedState.Notes, SharedState.ShowDetails, StringTable.GetString(6761) & row.Cells(StringTable.GetString(3114)).Value)
                row.Visible = False
            End If
            If row.Visible Then
                ' A null in the compared column leaves the row visible; otherwise e.g. 100 against
                ' an amount of 100 hides it, 40 keeps it.
                If IsDBNull(row.Cells(StringTable.GetString(3067)).Value) = False Then
                    If (row.Cells(StringTable.GetString(3067)).Value >= row.Cells(StringTable.GetString(2013)).Value) Then
                        SharedState.Database.Update_BD_Local(StringTable.GetString(6713), StringTable.GetString(6740), SharedState.Notes, SharedState.ShowDetails, StringTable.GetString(6761) & row.Cells(StringTable.GetString(3114)).Value)
                        row.Visible = False
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Selection state and panels are reset first, so a header click (RowIndex -1) leaves the form
    ''' cleared.
    ''' </summary>
    Private Sub OnDebtCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Deudas.CellClick
        Dim cmd As Integer
        lblNomCliente.Text = ""
        _clientCashId = 0
        _clientId = 0
        frMotivos.Visible = False
        frPagos.Visible = False
        cmdModificarDeuda.Visible = False
        cmdEliminarDeuda.Visible = False
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = grid_Deudas.Columns(StringTable.GetString(3129)).Index Then
                Dim importeTotal As Double = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(2013)).Value
                Dim nomCliente As String = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(6784)).Value
                Dim num_factura As Integer = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(6805)).Value

                Dim texto_mensaje As String = nomCliente & StringTable.GetString(6826) & importeTotal

                Dim f As New EnvioMensajes.frmMensaje(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, SharedState.Resizer, SharedState.ReportPath, num_factura, texto_mensaje)
                ' Modal forms are not disposed on close, hence the explicit Dispose.
                cmd = f.ShowDialog()
                f.Dispose()
            Else
                _debtCount = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(2974)).Value
                _interestRate = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(2013)).Value
                lblNomCliente.Text = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(6784)).Value
                ' The cash id must be set before LoadPagosGrid and the filter call, which depend
                ' on it.
                _clientCashId = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(6805)).Value
                _clientId = grid_Deudas.Rows(e.RowIndex).Cells(StringTable.GetString(6867)).Value
                FillDeudaFields(grid_Deudas.Rows(e.RowIndex))
                LoadPagosGrid()
                frMotivos.Visible = True
                ' The Integer id is converted to text, e.g. 57 becomes "57", before being placed
                ' into the filter.
                Filtrar_DataGridView(_clientCashId, StringTable.GetString(6805), grid_Deudas)
                LoadMotivosGrid()
                frPagos.Visible = True
                cmdModificarDeuda.Visible = True
                cmdEliminarDeuda.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns how many rows pass the filter, or 0 when nothing is bound or an error occurs.
    ''' </summary>
    Public Function Filtrar_DataGridView(texto As String, campo As String, DataGridView As DataGridView) As Integer
        If _debtBindingSource.DataSource Is Nothing Then Return 0
        Try
            Dim Criterio As String = String.Empty
            ' Empty text, or a column other than the two recognised ones, leaves Criterio empty
            ' and clears any existing filter.
            If texto.Length > 0 Then
                If campo = StringTable.GetString(6805) = True Then
                    Criterio = String.Format(StringTable.GetString(6882), campo, texto)
                ElseIf campo = StringTable.GetString(2987) = True Then
                    Criterio = String.Format(StringTable.GetString(6901), campo, texto)
                End If
            End If
            _debtBindingSource.Filter = Criterio
            DataGridView.DataSource = _debtBindingSource.DataSource
            Return _debtBindingSource.Count
        Catch ex As Exception
            ' The error is shown to the user and execution falls through to return 0.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return 0
    End Function

End Class
