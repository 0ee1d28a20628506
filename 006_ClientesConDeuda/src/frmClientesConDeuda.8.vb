Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Ticket
Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the accept button of the amount panel, which has two modes. When frNuevoImporte is
    ''' visible it changes the pending amount; otherwise, the mode set by ResetPanelVisibility, it
    ''' deletes the payment. Nothing happens while txtImporteNuevo is empty.
    ''' </summary>
    Private Sub ConfirmAmountChange(sender As Object, e As EventArgs) Handles cmdAceptarImporte.Click
        If txtImporteNuevo.Text.Length > 0 Then
            Dim puedeContinuar As Boolean = False
            Dim imprimirTicket As Boolean = False
            Dim nuevoPendiente As Double = 0
            If frNuevoImporte.Visible Then
                puedeContinuar = True
                ' CDbl throws on non-numeric text, so both boxes must hold numbers before this
                ' branch runs.
                Dim importeNuevo As Double = CDbl(txtImporteNuevo.Text)
                Dim pendiente As Double = CDbl(txtPendientePago.Text)
                ' A new amount below the pending one needs confirmation. On Yes the difference
                ' becomes the new pending amount and the ticket branch is taken: for example,
                ' pending 100 and new 60 give nuevoPendiente 40. On No, puedeContinuar stays False
                ' and nothing further runs.
                If importeNuevo < pendiente Then
                    puedeContinuar = False
                    Select Case MsgBox("El Nuevo Pago es Menor que el Importe Pendiente." & vbCrLf & vbCrLf & "¿Desea Continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Aviso")
                        Case MsgBoxResult.Yes
                            puedeContinuar = True
                            imprimirTicket = True
                            nuevoPendiente = pendiente - importeNuevo
                    End Select
                Else
                    ' An equal or larger amount proceeds without prompting and reaches the plain
                    ' update branch below.
                    puedeContinuar = True
                End If
            Else
                puedeContinuar = True
            End If
            If puedeContinuar Then
                ' Places the employee picker at the amount panel's screen position, shifted 5
                ' right and 50 down, and gives it the panel's size.
                Dim p = New Point(Me.Left + ChildFrame.Left + frModificarImporte.Left + 5, Me.Top + ChildFrame.Top + frModificarImporte.Top + 50)
                Dim pSize = frModificarImporte.Size
                Dim frm As New frmEmpleados(p, pSize)
                ' Any result other than OK skips all database work, but the picker is still
                ' disposed.
                Select Case frm.ShowDialog
                    Case DialogResult.OK
                        Dim Empleado = CType(frm.Valor, SharedState.DebtItem)
                        If frNuevoImporte.Visible Then
                            ' For a partial payment, a EMPLEADOSPAGOS row is inserted as a
                            ' semicolon-separated field list. The payments grid is then reloaded,
                            ' and an incident records the new pending amount.
                            If imprimirTicket Then
                                Dim registro As String = ""
                                registro += "Idpago: " & _clientId & ";"
                                registro += "Fecha: " & DateTime.Now.ToShortDateString & ";"
                                registro += "PENDIENTEPAGO=" & nuevoPendiente & ";"
                                registro += "Empleado: " & Empleado.Name & ";"
                                registro += "Empleado Interno: ;"
                                registro += "Empleado ID Tabla: " & _clientName & ";"
                                SharedState.Database.Insert_BD_Local("EMPLEADOSPAGOS", registro, SharedState.Notes, SharedState.ShowDetails, "")
                                LoadPagosGrid()
                                ' CLng on Empleado.Name requires the selected item's Name to be
                                ' numeric; other text raises InvalidCastException.
                                SharedState.Database.GenerarIncidencia("PAGODEUDA", "Idpago=" & _clientId, "", "", "Pago Deuda Modificado", CLng(Empleado.Name), "Nuevo Pendiente: " & nuevoPendiente)
                            Else
                                ' In the other case, the PAGOS row's PENDIENTEPAGO is overwritten
                                ' with the typed text exactly as entered.
                                SharedState.Database.Update_BD_Local("PAGOS", "PENDIENTEPAGO=" & txtImporteNuevo.Text & ";", SharedState.Notes, SharedState.ShowDetails, "Idpago=" & _clientId, True, CStr(0), "Importe Modificado", "", CLng(Empleado.Name))
                            End If
                        Else
                            ' Delete mode removes the PAGOS row and logs two incidents: one for
                            ' the payment and one carrying the original amount from txtImporte.
                            SharedState.Database.Delete_BD_Local("PAGOS", SharedState.Notes, SharedState.ShowDetails, "Idpago=" & _clientId)
                            SharedState.Database.GenerarIncidencia("PAGOS", "Idpago=" & _clientId, "", "", "Pago Eliminado", CLng(Empleado.Name), "")
                            SharedState.Database.GenerarIncidencia("PAGODEUDA", "Idpago=" & _clientId, "", "", "Deuda Eliminada", CLng(Empleado.Name), "Importe: " & txtImporte.Text)
                        End If
                        ' Refreshes the debt list the same way ModifyPaymentRow does. With date
                        ' filtering on, the grid reloads; otherwise the debt filter is reapplied
                        ' before reloading.
                        If _datesFiltered Then
                            LoadDebtGrid()
                        Else
                            ApplyDeudaFilter(sender, EventArgs.Empty)
                            LoadDebts()
                        End If
                        frModificarImporte.Visible = False
                End Select
                frm.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Puts the shared amount panel into delete mode by hiding the new-amount input and showing the
    ''' delete notice in its place. This makes ConfirmAmountChange take its delete branch.
    ''' </summary>
    Private Sub ResetPanelVisibility(sender As Object, e As EventArgs) Handles cmdEliminarDeuda.Click
        frModificarImporte.Location = frDeudas.Location
        frModificarImporte.Visible = True
        frNuevoImporte.Visible = False
        lblInfoModificar.Visible = True
        lblInfoEliminar.Location = frNuevoImporte.Location
        lblInfoEliminar.Visible = True
    End Sub

    ''' <summary>
    ''' Routes clicks on the action columns by comparing against column indices looked up by name.
    ''' Clicks on the header row (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub GridPagosCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPagos.CellClick
        If e.RowIndex > -1 Then
            Select Case e.ColumnIndex
                Case gridPagos.Columns("Eliminar").Index
                    DeletePaymentRow(gridPagos.Rows(e.RowIndex))
                Case gridPagos.Columns("Modificar").Index
                    ModifyPaymentRow(gridPagos.Rows(e.RowIndex))
                Case gridPagos.Columns("Reimprimir").Index
                    PrintDebtTicket(gridPagos.Rows(e.RowIndex))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns the chosen employee, or Nothing when the picker is cancelled, because the return
    ''' value is then never assigned. Callers check for Nothing, and the Using block disposes the
    ''' dialog either way.
    ''' </summary>
    Private Function SelectEmployee() As SharedState.DebtItem
        Dim p = New Point(Me.Left + ChildFrame.Left + frMotivos.Left + 50, Me.Top + ChildFrame.Top + frMotivos.Top + 70)

        Dim pSize = frDeudas.Size
        Using frm As New frmEmpleados(p, pSize)
            If frm.ShowDialog = DialogResult.OK Then
                SelectEmployee = CType(frm.Valor, SharedState.DebtItem)
            End If
        End Using
    End Function

    Private Sub DeletePaymentRow(pRow As DataGridViewRow)
        ' If a EMPLEADOSPAGOS row of type ELIMINAR with USARIDPAGO=1 exists for this related id,
        ' nothing happens. Deletion proceeds only when no such row is found.
        Dim strSQL As String = "SELECT * FROM EMPLEADOSPAGOS where USARIDPAGO=1 and IDRELACIONADO=" & SharedState.DefaultLanguageCode & SharedState.ImageFolder & " and TIPO='ELIMINAR'"
        Dim dr As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(strSQL)
        If dr.Read Then
        Else
            Dim Empleado = SelectEmployee()
            If Empleado IsNot Nothing Then
                ' Matches the payment row by client id, formatted date, time and pending amount.
                ' Commas in the amount become dots, so 12,50 is written as 12.50 in the condition.
                Dim SQL As String = "Idpago=" & _clientId & " and FECHA='" & Format(pRow.Cells("FECHA").Value, _cellFormat) & "' and HORA='" & pRow.Cells("HORA").Value & "' and PENDIENTE=" & Replace(CStr(pRow.Cells("PENDIENTE").Value), ",", ".")
                SharedState.Database.Delete_BD_Local("EMPLEADOSPAGOS", SharedState.Notes, SharedState.ShowDetails, SQL)
                SharedState.Database.GenerarIncidencia("EMPLEADOSPAGOS", SQL, "", "", CStr(0), CLng(Empleado.Name), "")
                ' After the delete, USARIDPAGO is reset to 0 on the PAGOS row before the grid
                ' reloads.
                SharedState.Database.Update_BD_Local("PAGOS", "USARIDPAGO=0;", SharedState.Notes, SharedState.ShowDetails, "Idpago=" & _clientId, False, "", "", "", 0)
                LoadPagosGrid()
            End If
        End If
    End Sub

    Private Sub PrintDebtTicket(pRow As DataGridViewRow)
        Dim pApp = True
        ' A three-character description first opens the printer notice dialog. Printing continues
        ' only on OK, after customer data is reloaded. Printing also requires a description longer
        ' than nine characters.
        If SharedState.Description.Length = 3 Then
            pApp = False
            Dim frm As New frmAvisoImpresora(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, SharedState.Resizer, SharedState.ReportPath)
            If frm.ShowDialog = DialogResult.OK Then
                SharedState.LoadCustomerData()
                pApp = True
            End If

        End If
        If pApp And SharedState.Description.Length > 9 Then
            ' Amounts are formatted with SharedState.MaxRows decimal places.
            Dim Pendiente = FormatNumber(pRow.Cells("PENDIENTE").Value, SharedState.MaxRows)
            Dim Importe = FormatNumber(0, SharedState.MaxRows)
            Dim t As New Imprimir(SharedState.Database, SharedState.CustomerCode, SharedState.MaxRows)
            ' The paid amount is _interestRate minus the current pending amount; for example, 200
            ' minus 75 gives "125".
            Dim ImportePagado As String = CStr(_interestRate - CDbl(txtPendientePago.Text))
            t.ImprimirTicketCobroDeuda(SharedState.Description, SharedState.DebtCount, _debtCount, CStr(_interestRate), ImportePagado, Pendiente, txtPendientePago.Text, SharedState.Reference, SharedState.Observation)
        End If
    End Sub

    Private Sub ModifyPaymentRow(pRow As DataGridViewRow)
        Dim strSQL As String
        ' Uses the same guard as DeletePaymentRow, but with type MODIFICAR.
        strSQL = "SELECT * FROM EMPLEADOSPAGOS where USARIDPAGO=1 and IDRELACIONADO=" & SharedState.DefaultLanguageCode & SharedState.ImageFolder & " and TIPO='MODIFICAR'"
        Dim dr As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(strSQL)
        If dr.Read Then
        Else
            Dim p = New Point(Me.Left + ChildFrame.Left + frPagos.Left + 5, Me.Top + ChildFrame.Top + frPagos.Top + 20)
            ' The edit dialog opens over the payments panel and stretches down to 5 pixels above
            ' the form's bottom edge.
            Dim pSize = New Size(frPagos.Width, Me.Height - p.Y - 5)
            Dim frm As New frmModificarDetallePago(p, pSize, pRow)
            Dim dr2 As DialogResult = frm.ShowDialog
            ' On OK the payments grid reloads first, then the debt list; here cmdVerTodos is
            ' passed as the sender to ApplyDeudaFilter.
            If dr2 = DialogResult.OK Then
                LoadPagosGrid()
                If _datesFiltered Then
                    LoadDebtGrid()
                Else
                    ApplyDeudaFilter(cmdVerTodos, EventArgs.Empty)
                    LoadDebts()
                End If
            End If
        End If
    End Sub

End Class
