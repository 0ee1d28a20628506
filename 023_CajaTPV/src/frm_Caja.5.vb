' Runs the till screen's sale lifecycle: clearing the current sale, loading a stored sale into the
' detail grid, switching action buttons as grid rows come and go, and handling the reprint,
' active-sales and new-sale buttons. My.Vars.NumVenta and My.Vars.NumFactura hold the sale or
' invoice on screen; LimpiarPantalla resets both to constNuloInt and MostrarVenta sets NumVenta. A
' visible frModificandoCerrada panel marks that a closed sale is being changed, and the reprint,
' active-sales and new-sale handlers only show a warning while it is visible. The grid keeps its
' first row, so a row count of 1 or less means no detail lines.
Imports Caja_TPV.Utilidades
Imports FacturacionElectronicaPV

Partial Public Class frm_Caja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used by the new-sale button to read the license type passed to My.Vars.EsLicenciaCompleta.
    ''' </summary>
    Private ObjConf As Utilidades.Utilidades1
    Private PanelModCerr_ST As Panel 'Panel con el que se esta trabajando multitarea
    Private ModCerr_ST As Boolean 'Es False si es una venta normal, True si se deben hacer cambios a un articulo (añadir nuevo articulo)
    ''' <summary>
    ''' Text put back on lblDescuento each time the screen is cleared.
    ''' </summary>
    Private DescuentoMuestra As String

    Private Sub cmd_Borrar_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Borrar.Click
        ' The temporary sale is deleted only when a sale number is loaded; a screen showing only
        ' an invoice is just cleared further down.
        If My.Vars.NumVenta > constNuloInt Then
            Dim CodEmpleado As Long
            ' Stays constNuloInt when lbl_Empleado.Tag holds no employee, and that value is passed
            ' on to the delete call.
            CodEmpleado = constNuloInt
            If IsNothing(lbl_Empleado.Tag) = False Then
                Dim Empleado As My.Vars.DatosPersona = CType(lbl_Empleado.Tag, My.Vars.DatosPersona)
                CodEmpleado = CLng(Empleado.Codigo)
            End If
            ' Must run before LimpiarPantalla, which resets My.Vars.NumVenta to constNuloInt.
            My.Vars.Venta.BorrarVentaTemporal(My.Vars.DB_Datos, My.Vars.NumVenta, My.Vars.CodigoActiveUser, False, CodEmpleado)
            LimpiarPantalla()
        End If

        If My.Vars.NumFactura > constNuloInt Then LimpiarPantalla()

        txtCod.Focus()
        ' When barcode mode is on, the barcode box takes the focus that txtCod just received.
        If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
    End Sub

    'Limpia la pantalla y la prepara para una nueva venta
    Public Sub LimpiarPantalla()
        'Borramos el contenido del grid sin borrar la cabecera
        While grid_Detalles.Rows.Count > 1
            ' Index 1 is removed repeatedly so that the first row survives; each removal raises
            ' RowsRemoved, which hides the discount buttons once one row is left.
            grid_Detalles.Rows.RemoveAt(1)
        End While

        CajaText_Pago.Text = FormatNumber(0, My.Vars.CantidadDecimales)
        txtnomCliente.Text = ""
        txtnomCliente.Tag = constNuloString
        lblDescuento.Visible = False
        lblDescuento.Text = DescuentoMuestra
        cmdAddNuevoDeposito.Visible = False
        ' With both numbers reset, cmd_Borrar does nothing until another sale or invoice is
        ' loaded.
        My.Vars.NumVenta = constNuloInt
        My.Vars.NumFactura = constNuloInt
        txtCod.Text = ""

        lblNomProd.Text = ""
        lblNomProd.Tag = constNuloString
        cmdTerminarVenta.Visible = False
        cmdDescuentoXImporte.Visible = False
        cmdDescuentoXPorcentaje.Visible = False

        ' The date is either the current time and editable, or the day from AsignarDiaVenta, which
        ' stays locked when VentaDeReParada is set.
        If My.Vars.PermitirCambiarFechaActual Then
            dtpFechaVenta.Value = System.DateTime.Now
            dtpFechaVenta.Enabled = True
        Else
            dtpFechaVenta.Value = My.Vars.Venta.AsignarDiaVenta(My.Vars.DB_Datos, My.Vars.CerrarVenta)
            dtpFechaVenta.Enabled = Not (My.Vars.VentaDeReParada)
        End If

        cmd_Borrar.Visible = False
        frModificandoCerrada.Visible = False
        frAbonoVenta.Visible = False
        ' Stops the timer that MostrarVenta starts for a closed sale.
        tmrModificarVenta.Enabled = False

        txtnombre_item.Text = ""
        txtCantidad_item.Text = ""
        txtTotalArticulos.Text = ""

        frNuevoProducto.Visible = False

        cmdGenPresupuesto.Visible = False
        frTerminarIngresoDeposito.Visible = False

        cmdConversion.Visible = False
    End Sub

    Public Sub MostrarVenta(ByVal numVentaMostrar As Long) 'Toma por parámetro el numero de venta para mostrar por pantalla los datos de la venta incluidos los detalles
        Dim datosCliente As My.Vars.DatosPersona
        Dim numFactura As String
        Dim descuentoCabecera As Double
        Dim fechaVentaNormal As DateTime

        ' A number at or below constNuloInt leaves the screen and My.Vars unchanged.
        If numVentaMostrar <= constNuloInt Then Exit Sub

        My.Vars.NumVenta = numVentaMostrar
        My.Vars.NumFactura = constNuloInt
        datosCliente = Nothing
        numFactura = constNuloInt
        descuentoCabecera = Descuento.constSinDescuento
        fechaVentaNormal = System.DateTime.Now

        ' The defaults set above are passed by reference and are what the later steps use for any
        ' value this call leaves unchanged.
        My.Vars.Venta.ObtenerDatosCabecera(My.Vars.DB_Datos, My.Vars.NumVenta, datosCliente, numFactura, fechaVentaNormal, descuentoCabecera) 'Obtiene los datos pertenecientes a la venta con numero My.Vars.NumVenta y los devuelve por referencia            

        My.Vars.Venta.ObtenerDatosDetalle(My.Vars.DB_Datos, My.Vars.NumVenta, grid_Detalles) 'Obtiene los datos pertenecientes a la venta de detalles con numero My.Vars.NumVenta y los devuelve por referencia            
        ' Selects the last detail line when there is at least one.
        If grid_Detalles.Rows.Count > 1 Then grid_Detalles.Rows(grid_Detalles.Rows.Count - 1).Selected = True

        ' The header discount goes into the payment box, formatted to the configured number of
        ' decimals.
        CajaText_Pago.Text = FormatNumber(descuentoCabecera, My.Vars.CantidadDecimales)

        MostrarCliente(datosCliente)
        MostrarFactura(CLng(numFactura))

        My.Vars.ActualizarFormaPago(CStr(My.Vars.NumVenta))
        dtpFechaVenta.Enabled = Not (My.Vars.VentaDeReParada)

        ' For a closed sale this value is replaced again inside the branch below.
        If My.Vars.PermitirCambiarFechaActual Then
            dtpFechaVenta.Value = System.DateTime.Now
        Else
            dtpFechaVenta.Value = fechaVentaNormal
        End If

        Dim FechaVentaYaCerrada As Long
        FechaVentaYaCerrada = constNuloInt

        ' FechaVentaYaCerrada is filled by reference. It is then passed to
        ' obtenerFechaVentaYaCerrada and shown in txtNumeroMod.
        If My.Vars.Venta.VentaYaCerrada(My.Vars.DB_Datos, My.Vars.NumVenta, FechaVentaYaCerrada, Not (My.Vars.TEMPORALES)) Then
            frModificandoCerrada.Visible = True
            ' Records the panel in use and sets ModCerr_ST to True, which marks that the sale's
            ' items are being changed.
            Me.PanelModCerr_ST = frModificandoCerrada
            Me.ModCerr_ST = True
            tmrModificarVenta.Enabled = True
            Dim nFPagoMod As Long
            nFPagoMod = constNuloInt
            dtpFechaVenta.Value = My.Vars.Venta.obtenerFechaVentaYaCerrada(My.Vars.DB_Datos, My.Vars.NumVenta, FechaVentaYaCerrada, nFPagoMod)
            ' Either flag replaces the stored closing date with the current time, and txtFechaMod
            ' below shows that value.
            If My.Vars.PermitirCambiarFechaActual Or My.Vars.ModificarConFechaActual Then dtpFechaVenta.Value = System.DateTime.Now
            cmd_Borrar.Visible = True
            txtNumeroMod.Text = FechaVentaYaCerrada
            txtFechaMod.Text = dtpFechaVenta.Value
            If nFPagoMod > constNuloInt Then txtFPagoMod.Text = My.Vars.ObtenerFormaPagoNombre(My.Vars.DB_Datos, CStr(nFPagoMod))

            frNuevoProducto.Visible = True
            ' Administrators get date editing back even when VentaDeReParada has locked it above.
            If My.Vars.TipoUsuario.ToLower() = constPerfilAdministrador Then dtpFechaVenta.Enabled = True

        Else
            frModificandoCerrada.Visible = False
            cmd_Borrar.Visible = False
            frNuevoProducto.Visible = False

        End If

        ' Hidden in both branches, after the grid rows added during the load have already hidden
        ' it.
        cmdAddNuevoDeposito.Visible = False

    End Sub

    Private Sub grid_Detalles_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles grid_Detalles.RowsAdded

        ' Any added row, whether from scanning or from loading a sale, shows the finish and
        ' discount buttons and hides the deposit and gift-card buttons.
        cmdTerminarVenta.Visible = True
        cmdDescuentoXImporte.Visible = True
        cmdDescuentoXPorcentaje.Visible = True
        cmdAddNuevoDeposito.Visible = False
        cmdTarjetaRegalo.Visible = False
    End Sub

    Private Sub grid_Detalles_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grid_Detalles.RowsRemoved
        If grid_Detalles.Rows.Count <= 1 Then
            ' While a closed sale is being changed, the finish button stays visible even after the
            ' last detail line is removed.
            If frModificandoCerrada.Visible = False Then
                cmdTerminarVenta.Visible = False
            End If
            cmdDescuentoXImporte.Visible = False
            cmdDescuentoXPorcentaje.Visible = False
            cmdTarjetaRegalo.Visible = False
        End If
    End Sub

    Private Sub cmdReimprimir_Click(sender As System.Object, e As System.EventArgs) Handles cmdReimprimir.Click
        If frModificandoCerrada.Visible Then
            Dim Rspta As MsgBoxResult
            ' While a closed sale is being changed, only the warning is shown and the reprint
            ' dialog is not opened.
            Rspta = MsgBox(constCONTEXTOCajaAceptarEscandalloPendiente, vbExclamation, constSmsgbTitleAdvertencia)
        Else
            Dim frmFacturas As New Ticket.frmReimpresion(My.Vars.ConexionTrabajo, My.Vars.CodigoActiveUser, My.Vars.TiempoCierreYCentrado, My.Vars.Impresora, My.Vars.FacturaFormatosPapel)
            Dim Resp As DialogResult
            Resp = frmFacturas.ShowDialog
            ' The modal dialog is disposed as soon as it closes.
            frmFacturas.Dispose()
        End If

        txtCod.Focus()
        If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
    End Sub

    Private Sub cmdVentasActivas_Click(sender As System.Object, e As System.EventArgs) Handles cmd_VentasActivas.Click
        ' The voice control is hidden for the whole handler and shown again at the end on both
        ' paths.
        Me.LocucionVoz1.Visible = False
        If frModificandoCerrada.Visible = True Then
            MsgBox(constCONTEXTOCajaAceptarEscandalloPendiente, vbExclamation, constSmsgbTitleAdvertencia)
        Else

            ' Places the list just right of the vertical separator and just below the horizontal
            ' one inside fr_Hijo; for example, fr_Hijo.Left 10, separator Left 200 and Width 4
            ' give X = 215.
            Dim Posicion As New Drawing.Point(fr_Hijo.Left + fr_SeparacionV.Left + fr_SeparacionV.Width + 1, fr_Hijo.Top + fr_SeparacionH1.Top + fr_SeparacionH1.Height + 1)
            Dim Tamaño As New Drawing.Size(fr_Hijo.Width - (fr_SeparacionV.Left + fr_SeparacionV.Width), fr_Hijo.Height - (fr_SeparacionH1.Top + fr_SeparacionH1.Height) - 1)


            Dim ListVentas As New frmVentasActivas(Posicion, Tamaño, lbl_Empleado.Tag)
            Dim Resp As DialogResult
            Resp = ListVentas.ShowDialog

            ' Only on OK is the current temporary sale discarded and the screen cleared before the
            ' chosen sale, ListVentas.Valor, is loaded.
            If Resp = Windows.Forms.DialogResult.OK Then
                My.Vars.DescartarVentaTemporal()
                LimpiarPantalla()
                MostrarVenta(ListVentas.Valor)
            End If
            ListVentas.Dispose()

            txtCod.Focus()
            If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
        End If
        Me.LocucionVoz1.Visible = True
    End Sub

    Private Sub cmdNuevaVenta_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevaVenta.Click
        If frModificandoCerrada.Visible Then
            Dim Rspta As MsgBoxResult
            Rspta = MsgBox(constCONTEXTOCajaAceptarEscandalloPendiente, vbExclamation + vbOKCancel, constSmsgbTitleAdvertencia)
        Else
            Dim UsarNota As Boolean
            UsarNota = True

            ' With a full license and pending sales, the screen is cleared without calling
            ' ComprobarArticulos; in every other case ComprobarArticulos runs after the clear.
            If My.Vars.EsLicenciaCompleta(ObjConf.ObtenerTipoLic()) Then
                If My.Vars.NumVentasPendientes > constNuloInt Then
                    My.Vars.DescartarVentaTemporal()
                    LimpiarPantalla()
                    txtCod.Focus()
                    If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
                    UsarNota = False
                End If
            End If

            If UsarNota Then
                My.Vars.DescartarVentaTemporal()
                LimpiarPantalla()
                ComprobarArticulos()
                txtCod.Focus()
                If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
            End If


        End If
    End Sub

End Class
