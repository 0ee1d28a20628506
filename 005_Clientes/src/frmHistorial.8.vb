' Prints and lists a customer's history from a grid of consumption rows. A row's background colour
' decides which printer method a click on the PDF column or the second print column calls. The
' Facturas and Tickets buttons set the shared _autoRefresh flag, which ImpresionTicket reads to
' choose between a receipt and a ticket, and then rebuild the grid. NumDecimales, filled by
' ObtenerDecimales, is passed to every Ticket.Imprimir this code builds, so it should be loaded
' before printing.
Imports App

Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    Public Sub ObtenerDecimales()
        ' Only the first row of the query is read.
        Dim lector As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringTable.ResolveString(35477))
        If lector.Read Then
            ' A null value falls back to 2 decimals. If the query returns no row, NumDecimales
            ' keeps whatever value it had before.
            NumDecimales = IIf(IsDBNull(lector(StringTable.ResolveString(35899))), 2, lector(StringTable.ResolveString(35899)))
        End If
        ' Closing the reader here lets the same connection run later queries.
        lector.Close()
    End Sub

    Private Sub UpdateButtonVisibility()
        ' The button starts visible, so any database name that is not gated below, including the
        ' listed cases with empty bodies and names matching no case, keeps it shown.
        cmdBonos.Visible = True
        Select Case _databaseName
            Case StringTable.ResolveString(29295)
                ' For the gated names, a nonzero constant shows the button and zero hides it.
                cmdBonos.Visible = IntConstants.ResolveInt(6412) <> 0
            Case StringTable.ResolveString(35924)
                cmdBonos.Visible = IntConstants.ResolveInt(6416) <> 0
            Case StringTable.ResolveString(35951)
                cmdBonos.Visible = IntConstants.ResolveInt(6420) <> 0
            Case StringTable.ResolveString(29278)
                cmdBonos.Visible = IntConstants.ResolveInt(6424) <> 0
            Case StringTable.ResolveString(35982)
                cmdBonos.Visible = IntConstants.ResolveInt(6428) <> 0
            Case StringTable.ResolveString(29316)
                cmdBonos.Visible = IntConstants.ResolveInt(6432) <> 0
            Case StringTable.ResolveString(36009)
                cmdBonos.Visible = IntConstants.ResolveInt(6436) <> 0
            Case StringTable.ResolveString(29323)
                cmdBonos.Visible = IntConstants.ResolveInt(6440) <> 0
            Case StringTable.ResolveString(36032)
                cmdBonos.Visible = IntConstants.ResolveInt(6444) <> 0
            Case StringTable.ResolveString(36059)
            Case StringTable.ResolveString(25154)
            Case StringTable.ResolveString(36080)
            Case StringTable.ResolveString(36105)
            Case StringTable.ResolveString(36124), StringTable.ResolveString(29340), StringTable.ResolveString(36147)
            Case StringTable.ResolveString(36174)
            Case StringTable.ResolveString(3549)
        End Select
    End Sub

    Private Sub OpenBonosForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBonos.Click
        Dim frmBonos As New frmBonos(_conexion, _diskId, _giftCardSuffix, _resizer, _empleadoActual, _bonosFilter, _allowEdit, _empleadoId, _bonoNumber, "0")
        ' ShowDialog blocks until the bonus form closes, so the form can be disposed right after
        ' it.
        frmBonos.ShowDialog()
        frmBonos.Dispose()
    End Sub

    Private Sub HandleGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridConsumo.CellClick
        ' A RowIndex of -1 is the header row, and clicks on it are ignored.
        If e.RowIndex >= 0 Then
            Dim materialRowColor As Color = (gridConsumo.Rows(e.RowIndex).DefaultCellStyle.BackColor)
            ' Yellow rows react to no click. Every other colour picks the record type and the key
            ' column that is read.
            If (materialRowColor <> Color.Yellow) Then
                ' Light-yellow rows are credit notes: PDF prints the credit invoice, and the other
                ' print column prints its ticket.
                If (materialRowColor = Color.LightYellow) Then
                    Dim numFactura As Long = (gridConsumo.Rows(e.RowIndex).Cells(StringTable.ResolveString(36195)).Value)
                    Select Case e.ColumnIndex
                        Case gridConsumo.Columns("PDF").Index
                            ImprimirFacturaAbono(numFactura)
                        Case gridConsumo.Columns(StringTable.ResolveString(23069)).Index
                            ImpresionTicketAbono(numFactura)
                    End Select
                ElseIf (materialRowColor = Color.LightGreen) Then
                    Dim numBoleto As Long = gridConsumo.Rows(e.RowIndex).Cells(StringTable.ResolveString(32693)).Value
                    Select Case e.ColumnIndex
                        Case gridConsumo.Columns("PDF").Index, gridConsumo.Columns(StringTable.ResolveString(23069)).Index
                            Dim ticket As Ticket.Imprimir = New Ticket.Imprimir(_dbConnection, _connectionKey, Me.NumDecimales)
                            ticket.ImprimirTicket(impresoraTicket, numCaracteresImp, numBoleto, "", "", secuenciaCorte, puerto, False, False, True)
                    End Select
                ElseIf (materialRowColor = Color.LightBlue) Then
                    Dim numTarjeta As Long = (gridConsumo.Rows(e.RowIndex).Cells(StringTable.ResolveString(30427)).Value)
                    Select Case e.ColumnIndex
                        Case gridConsumo.Columns("PDF").Index, gridConsumo.Columns(StringTable.ResolveString(23069)).Index
                            ImprimirTarjetaRegalo(numTarjeta)
                    End Select
                Else
                    Dim numFactura As Long = gridConsumo.Rows(e.RowIndex).Cells(StringTable.ResolveString(36212)).Value
                    Select Case e.ColumnIndex
                        Case gridConsumo.Columns("PDF").Index
                            ImprimirFactura(numFactura)
                        Case gridConsumo.Columns(StringTable.ResolveString(23069)).Index
                            ImpresionTicket(numFactura)
                    End Select
                End If
            End If
        End If
    End Sub

    Public Sub ImprimirFactura(ByVal numero As Long)
        ' Centres an 800x400 window on the form. For example, a 1200x700 form gives (200, 150).
        Dim posicion As New Point(Me.Width / 2 - 400, Me.Height / 2 - 200)
        Dim tamano As New Size(800, 400)
        ' The report connection is opened only for this print, and the Finally block closes it
        ' even when CrearFactura throws.
        _reportConnection.Open()
        Try
            Dim f As New Ticket.ImprimirFactura(_conexion, _reportConnection, posicion, tamano, _colorizer, _resizer, _empleadoActual, "")
            f.CrearFactura(numero)
        Finally
            _reportConnection.Close()
        End Try
    End Sub

    Public Sub ImpresionTicket(ByVal numero As Long)
        Dim ticket As New Ticket.Imprimir(_dbConnection, _connectionKey, Me.NumDecimales)
        ' _autoRefresh is True in Facturas mode, so invoices print as a receipt there and as a
        ' ticket in Tickets mode.
        If Me._autoRefresh Then
            ticket.ImprimirBoleta(impresoraTicket, numCaracteresImp, numero, "", "", secuenciaCorte, puerto)
        Else
            ticket.ImprimirTicket(impresoraTicket, numCaracteresImp, numero, "", "", secuenciaCorte, puerto, False, False, True)
        End If
    End Sub

    Public Sub ImprimirFacturaAbono(ByVal numero As Long)
        Dim posicion As New Point(Me.Width / 2 - 400, Me.Height / 2 - 200)
        Dim tamano As New Size(800, 400)
        ' Follows the same open/close pattern as ImprimirFactura, but builds a credit-note report.
        _reportConnection.Open()
        Try
            Dim f As New Ticket.ImprimirFactura(_conexion, _reportConnection, posicion, tamano, _colorizer, _resizer, _empleadoActual, "")
            f.CrearAbonoModificacion(numero, StringTable.ResolveString(36225))
        Finally
            _reportConnection.Close()
        End Try
    End Sub

    Public Sub ImpresionTicketAbono(ByVal numero As Long)
        Dim ticket As New Ticket.Imprimir(_dbConnection, _connectionKey, Me.NumDecimales)
        ticket.ImprimirTicket(impresoraTicket, numCaracteresImp, numero, "", "", secuenciaCorte, puerto, False, False, True)
    End Sub

    Public Sub ImprimirTarjetaRegalo(ByVal num As Integer)
        ' The logo path is built from the disk id and the gift-card suffix, and it takes the place
        ' of the connection key that the other ticket printers pass.
        Dim ficheroLogo As String = _diskId + _giftCardSuffix
        Dim ticket As New Ticket.Imprimir(_dbConnection, ficheroLogo, Me.NumDecimales)
        ticket.ImprimirTarjetaRegalo(impresoraTicket, numCaracteresImp, num, secuenciaCorte, puerto)
    End Sub

    Private Sub SelectFacturasMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFacturas.Click
        ' The focus colour marks the active mode. Setting the flag before the refresh lets the
        ' grid load under the new mode.
        cmdFacturas.BackColor = _colorizer.ObtenerColor_Foco
        cmdTickets.BackColor = _colorizer.ObtenercolorFondoBoton
        _autoRefresh = True
        RefreshObservationGrid()
    End Sub

    Private Sub SelectTicketsMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTickets.Click
        cmdFacturas.BackColor = _colorizer.ObtenercolorFondoBoton
        cmdTickets.BackColor = _colorizer.ObtenerColor_Foco
        _autoRefresh = False
        RefreshObservationGrid()
    End Sub

    ''' <summary>
    ''' Sorts grid rows by the date held in one cell, for use with DataGridView.Sort(IComparer).
    ''' </summary>
    Public Class RowComparer
        Implements System.Collections.IComparer

        Private _sortOrder As System.Windows.Forms.SortOrder

        Public Sub New(ByVal sortOrder As SortOrder)
            _sortOrder = sortOrder
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                   Implements System.Collections.IComparer.Compare

            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            Dim CompareResult As Integer
            Dim CompareDato1 As Date = DataGridViewRow1.Cells(StringTable.ResolveString(4834)).Value
            Dim CompareDato2 As Date = DataGridViewRow2.Cells(StringTable.ResolveString(4834)).Value

            ' CompareTo is negative when row x's date is earlier, so ascending order puts older
            ' rows first.
            CompareResult = CompareDato1.CompareTo(CompareDato2)

            If (_sortOrder = SortOrder.Descending) Then
                ' Negating the result reverses the order. For example, a result of -1 for an
                ' earlier x becomes 1, which puts x after y.
                CompareResult = 0 - CompareResult
            End If

            Return CompareResult

        End Function

    End Class

End Class
