' The load handler sets up the payment screen from sale state held on MI1: the bar number, the
' boleta and factura flags, the payment collection and the current ticket line. It shows, hides,
' moves and fills controls from that state. Visibility and enabled values come from
' Constantes.Entero lookups compared with zero, and captions come from Mensajes.clave_. Load first
' decides the document type, which writes MI1.sNomFactura, and the later gift-card step reads that
' name back, so the order matters. CargarCombo fills the delivery combo and copies the choice into
' MI1, and the click and focus handlers select the text in the amount boxes.
Imports FacturacionElectronicaPV
Imports Utilidades

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turned into 1 or 0 in Load and compared with a constant to choose between the
    ''' deposit-information branch and hiding the debt button.
    ''' </summary>
    Dim bDescuadreCierreCaja As Boolean
    ''' <summary>
    ''' Budget data read in Load; when it is Nothing the deposit block is skipped entirely.
    ''' </summary>
    Dim _datosPresupuesto As MI1.DatosPresupuesto
    ''' <summary>
    ''' Colour helper used for the payment-method border check, the delivery button background and
    ''' the focus colour of text boxes.
    ''' </summary>
    Dim miTmp As Colorear

    Dim bImpresoraVisible As Boolean
    ''' <summary>
    ''' Last text box that received focus, recorded by the shared GotFocus handler.
    ''' </summary>
    Dim Cajetin As TextBox
    ''' <summary>
    ''' Delivery-order total and unit count, both captured from MI1 during Load.
    ''' </summary>
    Dim iTotalVentaPedidoDom As Integer
    Dim iContTotalProductosPedidoDom As Integer
    ''' <summary>
    ''' Form-level copy of whether the sale was found already closed in Load.
    ''' </summary>
    Dim bBonoTarjetaRegaloFra As Boolean
    ''' <summary>
    ''' Both set in Load; if either is true, the voucher and gift-card buttons get their visibility
    ''' from constants.
    ''' </summary>
    Dim bHayBonosVale As Boolean
    Dim bHayTarjetasRegalo As Boolean


    Private Sub frmCobrar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The last line of this handler assigns this field again, so the value left after Load
        ' comes from that final lookup.
        bImpresoraVisible = Constantes.Entero(11496) <> 0

        KeyPreview = Constantes.Entero(11500) <> 0
        ' The KeyDown handler is attached at run time; when KeyPreview is on, the form sees keys
        ' before its child controls.
        AddHandler KeyDown, AddressOf frmCobrar_KeyDown

        AplicarTextosFormulario()
        lblNomFPago.Text = ""

        ' Above this bar-number threshold, the albarán, exit and credit-note controls are set up.
        ' With renamed invoices, the boleta or factura choice then follows the current
        ' MI1.sNomFactura. Otherwise the deposit and default payment-method setup runs.
        If MI1.iNumBar > Constantes.Entero(11504) Then
            optAlbaran.Visible = Constantes.Entero(11508) <> 0
            cmdSalirCobrar.Visible = Constantes.Entero(11512) <> 0
            frAbonoInfo.Location = Label2.Location
            frAbonoInfo.Visible = Constantes.Entero(11516) <> 0
            If MI1.bCambioNombreFacturas Then
                ' StrComp returns -1, 0 or 1, and a constant picks Text (case-insensitive) or
                ' Binary comparison; the result is then matched against another constant.
                If StrComp(MI1.sNomFactura, Mensajes.clave_(19748), If(Constantes.Entero(11520) <> 0, CompareMethod.Text, CompareMethod.Binary)) = Constantes.Entero(11524) Then
                    optBoleta.Checked = Constantes.Entero(11528) <> 0
                    frBoletaFactura.Enabled = Constantes.Entero(11532) <> 0
                    MI1.sNomFactura = Mensajes.clave_(19748)
                    frFactura.Visible = Constantes.Entero(11536) <> 0
                Else
                    rbFactura.Checked = Constantes.Entero(11540) <> 0
                    frBoletaFactura.Enabled = Constantes.Entero(11544) <> 0
                    MI1.sNomFactura = Mensajes.clave_(19761)
                    frFactura.Visible = Constantes.Entero(11548) <> 0
                End If
            End If

        Else
            ' The Boolean is mapped to 1 or 0 so it can be compared with an integer constant.
            If If(bDescuadreCierreCaja, 1, 0) = Constantes.Entero(11552) Then
                If _datosPresupuesto Is Nothing Then
                Else

                    ' And evaluates both operands, so fImporteDinDep is read even when
                    ' bHayDatosDinDep is false.
                    If _datosPresupuesto.bHayDatosDinDep And _datosPresupuesto.fImporteDinDep > Constantes.Doble(11556) Then
                        ' Places the deposit frame just below the horizontal separator and to the
                        ' right of the vertical one.
                        frInfoDinDep.Top = fr_SeparacionH1.Top + fr_SeparacionH1.Height
                        frInfoDinDep.Left = fr_SeparacionV.Left + fr_SeparacionV.Width
                        ' Uses MI1.iDecimales decimal places; the three TriState casts set the
                        ' leading digit, parentheses for negatives and digit grouping.
                        txtDinDep.Text = FormatNumber(_datosPresupuesto.fImporteDinDep, MI1.iDecimales, CType(Constantes.Entero(11564), TriState), CType(Constantes.Entero(11568), TriState), CType(Constantes.Entero(11572), TriState))
                        lblNomclienteDindep.Text = _datosPresupuesto.cNombre & Mensajes.clave_(5535) & _datosPresupuesto.sNumDinDep
                        frInfoDinDep.Visible = Constantes.Entero(11576) <> 0
                        txtEntrega.ReadOnly = Constantes.Entero(11580) <> 0
                    End If
                End If
            Else
                'Si se trata de un pago de Deuda o de Bono no permitimos la opción Deuda'
                cmdDeuda.Visible = Constantes.Entero(11584) <> 0
            End If

            ' Preselects a payment method by passing a code string and the id that
            ' MI1.ObtenerIdFPago looks up in MI1.oFPagos.
            SeleccionFPago(CStr(Constantes.Entero(11588)), MI1.ObtenerIdFPago(MI1.oFPagos, CStr(Constantes.Entero(11592))))
            If MI1.bHayBonosDenda Then
                cmdBonoDenda.Top = frBoletaFactura.Top
                cmdBonoDenda.Left = cmdPagoTarjetaRegalo.Left
                cmdBonoDenda.Visible = Constantes.Entero(11596) <> 0
            End If
        End If

        chkImprimirTicket.Checked = MI1.bImprimirTicketDefecto
        chk_Cajetin.Checked = MI1.bCajetinDefecto


        If MI1.iNumBar > Constantes.Entero(11600) Then
            cmdSalirCobrar.Visible = Constantes.Entero(11604) <> 0
        End If

        'Frame de FORMAS DE PAGO'
        frFormasPago.BorderStyle = CType(Constantes.Entero(11608), BorderStyle)

        ' For this colour index the frame border is swapped and the panel takes Panel1's
        ' background, so the repeated border lines disappear.
        If miTmp.ObtenerIndicecol = Constantes.Entero(11612) Then
            'Quitamos borde del frame de formas de pago porque estuvan las 3 líneas repetidas
            panelFormasPago.ColorFondoPanel = Panel1.BackColor
            frFormasPago.BorderStyle = CType(Constantes.Entero(11616), BorderStyle)
        End If

        frPagoMixto.Top = Label2.Top
        frPagoMixto.Left = txtEntrega.Left
        frBoletaFactura.Visible = MI1.bBoleta

        If MI1.bCambioNombreFacturas Then Me.optBoleta.Text = Mensajes.clave_(19776)
        ' Starts from a constant and is passed to both VentaYaCerrada calls and to
        ' ObtenerDatosFactura.
        Dim lNumFactura As Long = Constantes.Entero(11620)
        ' The boleta check runs first, so a sale it matches never reaches the factura branch.
        ' Either match locks the document-type frame.
        If MI1.oFuncionesVenta.VentaYaCerradaEsBoleta(MI1.oFPagos, MI1.iLineaTicket) Then
            'Si la venta ha sido cerrada para boleta se inabilita el cambio de tipo
            'de imprenso de la misma
            optBoleta.Checked = Constantes.Entero(11624) <> 0
            frBoletaFactura.Enabled = Constantes.Entero(11628) <> 0
            'cambio del modo de operar de sistemas informáticos
            'el tipo de impreso se calcula al cobrar y no al crear la venta
            MI1.sNomFactura = Mensajes.clave_(19748)
            frFactura.Visible = Constantes.Entero(11632) <> 0
        ElseIf MI1.oFuncionesVenta.VentaYaCerrada(MI1.oFPagos, MI1.iLineaTicket, lNumFactura, Constantes.Entero(11636) <> 0) Then
            'Si la venta ha sido cerrada se inabilita el cambio de tipo
            'de imprenso de la misma
            rbFactura.Checked = Constantes.Entero(11640) <> 0
            frBoletaFactura.Enabled = Constantes.Entero(11644) <> 0
            MI1.sNomFactura = Mensajes.clave_(19761)
            frFactura.Visible = Constantes.Entero(11648) <> 0
        Else
            ' Only when the sale is not closed, and only for this bar number with boletas enabled,
            ' does configuration pick the document type.
            If MI1.iNumBar = Constantes.Entero(11652) Then
                If MI1.bBoleta Then
                    If MI1.bFacturaMixta Then
                        'Mostramos la factura
                        MI1.sNomFactura = Mensajes.clave_(19748)
                        chkImprimirTicket.Text = Mensajes.clave_(19789)
                        If MI1.bCambioNombreFacturas Then chkImprimirTicket.Text = Mensajes.clave_(16693)
                        optBoleta.Checked = Constantes.Entero(11656) <> 0
                        frFactura.Visible = Constantes.Entero(11660) <> 0
                    Else
                        'Si hay facturas mostramos el nombre de factura
                        rbFactura.Checked = Constantes.Entero(11664) <> 0
                        frFactura.Visible = Constantes.Entero(11668) <> 0
                    End If
                End If
            End If

        End If


        CargarDatosCorreo()

        lblDisponibles.BackColor = Color.Transparent

        ' Delivery totals are taken after the document type is settled.
        iTotalVentaPedidoDom = MI1.ObtenerTotalVentaPedidoADomicilio(MI1.oFPagos, MI1.iLineaTicket)
        iContTotalProductosPedidoDom = MI1.iTotalUnidadesProducto

        frObservacionesVenta.Visible = Constantes.Entero(11672) <> 0
        If MI1.iNumBar > Constantes.Entero(11676) Then
            optBoleta.Enabled = Constantes.Entero(11680) <> 0
            rbFactura.Enabled = Constantes.Entero(11684) <> 0
            btnPedidoDomicilio.Visible = Constantes.Entero(11688) <> 0
            frObservacionesVenta.Visible = Constantes.Entero(11692) <> 0
        End If

        tmrResaltoPedidoDom.Enabled = Constantes.Entero(11696) <> 0
        btnPedidoDomicilio.BackColor = miTmp.ObtenercolorFondoBoton

        If MI1.bRepartoDomicilio Then
            CargarCombo()
            cmbRepDom.Visible = Constantes.Entero(11700) <> 0
        End If


        Dim bBonoTarjetaRegaloVenta As Boolean
        Dim bImpresionTickets As Boolean
        ' True when the current MI1.sNomFactura equals the key-19748 text. It therefore depends on
        ' every assignment to sNomFactura above.
        bImpresionTickets = StrComp(MI1.sNomFactura, Mensajes.clave_(19748), If(Constantes.Entero(11704) <> 0, CompareMethod.Text, CompareMethod.Binary)) = Constantes.Entero(11708)

        If MI1.iNumBar = Constantes.Entero(11712) Then

            ' Asks again whether the sale is closed, passing the ticket flag just computed, and
            ' keeps the answer in the form field.
            bBonoTarjetaRegaloVenta = MI1.oFuncionesVenta.VentaYaCerrada(MI1.oFPagos, MI1.iLineaTicket, lNumFactura, bImpresionTickets)
            bBonoTarjetaRegaloFra = bBonoTarjetaRegaloVenta
        End If

        ' The invoice and gift-card recalculation needs both a closed sale and
        ' MI1.bCambioValeImporteNetoDtoImportes.
        If bBonoTarjetaRegaloVenta And MI1.bCambioValeImporteNetoDtoImportes Then
            Dim oConexion As ConexionNet
            Dim fImporteCesta As Double
            Dim fImporteTarjetaRegalo As Double
            Dim fImporteIvaTarjetaRegalo As Double
            Dim fImporteCestaTemporal As Double
            Dim fImporteTarjetaRegaloTemporal As Double
            oConexion = New ConexionNet(MI1.oFPagos._conexion)
            fImporteCesta = Constantes.Doble(11716)

            ' Reads the stored invoice figures through a new connection built on
            ' MI1.oFPagos._conexion; the return value is converted with CDbl.
            fImporteTarjetaRegalo = CDbl(FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerDatosFactura(oConexion, lNumFactura, fImporteCesta, fImporteTarjetaRegalo, bImpresionTickets))
            fImporteIvaTarjetaRegalo = Constantes.Doble(11724)
            fImporteTarjetaRegaloTemporal = Constantes.Doble(11732)
            ' Reads the matching figures of the temporary ticket for the current line.
            fImporteCestaTemporal = CDbl(FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerDatosFacturaTemp(oConexion, MI1.iLineaTicket, fImporteIvaTarjetaRegalo, fImporteCestaTemporal, fImporteTarjetaRegaloTemporal))

            ' Each equality becomes 1 or 0 and is compared with a constant; if either comparison
            ' holds, the payable amount is recomputed.
            If (If(fImporteTarjetaRegalo = fImporteCestaTemporal, 1, 0) = Constantes.Entero(11740)) Or (If(fImporteCesta = fImporteIvaTarjetaRegalo, 1, 0) = Constantes.Entero(11744)) Then
                Dim fCantidadVenta As Double
                ' With a temporary basket of 50.00 and a gift card of 20.00, the total shown
                ' becomes 30.00.
                fCantidadVenta = fImporteCestaTemporal - fImporteTarjetaRegalo
                txtTotal.Text = FormatNumber(fCantidadVenta, MI1.iDecimales, CType(Constantes.Entero(11748), TriState), CType(Constantes.Entero(11752), TriState), CType(Constantes.Entero(11756), TriState))
                ' Below the threshold, the tendered and change labels and boxes get their
                ' visibility from constants, and focus moves to the total.
                If fCantidadVenta < Constantes.Doble(11760) Then
                    Label2.Visible = Constantes.Entero(11768) <> 0
                    txtEntrega.Visible = Constantes.Entero(11772) <> 0
                    Label7.Visible = Constantes.Entero(11776) <> 0
                    txtCambio.Visible = Constantes.Entero(11780) <> 0
                    Label3.Visible = Constantes.Entero(11784) <> 0
                    txtTotal.Focus()
                End If
                cmdTerminarVenta.Visible = Constantes.Entero(11788) <> 0
            End If

        End If

        If MI1.bHayBonosRegalo Then Label21.Text = Mensajes.clave_(19856)

        'Si se paga con vale mostramos el botón' '#48341
        bHayBonosVale = ComprobarBonosVale()
        ' Both checks always run, because Or evaluates each side; their results are kept in
        ' fields.
        bHayTarjetasRegalo = ComprobarTarjetasRegalo()

        If bHayBonosVale Or bHayTarjetasRegalo Then
            cmdapliVale.Visible = Constantes.Entero(11792) <> 0
            cmdPagoTarjetaRegalo.Visible = Constantes.Entero(11796) <> 0
        End If

        'alavez que cargamos si albaran colocamos la posición de los botones
        'y si el total es negativo quitamos el total y ponemos el pedido a domicilio
        If MI1.bHayBonosRegalo Or MI1.bHayBonosDenda Then
            ' txtTotal.Text must hold a number here; CDbl raises InvalidCastException on text it
            ' cannot convert, such as an empty string.
            If CDbl(txtTotal.Text) < Constantes.Doble(11800) Then
                frAbonoInfo.Location = Label2.Location
                frAbonoInfo.Visible = Constantes.Entero(11808) <> 0
                btnPedidoDomicilio.Visible = Constantes.Entero(11812) <> 0
            End If
        End If


        bImpresoraVisible = Constantes.Entero(11816) <> 0
    End Sub


    ''' <summary>
    ''' The combo is cleared first, so repeated calls still leave exactly four entries. The chosen
    ''' index plus a constant offset becomes MI1.iRepartidorID; with index 2 and offset 1, the
    ''' stored ID would be 3.
    ''' </summary>
    Public Sub CargarCombo()

        cmbRepDom.Items.Clear()
        cmbRepDom.Items.Add(Mensajes.clave_(19893))
        cmbRepDom.Items.Add(Mensajes.clave_(19916))
        cmbRepDom.Items.Add(Mensajes.clave_(19937))
        cmbRepDom.Items.Add(Mensajes.clave_(19952))
        cmbRepDom.SelectedIndex = Constantes.Entero(11820)

        MI1.iRepartidorID = cmbRepDom.SelectedIndex + Constantes.Entero(11824)
        ' The name is read after the selection is set, so it matches the selected entry.
        MI1.sRepartidorNombre = cmbRepDom.Text

    End Sub


    ''' <summary>
    ''' Focus is set in Shown because a control cannot take focus before the form is visible;
    ''' whether it runs depends on the deposit frame's visibility.
    ''' </summary>
    Private Sub frmCobrar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If If(frInfoDinDep.Visible, 1, 0) = Constantes.Entero(11828) Then
            txtEntrega.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Selecting everything on click makes typed digits replace the current amount.
    ''' </summary>
    Private Sub txtEntrega_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrega.Click
        txtEntrega.SelectAll()
    End Sub


    Private Sub txtMixtoEfectivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMixtoEfectivo.Click
        txtMixtoEfectivo.SelectAll()
    End Sub


    Private Sub txtMixtoTarjeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMixtoTarjeta.Click
        txtMixtoTarjeta.SelectAll()
    End Sub


    ''' <summary>
    ''' One handler serves five boxes: sender is cast to TextBox, stored in Cajetin, painted with
    ''' the focus colour and fully selected.
    ''' </summary>
    Private Sub txtEntrega_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrega.GotFocus, txtMixtoEfectivo.GotFocus, txtMixtoTarjeta.GotFocus, txtObsVenta.GotFocus, txtnumVale.GotFocus
        Cajetin = CType(sender, TextBox)
        Cajetin.BackColor = miTmp.ObtenerColor_Foco
        Cajetin.SelectAll()
    End Sub


End Class
