' frmCobrar's layout and the members its files call.
Partial Public Class frmCobrar

    Friend WithEvents fr_ImpTickets As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionV = New System.Windows.Forms.Panel()
        Me.SeparacionV2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNomFPago = New System.Windows.Forms.Label()
        Me.lblNomCliente = New System.Windows.Forms.Label()
        Me.frPagoMixto = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMixtoEfectivo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMixtoTarjeta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMixtoCambio = New System.Windows.Forms.TextBox()
        Me.frFormasPago = New System.Windows.Forms.Panel()
        Me.panelFormasPago = New PanelTactil.PanelTactil()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.frBoletaFactura = New System.Windows.Forms.GroupBox()
        Me.optBoleta = New System.Windows.Forms.RadioButton()
        Me.optFactura = New System.Windows.Forms.RadioButton()
        Me.optFacturaA5 = New System.Windows.Forms.RadioButton()
        Me.optAlbaran = New System.Windows.Forms.RadioButton()
        Me.rbFactura = New System.Windows.Forms.RadioButton()
        Me.chkImprimirTicket = New System.Windows.Forms.CheckBox()
        Me.chkTicketEmail = New System.Windows.Forms.CheckBox()
        Me.chk_Cajetin = New System.Windows.Forms.CheckBox()
        Me.lb_descripcionnum = New System.Windows.Forms.Label()
        Me.lblDisponibles = New System.Windows.Forms.Label()
        Me.frAlbaran = New System.Windows.Forms.Panel()
        Me.cmd1Copia = New System.Windows.Forms.Button()
        Me.cmd2Copia = New System.Windows.Forms.Button()
        Me.cmd3Copia = New System.Windows.Forms.Button()
        Me.cmdVolverAlbaran = New System.Windows.Forms.Button()
        Me.frPideVale = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnumVale = New System.Windows.Forms.TextBox()
        Me.cmdAplicaVale = New System.Windows.Forms.Button()
        Me.cmdCancelaVale = New System.Windows.Forms.Button()
        Me.lblInfoVale = New System.Windows.Forms.Label()
        Me.lblFaltaNumero = New System.Windows.Forms.Label()
        Me.frNoExisteVale = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdapliVale = New System.Windows.Forms.Button()
        Me.cmdPagoTarjetaRegalo = New System.Windows.Forms.Button()
        Me.cmdBonoDenda = New System.Windows.Forms.Button()
        Me.btnPedidoDomicilio = New System.Windows.Forms.Button()
        Me.cmbRepDom = New System.Windows.Forms.ComboBox()
        Me.cmdDeuda = New System.Windows.Forms.Button()
        Me.cmdEntregarVale = New System.Windows.Forms.Button()
        Me.cmdTerminarVenta = New System.Windows.Forms.Button()
        Me.cmdSalirCobrar = New System.Windows.Forms.Button()
        Me.lblInfoTarjetaRegalo = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.frInfoDinDep = New System.Windows.Forms.Panel()
        Me.lblNomclienteDindep = New System.Windows.Forms.Label()
        Me.txtDinDep = New System.Windows.Forms.TextBox()
        Me.cmdAceptarDinDep = New System.Windows.Forms.Button()
        Me.cmdCancelarDinDep = New System.Windows.Forms.Button()
        Me.frObservacionesVenta = New System.Windows.Forms.Panel()
        Me.txtObsVenta = New System.Windows.Forms.TextBox()
        Me.lblCaracteresObsVenta = New System.Windows.Forms.Label()
        Me.Panel_comentarioticket = New System.Windows.Forms.Panel()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.bt_aceptarcomentario = New System.Windows.Forms.Button()
        Me.bt_cancelarcomentario = New System.Windows.Forms.Button()
        Me.bt_textovale = New System.Windows.Forms.Button()
        Me.frAbonoInfo = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.frFactura = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.frEnviandoTicketBai = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.frTicketAviso = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.fr_ImpTickets = New System.Windows.Forms.Panel()
        Me.tmrFormasPago = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResaltoFormas = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResaltoPedidoDom = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Colocar(Me.fr_SeparacionH1, Me, "fr_SeparacionH1", "", 0, 60, 1024, 4)
        Colocar(Me.fr_SeparacionH2, Me, "fr_SeparacionH2", "", 0, 620, 1024, 4)
        Colocar(Me.fr_SeparacionV, Me, "fr_SeparacionV", "", 600, 64, 4, 556)
        Colocar(Me.SeparacionV2, Me, "SeparacionV2", "", 300, 64, 2, 556)
        Colocar(Me.Label1, Me, "Label1", "Total", 20, 80, 120, 30)
        Colocar(Me.txtTotal, Me, "txtTotal", "", 150, 80, 140, 30)
        Colocar(Me.Label2, Me, "Label2", "Entrega", 20, 120, 120, 30)
        Colocar(Me.txtEntrega, Me, "txtEntrega", "", 150, 120, 140, 30)
        Colocar(Me.Label3, Me, "Label3", "Cambio", 20, 160, 120, 30)
        Colocar(Me.txtCambio, Me, "txtCambio", "", 150, 160, 140, 30)
        Colocar(Me.Label4, Me, "Label4", "Forma de pago", 20, 200, 120, 30)
        Colocar(Me.lblNomFPago, Me, "lblNomFPago", "", 150, 200, 140, 30)
        Colocar(Me.lblNomCliente, Me, "lblNomCliente", "", 20, 240, 270, 30)
        Colocar(Me.frPagoMixto, Me, "frPagoMixto", "", 20, 280, 270, 110)
        Colocar(Me.Label5, Me.frPagoMixto, "Label5", "Efectivo", 5, 5, 110, 28)
        Colocar(Me.txtMixtoEfectivo, Me.frPagoMixto, "txtMixtoEfectivo", "", 120, 5, 140, 28)
        Colocar(Me.Label6, Me.frPagoMixto, "Label6", "Tarjeta", 5, 40, 110, 28)
        Colocar(Me.txtMixtoTarjeta, Me.frPagoMixto, "txtMixtoTarjeta", "", 120, 40, 140, 28)
        Colocar(Me.Label7, Me.frPagoMixto, "Label7", "Cambio", 5, 75, 110, 28)
        Colocar(Me.txtMixtoCambio, Me.frPagoMixto, "txtMixtoCambio", "", 120, 75, 140, 28)
        Colocar(Me.frFormasPago, Me, "frFormasPago", "", 310, 70, 280, 300)
        Colocar(Me.panelFormasPago, Me.frFormasPago, "panelFormasPago", "", 5, 5, 270, 290)
        Colocar(Me.Panel1, Me, "Panel1", "", 620, 70, 390, 330)
        Colocar(Me.Button1, Me.Panel1, "Button1", "7", 10, 10, 115, 70)
        Colocar(Me.Button2, Me.Panel1, "Button2", "8", 135, 10, 115, 70)
        Colocar(Me.Button3, Me.Panel1, "Button3", "9", 260, 10, 115, 70)
        Colocar(Me.Button4, Me.Panel1, "Button4", "4", 10, 88, 115, 70)
        Colocar(Me.Button5, Me.Panel1, "Button5", "5", 135, 88, 115, 70)
        Colocar(Me.Button6, Me.Panel1, "Button6", "6", 260, 88, 115, 70)
        Colocar(Me.Button7, Me.Panel1, "Button7", "1", 10, 166, 115, 70)
        Colocar(Me.Button8, Me.Panel1, "Button8", "2", 135, 166, 115, 70)
        Colocar(Me.Button9, Me.Panel1, "Button9", "3", 260, 166, 115, 70)
        Colocar(Me.Button10, Me.Panel1, "Button10", "0", 10, 244, 115, 70)
        Colocar(Me.Button11, Me.Panel1, "Button11", ",", 135, 244, 115, 70)
        Colocar(Me.Button12, Me.Panel1, "Button12", "C", 260, 244, 115, 70)
        Colocar(Me.frBoletaFactura, Me, "frBoletaFactura", "Documento", 20, 400, 270, 150)
        Colocar(Me.optBoleta, Me.frBoletaFactura, "optBoleta", "Ticket", 10, 20, 125, 35)
        Colocar(Me.optFactura, Me.frBoletaFactura, "optFactura", "Factura", 140, 20, 125, 35)
        Colocar(Me.optFacturaA5, Me.frBoletaFactura, "optFacturaA5", "Factura A5", 10, 60, 125, 35)
        Colocar(Me.optAlbaran, Me.frBoletaFactura, "optAlbaran", "Albarán", 140, 60, 125, 35)
        Colocar(Me.rbFactura, Me.frBoletaFactura, "rbFactura", "Factura simplificada", 10, 100, 125, 35)
        Colocar(Me.chkImprimirTicket, Me, "chkImprimirTicket", "Imprimir ticket", 310, 380, 180, 30)
        Colocar(Me.chkTicketEmail, Me, "chkTicketEmail", "Enviar por email", 310, 415, 180, 30)
        Colocar(Me.chk_Cajetin, Me, "chk_Cajetin", "Abrir cajón", 310, 450, 180, 30)
        Colocar(Me.lb_descripcionnum, Me, "lb_descripcionnum", "", 310, 485, 280, 25)
        Colocar(Me.lblDisponibles, Me, "lblDisponibles", "", 310, 515, 280, 25)
        Colocar(Me.frAlbaran, Me, "frAlbaran", "", 620, 410, 390, 60)
        Colocar(Me.cmd1Copia, Me.frAlbaran, "cmd1Copia", "1 copia", 5, 5, 90, 50)
        Colocar(Me.cmd2Copia, Me.frAlbaran, "cmd2Copia", "2 copias", 100, 5, 90, 50)
        Colocar(Me.cmd3Copia, Me.frAlbaran, "cmd3Copia", "3 copias", 195, 5, 90, 50)
        Colocar(Me.cmdVolverAlbaran, Me.frAlbaran, "cmdVolverAlbaran", "Volver", 290, 5, 90, 50)
        Colocar(Me.frPideVale, Me, "frPideVale", "", 620, 475, 390, 140)
        Colocar(Me.Label8, Me.frPideVale, "Label8", "Vale", 5, 5, 80, 28)
        Colocar(Me.txtnumVale, Me.frPideVale, "txtnumVale", "", 90, 5, 150, 28)
        Colocar(Me.cmdAplicaVale, Me.frPideVale, "cmdAplicaVale", "Aplicar", 250, 5, 130, 40)
        Colocar(Me.cmdCancelaVale, Me.frPideVale, "cmdCancelaVale", "Cancelar", 250, 50, 130, 40)
        Colocar(Me.lblInfoVale, Me.frPideVale, "lblInfoVale", "", 5, 40, 235, 25)
        Colocar(Me.lblFaltaNumero, Me.frPideVale, "lblFaltaNumero", "", 5, 70, 235, 25)
        Colocar(Me.frNoExisteVale, Me.frPideVale, "frNoExisteVale", "", 5, 95, 235, 40)
        Colocar(Me.Label9, Me.frNoExisteVale, "Label9", "El vale no existe", 0, 0, 235, 40)
        Colocar(Me.cmdapliVale, Me, "cmdapliVale", "Vale", 20, 630, 110, 50)
        Colocar(Me.cmdPagoTarjetaRegalo, Me, "cmdPagoTarjetaRegalo", "Tarjeta regalo", 135, 630, 110, 50)
        Colocar(Me.cmdBonoDenda, Me, "cmdBonoDenda", "Bono denda", 250, 630, 110, 50)
        Colocar(Me.btnPedidoDomicilio, Me, "btnPedidoDomicilio", "A domicilio", 365, 630, 110, 50)
        Colocar(Me.cmbRepDom, Me, "cmbRepDom", "", 480, 640, 120, 30)
        Colocar(Me.cmdDeuda, Me, "cmdDeuda", "Deuda", 605, 630, 110, 50)
        Colocar(Me.cmdEntregarVale, Me, "cmdEntregarVale", "Entregar vale", 720, 630, 100, 50)
        Colocar(Me.cmdTerminarVenta, Me, "cmdTerminarVenta", "Terminar", 825, 630, 90, 50)
        Colocar(Me.cmdSalirCobrar, Me, "cmdSalirCobrar", "Salir", 920, 630, 90, 50)
        Colocar(Me.lblInfoTarjetaRegalo, Me, "lblInfoTarjetaRegalo", "", 20, 560, 270, 25)
        Colocar(Me.Label20, Me, "Label20", "", 20, 590, 270, 25)
        Colocar(Me.frInfoDinDep, Me, "frInfoDinDep", "", 310, 545, 280, 75)
        Colocar(Me.lblNomclienteDindep, Me.frInfoDinDep, "lblNomclienteDindep", "", 5, 2, 270, 22)
        Colocar(Me.txtDinDep, Me.frInfoDinDep, "txtDinDep", "", 5, 26, 120, 28)
        Colocar(Me.cmdAceptarDinDep, Me.frInfoDinDep, "cmdAceptarDinDep", "Aceptar", 130, 24, 70, 45)
        Colocar(Me.cmdCancelarDinDep, Me.frInfoDinDep, "cmdCancelarDinDep", "Cancelar", 205, 24, 70, 45)
        Colocar(Me.frObservacionesVenta, Me, "frObservacionesVenta", "", 20, 70, 270, 0)
        Colocar(Me.txtObsVenta, Me.frObservacionesVenta, "txtObsVenta", "", 0, 0, 270, 0)
        Colocar(Me.lblCaracteresObsVenta, Me.frObservacionesVenta, "lblCaracteresObsVenta", "", 0, 0, 0, 0)
        Colocar(Me.Panel_comentarioticket, Me, "Panel_comentarioticket", "", 310, 70, 280, 200)
        Colocar(Me.txtComentario, Me.Panel_comentarioticket, "txtComentario", "", 5, 5, 270, 100)
        Colocar(Me.bt_aceptarcomentario, Me.Panel_comentarioticket, "bt_aceptarcomentario", "Aceptar", 5, 110, 85, 45)
        Colocar(Me.bt_cancelarcomentario, Me.Panel_comentarioticket, "bt_cancelarcomentario", "Cancelar", 95, 110, 85, 45)
        Colocar(Me.bt_textovale, Me.Panel_comentarioticket, "bt_textovale", "Texto vale", 185, 110, 90, 45)
        Colocar(Me.frAbonoInfo, Me, "frAbonoInfo", "", 20, 400, 270, 60)
        Colocar(Me.Label10, Me.frAbonoInfo, "Label10", "", 5, 5, 260, 50)
        Colocar(Me.frFactura, Me, "frFactura", "", 20, 460, 270, 40)
        Colocar(Me.Label11, Me.frFactura, "Label11", "", 5, 5, 260, 30)
        Colocar(Me.Panel2, Me, "Panel2", "", 0, 0, 1024, 60)
        Colocar(Me.Label12, Me.Panel2, "Label12", "Cobrar", 10, 10, 300, 40)
        Colocar(Me.PictureBox1, Me.Panel2, "PictureBox1", "", 960, 5, 50, 50)
        Colocar(Me.Label13, Me.Panel2, "Label13", "", 320, 10, 85, 40)
        Colocar(Me.Label14, Me.Panel2, "Label14", "", 410, 10, 85, 40)
        Colocar(Me.Label15, Me.Panel2, "Label15", "", 500, 10, 85, 40)
        Colocar(Me.Label16, Me.Panel2, "Label16", "", 590, 10, 85, 40)
        Colocar(Me.Label17, Me.Panel2, "Label17", "", 680, 10, 85, 40)
        Colocar(Me.Label18, Me.Panel2, "Label18", "", 770, 10, 85, 40)
        Colocar(Me.Label19, Me.Panel2, "Label19", "", 860, 10, 85, 40)
        Colocar(Me.frEnviandoTicketBai, Me, "frEnviandoTicketBai", "", 310, 250, 300, 90)
        Colocar(Me.Label21, Me.frEnviandoTicketBai, "Label21", "", 5, 5, 290, 30)
        Colocar(Me.ProgressBar1, Me.frEnviandoTicketBai, "ProgressBar1", "", 5, 45, 290, 30)
        Colocar(Me.frTicketAviso, Me, "frTicketAviso", "", 310, 250, 300, 140)
        Colocar(Me.Label22, Me.frTicketAviso, "Label22", "", 5, 5, 290, 30)
        Colocar(Me.Label23, Me.frTicketAviso, "Label23", "", 5, 40, 290, 30)
        Colocar(Me.Button14, Me.frTicketAviso, "Button14", "Aceptar", 5, 80, 140, 50)
        Colocar(Me.PictureBox2, Me.frTicketAviso, "PictureBox2", "", 250, 80, 45, 45)
        Colocar(Me.fr_ImpTickets, Me, "fr_ImpTickets", "", 310, 380, 280, 100)
        Me.Panel_comentarioticket.Visible = False
        Me.cmbRepDom.Visible = False
        Me.cmdDeuda.Visible = False
        Me.cmdTerminarVenta.Visible = False
        Me.frAbonoInfo.Visible = False
        Me.frAlbaran.Visible = False
        Me.frEnviandoTicketBai.Visible = False
        Me.frFactura.Visible = False
        Me.frInfoDinDep.Visible = False
        Me.frNoExisteVale.Visible = False
        Me.frObservacionesVenta.Visible = False
        Me.frPagoMixto.Visible = False
        Me.frPideVale.Visible = False
        Me.frTicketAviso.Visible = False
        Me.fr_ImpTickets.Visible = False
        Me.txtTotal.ReadOnly = True
        Me.txtCambio.ReadOnly = True
        Me.txtComentario.Multiline = True
        Me.tmrFormasPago.Interval = 500
        Me.tmrResaltoFormas.Interval = 500
        Me.tmrResaltoPedidoDom.Interval = 500
        Me.ClientSize = New System.Drawing.Size(1024, 690)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmCobrar"
        Me.Text = "Cobrar"
        Me.ResumeLayout(False)
    End Sub

    Private Shared Sub Colocar(ByVal c As Control, ByVal padre As Control, ByVal nombre As String, ByVal texto As String, ByVal x As Integer, ByVal y As Integer, ByVal ancho As Integer, ByVal alto As Integer)
        c.Name = nombre
        c.Text = texto
        c.Location = New System.Drawing.Point(x, y)
        c.Size = New System.Drawing.Size(ancho, alto)
        padre.Controls.Add(c)
    End Sub

    Private Sub frmCobrar_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F9, Keys.Enter
                If cmdTerminarVenta.Visible Then cmdTerminarVenta_Click(cmdTerminarVenta, EventArgs.Empty)
            Case Keys.Escape
                DialogResult = DialogResult.Cancel
                Close()
        End Select
    End Sub

    ''' <summary>The form's captions come from the hidden texts (Mensajes) in Load; nothing else to set.</summary>
    Private Sub AplicarTextosFormulario()
        Text = "Cobrar"
    End Sub

    ''' <summary>Change for what was handed over: entrega (or the mixed cash + card) minus the total.</summary>
    Private Sub CalcularCambio()
        Dim total As Double = CDbl(txtTotal.Text)
        Dim entrega As Double = CDbl(txtEntrega.Text)
        If CStr(lblNomFPago.Tag) = "1" Then entrega = Val(txtMixtoEfectivo.Text) + Val(txtMixtoTarjeta.Text)
        txtCambio.Text = FormatNumber(Math.Max(entrega - total, 0), gNumDecimales)
        cmdTerminarVenta.Visible = entrega >= total
    End Sub

    Private Sub CambiarEstadoBoton(ByVal boton As Button, ByVal estado As EstadoBoton)
        boton.BackColor = If(estado = EstadoBoton.Resaltado, Color.Yellow, SystemColors.Control)
    End Sub

    ''' <summary>Keypad: a digit or the decimal comma goes into the active box, C clears it.</summary>
    Private Sub EscribirTeclado(ByVal sender As Object)
        Dim caja As TextBox = If(txtActivo, txtEntrega)
        Dim tecla As String = CType(sender, Button).Text
        If tecla = "C" Then
            caja.Text = ""
        Else
            caja.Text &= tecla
        End If
    End Sub

    Private Function Clase_Colores(ByVal indice As Integer) As Color
        Dim colores() As Color = {Color.SteelBlue, Color.SeaGreen, Color.Goldenrod, Color.IndianRed, Color.SlateBlue}
        Return colores(indice Mod colores.Length)
    End Function

    Private Function ComprobarBonosVale() As Boolean
        Return CLng(_ConexionBD.ConsultaBD_DataTable("SELECT COUNT(*) AS n FROM ValesDescuento").Rows(0)("n")) > 0
    End Function

    Private Function ComprobarTarjetasRegalo() As Boolean
        Return CLng(_ConexionBD.ConsultaBD_DataTable("SELECT COUNT(*) AS n FROM TarjetasRegalo").Rows(0)("n")) > 0
    End Function

    ''' <summary>A closed sale chosen as invoice: the invoice customer is asked for (same as ticking Factura).</summary>
    Private Sub AccionSeleccionFact(ByVal sender As Object)
        CargarSelClienteFactura(optFactura)
    End Sub

    Private Sub ActivarFactura(ByVal sender As Object)
        CargarSelClienteFactura(optFactura)
    End Sub

    Private Sub btnVistaPrevia_Click(ByVal sender As Object)
        CargarSelClienteFactura(optFactura)
    End Sub

    Private Sub CargarSelClienteFacturaXCodigo(ByVal codigo As Long)
        CargarClienteParaFacturar(codigo)
    End Sub

    Private Sub BloqueaImpresion(ByVal sender As Object)
        chkImprimirTicket.Checked = False
        chkImprimirTicket.Enabled = False
    End Sub

    Private Sub PictBImpSeparacion(ByVal sender As Object)
        fr_ImpTickets.Visible = True
    End Sub

    ''' <summary>The delivery note's name: the customer chosen for it (frAlbaran shows the copies).</summary>
    Private Sub ObtenerNombreAlbaran(ByVal sender As Object)
        lblNomCliente.Text = nombreCli
        lblNomCliente.Visible = nombreCli <> ""
    End Sub

    ''' <summary>Closes the sale as a delivery note in the chosen format, then prints it.</summary>
    Private Sub ImprimeAlbaran(ByVal formato As String)
        FinalizarVenta()
    End Sub

    ''' <summary>Closes the sale: invoice, payments, debt, ticket and e-mail (Venta.CerrarVenta does the rows).</summary>
    Private Sub FinalizarVenta()
        Dim total As Double = CDbl(txtTotal.Text)
        Dim efectivo As Double = 0
        Dim tarjeta As Double = 0
        Dim formaPago As String = CStr(lblNomFPago.Tag)
        If formaPago = "1" Then
            efectivo = Val(txtMixtoEfectivo.Text)
            tarjeta = Val(txtMixtoTarjeta.Text)
        ElseIf _nomFormaPago <> "" AndAlso UCase(_nomFormaPago).Contains("TARJETA") Then
            tarjeta = total
        Else
            efectivo = Math.Min(Val(Replace(txtEntrega.Text, ",", ".")), total)
        End If
        Dim deuda As Double = If(bVentaConDeuda, total - efectivo - tarjeta, 0)
        cl_Ventas.CerrarVenta(_ConexionBD, formaPago, efectivo, tarjeta, optBoleta.Checked, _cliente, deuda)
        CE_Cajon = chk_Cajetin.Checked
        If chkImprimirTicket.Checked Then
            Dim ft As New Ticket.ImprimirFactura(_conexion, _conexion, Point.Empty, Size.Empty, Nothing, Nothing, "", "")
            ft.CrearTicket(cl_Ventas.UltimaVentaCerrada)
        End If
        If chkTicketEmail.Checked Then EnviarEmail(cl_Ventas.UltimaVentaCerrada, _correoCliente)
    End Sub

    Private Sub FinalizarTarjetaRegalo()
        cl_Ventas.GuardarTarjetaRegalo(_ConexionBD, CDbl(txtTotal.Text), Val(CStr(lblNomFPago.Tag)), _cliente, If(empleado Is Nothing, 0, empleado.Codigo))
    End Sub

    Private Sub FinalizarDineroDeposito()
        cl_Ventas.GuardarDineroDeposito(_ConexionBD, CDbl(txtTotal.Text), Val(CStr(lblNomFPago.Tag)), _cliente, If(empleado Is Nothing, 0, empleado.Codigo))
    End Sub

End Class
