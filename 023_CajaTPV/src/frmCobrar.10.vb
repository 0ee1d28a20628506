' Applies gift vouchers to the sale total in the payment form, loads the billing customer and
' tracks how many observation characters remain. Clicking cmdapliVale opens the voucher panel and
' locks the finish, debt and exit buttons. A typed number is then checked against ListaVales
' before AplicaVale queries the database, lowers txtTotal and records the voucher. AplicaVale
' fills the ImportePagado, SobranteVale and ValorVale fields. When the total reaches zero, the
' voucher payment method is selected and the finish-sale handler runs.
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

#Region "VariablesGenerales"
    Dim _ClienteFacturador As Datos2.ClienteFacturador
    Dim sFormatoFecha As String
    Dim ImportePagado As Double
    Dim EntregaDeCambio As Boolean
    Dim SobranteVale As Double
    Dim ValorVale As Double
    Dim CambioVale As Boolean
    Dim ListaVales As Generic.List(Of Datos2.clsVale)

#End Region

    ''' <summary>
    ''' Reads the customer row for lNumCliente, and a null TipoIVACliente falls back to
    ''' cClienteConIva. With no row, _ClienteFacturador keeps its previous value, and the reader is
    ''' closed either way.
    ''' </summary>
    Private Sub CargarClienteParaFacturar(ByVal lNumCliente As Long)
        Dim mDR As DataTableReader
        mDR = dbConecSqlOledb.ConsultaBD_DataTableReader(cSQLClientesEspFac & CStr(lNumCliente))
        If mDR.Read Then
            Dim vCliente As New Datos2.ClienteFacturador(CadenaConexionConPwd, dbConecSqlOledb, mDR.Item("IdCliente"), _
                    mDR.Item("RazonSocial"), mDR.Item("NombreCliente"), _
                    mDR.Item("CifNif"), mDR.Item("ClientePotencial"), _
                    IIf(IsDBNull(mDR.Item("TipoIVACliente")), cClienteConIva, mDR.Item("TipoIVACliente")))
            ' The customer is written into the invoice header only when g_LineaTicket is 0.
            If g_LineaTicket = 0 Then
                CF_ArregloTicket.AsignarClienteCabeceraFactura(dbConecSqlOledb, g_LineaTicket, vCliente.DatosFacturacion)
            End If
            _ClienteFacturador = vCliente
        End If
        mDR.Close()
    End Sub


    Private Sub txtObsVenta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObsVenta.TextChanged
        ' Shows the limit minus the typed length, so a limit of 200 with 15 characters typed
        ' displays 185.
        lblCaracteresObsVenta.Text = CStr(cLongObserVenta - txtObsVenta.Text.Length)
    End Sub

    Private Sub cmdEntregarVale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntregarVale.Click
        ' Both flags are set before FinalizarVenta runs, and the dialog then closes with OK.
        EntregaDeCambio = True
        CambioVale = True
        FinalizarVenta()
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdAplicaVale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicaVale.Click
        If Me.txtnumVale.Text.Length > 0 Then
            ' Rejects a number already in ListaVales, so one voucher cannot be applied twice in
            ' this form.
            If Me.ExisteNumValeEnLista(CLng(Me.txtnumVale.Text)) = False Then
                If Me.AplicaVale(Me.txtnumVale.Text) Then
                    Me.cmdSalirCobrar.Visible = True
                    Me.idVenta = CLng(Me.txtnumVale.Text)
                    ' Closing the panel through the cancel handler re-enables the buttons that
                    ' cmdapliVale_Click disabled.
                    Me.cmdCancelaVale_Click(Me.cmdCancelaVale, EventArgs.Empty)
                    ' AplicaVale has just reformatted txtTotal, so a fully covered sale reads as
                    ' zero here and the sale is finished with the voucher payment method.
                    If Me.txtTotal.Text = 0.0 Then
                        SeleccionFPago(a_FPagoVal, cValeNoEfectivoCobro)
                        Me.cmdTerminarVenta_Click(Me.cmdTerminarVenta, EventArgs.Empty)
                    End If
                    Me.txtnumVale.Text = cSQLCadenaVacio
                Else
                    ' When AplicaVale finds no row, the expiry date decides which message is
                    ' shown: an expired voucher or one already paid.
                    Dim aviso As String = Me.ObtenerCaducidadVale(Me.txtnumVale.Text)
                    If aviso.Length > 0 Then
                        Dim msg() As String = {cMsgEsteVale, Me.txtnumVale.Text, cMsgCaducoEl, aviso, cMsgCaducoFin}
                        MsgBox(String.Concat(msg), vbExclamation, String.Empty)
                    Else
                        MsgBox(cMsgValeYaPagado, vbExclamation, String.Empty)
                    End If
                    frNoExisteVale.Visible = False
                    Me.txtnumVale.Focus()
                End If
            Else
                MsgBox(cMsgValeYaAplicado, vbExclamation, cTituloPasarVale)
            End If
        Else
            Me.lblFaltaNumero.Visible = True
            Me.txtnumVale.Focus()
        End If


    End Sub

    Public Function ObtenerCaducidadVale(ByVal numvale As String) As String
        Dim caducidad As String = ""
        ' Val then CLng turns the text into a whole number, so "12abc" becomes 12. An empty string
        ' is returned when there is no row or the date is null.
        Dim strSQL As String = String.Concat(cSQLVusarValeNum, CStr(CLng(Val(numvale))))
        Dim dr As DataTableReader
        dr = dbConecSqlOledb.ConsultaBD_DataTableReader(strSQL)
        If dr.Read Then
            If IsDBNull(dr.Item(cCampoFechaCadVale)) = False Then
                Dim fechaCad As DateTime = CDate(dr.Item(cCampoFechaCadVale))
                caducidad = fechaCad.ToString(cFormatoFechaCadVale)
            End If
        End If
        dr.Close()
        Return caducidad
    End Function

    Public Function ExisteNumValeEnLista(ByVal numero As Long) As Boolean
        Dim existe As Boolean = False
        ' Linear search, and ListaVales must already hold a list, because For Each over Nothing
        ' throws.
        For Each vale As Datos2.clsVale In Me.ListaVales
            If vale.NumVale = numero Then
                existe = True
                Exit For
            End If
        Next
        Return existe
    End Function

    Public Function AplicaVale(ByVal numvale As String) As Boolean
        Dim aplica As Boolean = False
        Dim strSQL As String
        Dim importeVenta As String = CStr(CDbl(IIf(Me.txtTotal.Text.Length > 0, Me.txtTotal.Text, cSQLCadenaVacio)))
        ' The query is built from the voucher number, today's date twice in sFormatoFecha, and the
        ' sale amount with its decimal point replaced by a comma.
        Dim ImproteFecha() As String = {cSQLVusarValeNum, CStr(CLng(Val(numvale))), cSQLVusarValeEntregado, Format(Date.Now, sFormatoFecha), _
                                        cSQLVusarValeFecha, Format(Date.Now, sFormatoFecha), _
                                        cSQLVusarValeImpEntr, importeVenta.Replace(cSQLCaracterPto, cCaracterComa)}
        strSQL = String.Concat(ImproteFecha)
        Dim dr As DataTableReader
        dr = dbConecSqlOledb.ConsultaBD_DataTableReader(strSQL)
        If dr.Read Then
            aplica = True
            Dim cantdif As Double = 0
            Me.ImportePagado = dr.Item("ImpVale")
            Me.ValorVale = Me.ImportePagado
            ' With a voucher of 30 on a total of 20, SobranteVale becomes 10, ImportePagado 20,
            ' the total 0 and cantdif 20. With a voucher of 15, SobranteVale is 0, the remaining
            ' total is 5 and cantdif is 15.
            If Me.ImportePagado >= CDbl(importeVenta) Then
                Me.SobranteVale = Math.Round(Me.ImportePagado - CDbl(importeVenta), DEFAULT_DECIMALNUMBER)
                Me.ImportePagado = CDbl(importeVenta)
                importeVenta = CStr(0)
                cantdif = CDbl(IIf(Me.txtTotal.Text.Length > 0, Me.txtTotal.Text, cSQLCadenaVacio))
            Else
                Me.SobranteVale = 0
                importeVenta = CStr(CDbl(importeVenta) - Me.ImportePagado)
                cantdif = dr.Item("ImpVale")
            End If
            Me.txtTotal.Text = FormatNumber(importeVenta, DEFAULT_DECIMALNUMBER, TriState.True, TriState.False, TriState.True)
            ' Records the voucher number, the amount counted against this sale, the leftover, the
            ' face value and the amount applied.
            Me.ListaVales.Add(New Datos2.clsVale(CLng(numvale), cantdif, Me.SobranteVale, Me.ValorVale, Me.ImportePagado))
        End If
        dr.Close()
        Return aplica
    End Function

    Public Sub AplicarValeDescuento(ByVal Desc As Double)
        Dim total As Double = CDbl(Me.txtTotal.Text)
        Dim porcDesc As Double = 0
        ' Converts the discount into a percentage of the total, so 5 on 20 gives 25. A discount
        ' larger than the total passes 0 percent.
        If Desc <= total Then
            porcDesc = (Desc / total) * 100
        End If
        CF_ArregloTicket.ActualizarClienteCabeceraFacturaDescuentoGeneral(dbConecSqlOledb, g_LineaTicket, porcDesc, Me.txtTotal)
    End Sub

    Private Sub cmdCancelaVale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelaVale.Click
        Me.cmdTerminarVenta.Enabled = True
        Me.cmdDeuda.Enabled = True
        Me.cmdSalirCobrar.Enabled = True
        Me.frPideVale.Visible = False
        Me.txtEntrega.Focus()
    End Sub

    Private Sub cmdapliVale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdapliVale.Click
        ' These buttons stay disabled while the voucher panel is open, and cmdCancelaVale_Click
        ' restores them.
        Me.cmdTerminarVenta.Enabled = False
        Me.cmdDeuda.Enabled = False
        Me.cmdSalirCobrar.Enabled = False
        Me.frPideVale.Location = Me.SeparacionV2.Location
        Me.frPideVale.Visible = True
        Me.txtnumVale.Focus()
    End Sub

    Private Function ObtieneDescuentoMov(ByVal numMov As Long) As Double
        ' Returns 0 when there is no row, when the value is null or when any exception occurs.
        ObtieneDescuentoMov = 0
        Try
            Dim strSQL As String = String.Concat(cSQLImporteDescuentoMov, CStr(numMov))
            Dim dr As DataTableReader
            dr = dbConecSqlOledb.ConsultaBD_DataTableReader(strSQL)
            If dr.Read Then
                If IsDBNull(dr.Item(0)) Then
                Else
                    ObtieneDescuentoMov = dr.Item(0)
                End If
            End If
            dr.Close()
        Catch ex As Exception
            ObtieneDescuentoMov = 0
        End Try

    End Function

End Class
