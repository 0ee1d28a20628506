' Collects payment on a client's debt through a touch-panel form. On load it reads company and
' user settings, builds one button per FPago row plus the employee list, and shows the deposit and
' gift-card buttons only when their conditions hold. Clicking a payment method routes the user to
' entering the amount, to the mixed card/cash frame, or straight to the employee panel. The panel
' stored in _lastEmployeePanel is the one tmrResalto blinks, so each step sets it before enabling
' the timer. The three amount boxes share focus, click, keypress and leave handlers, and
' txtEntrega edits recompute the change.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports ClientesConDeuda.Utilidades
Imports ClientesConDeuda.Utilidades.Cadenas
Imports FacturacionElectronicaPV
Imports PanelTactil
Imports Avisos
Imports EnvioMensajes
Imports CustomerDebtSupport

Partial Public Class frmCobro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Cancel result is set before closing so the caller can tell the form was left without
    ''' charging.
    ''' </summary>
    Private Sub ExitButtonClick(sender As System.Object, e As System.EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub FrmCobro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This must run first because it fills SharedState.MaxRows, which FormatNumber and the
        ' numeric key filter use as their decimal count.
        CargarDatosIniciales()
        SharedState.LoadDebtFlags(SharedState.Database)

        lblNomFPago.Text = ""

        lblNomEmpleado.Text = ""
        ' The highlight target starts on the payment-method frame, but the timer stays off until a
        ' method is chosen.
        _lastEmployeePanel = frFormasPago
        tmrResalto.Enabled = 0

        CargarFormasPago()
        CargarEmpleados()

        'configuraciones generales, mostrar/ocultar
        frEntrega.Visible = 0
        frEmpleados.Visible = 0
        cmdTerminarVenta.Visible = 0
        ' The gift-card button is shown when VisiblePanelNames contains "1", "4" or "19";
        ' otherwise it keeps its designer visibility.
        If SharedState.VisiblePanelNames.Contains("1") Or SharedState.VisiblePanelNames.Contains("4") Or SharedState.VisiblePanelNames.Contains("19") Then
            cmdPagoTarjetaRegalo.Visible = 1
        End If

        mostrarDatosCliente()
    End Sub

    Public Sub mostrarDatosCliente()
        ' The deposit button appears only when the client's estado is True and puntos, with null
        ' read as 0, is above zero; a client with 0 points keeps it hidden.
        Dim dtrClienteBD = SharedState.Database.ConsultaBD_DataTableReader("SELECT * FROM IXVATEC_Cliente WHERE idCliente = " & _clientCode)
        If dtrClienteBD.Read Then
            Dim puntos As Double = IIf(IsDBNull(dtrClienteBD.Item("puntos")), 0, dtrClienteBD.Item("puntos"))
            If dtrClienteBD.Item("estado") = True Then
                If puntos > 0 Then
                    cmdPagoDinDeposito.Visible = 1
                End If
            End If
        End If
        dtrClienteBD.Close()
    End Sub

    Sub CargarDatosIniciales()
        Dim dtrEmpresa = SharedState.Database.ConsultaBD_DataTableReader("SELECT * FROM Empresa")
        If dtrEmpresa.Read Then
            ' A null NumDecimales gives 0 decimals, and a null ceros falls back to 2.
            SharedState.MaxRows = IIf(IsDBNull(dtrEmpresa.Item("NumDecimales")), 0, dtrEmpresa.Item("NumDecimales"))
            _rowIndex = IIf(IsDBNull(dtrEmpresa.Item("ceros")), 2, dtrEmpresa.Item("ceros"))
        End If

        ' Imprimir equal to "A" checks the print box, and null or any other value unchecks it; if
        ' no row exists, the designer state stays.
        dtrEmpresa = SharedState.Database.ConsultaBD_DataTableReader("SELECT Imprimir FROM Usu_Sist_BalOpt WHERE Usuario = " & SharedState.DefaultLanguageCode & " AND Balanza = " & SharedState.ImageFolder)
        If dtrEmpresa.Read Then
            If IsDBNull(dtrEmpresa.Item("Imprimir")) Then
                chkImprimir.Checked = 0
            Else
                chkImprimir.Checked = IIf(dtrEmpresa.Item("Imprimir") = "A", 1, 0)
            End If
        End If
        ' Cajetin follows the same "A" rule for the cash-drawer box.
        dtrEmpresa = SharedState.Database.ConsultaBD_DataTableReader("SELECT Cajetin FROM Usu_Sist_BalOpt WHERE Usuario = " & SharedState.DefaultLanguageCode & " AND Balanza = " & SharedState.ImageFolder)
        If dtrEmpresa.Read Then
            If IsDBNull(dtrEmpresa.Item("Cajetin")) Then
                chkCajetin.Checked = 0
            Else
                chkCajetin.Checked = IIf(dtrEmpresa.Item("Cajetin") = "A", 1, 0)
            End If
        End If

        ' _deliveryNote keeps its previous value when no medium matches CustomerCode.
        dtrEmpresa = SharedState.Database.ConsultaBD_DataTableReader("SELECT * FROM IXVATEC_MedioEntretenimiento WHERE IdMedio=" & SharedState.CustomerCode)
        If dtrEmpresa.Read Then
            _deliveryNote = dtrEmpresa.Item("NMedio")
        End If
    End Sub

    Private Sub CargarFormasPago()
        Dim tmpListaProductos As New List(Of Object)
        Dim colorF As Color

        Dim idBoton As Integer = 0
        Dim sqlFPago As String = "SELECT Clave, NomFPago, Tipo, Periodo, Recargo, Caja_Empleado, TipoTarjeta, Color, empresa_id  FROM FPago;"
        Dim dtrFPago As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(sqlFPago)

        Dim numItemsFP As Integer = 0

        ' Each FPago row becomes one panel button, in the order the reader returns them.
        While dtrFPago.Read

            Dim objAux As New SharedState.PaymentItem(dtrFPago.Item("Clave").ToString, dtrFPago.Item("NomFPago").ToString,
                                             dtrFPago.Item("Tipo").ToString, dtrFPago.Item("Periodo").ToString, dtrFPago.Item("Recargo").ToString, True)

            ' A Color longer than two characters is read as an integer ARGB value and given alpha
            ' 130; anything shorter uses the default colour at idBoton Mod 6, so the eighth button
            ' (idBoton 7) gets index 1.
            If dtrFPago.Item("Color").ToString.Length > 2 Then
                colorF = Color.FromArgb(130, Color.FromArgb(CType(dtrFPago.Item("Color"), Integer)))
            Else 'si por alguna razón la FP tiene un color no válido se le asigna uno a partir de los colores por default
                numItemsFP = idBoton Mod 6
                colorF = cargarColorDefecto(numItemsFP)
            End If

            ' A null Tipo is passed to the panel as an empty string.
            objFPago = SharedState.CreatePanelObject(objAux, objAux.Code, IIf(IsDBNull(dtrFPago.Item("Tipo")), "", dtrFPago.Item("Tipo")), SharedState.PrimaryColor, SharedState.SecondaryColor, colorF, "", False)


            '--agregar al manejador del evento click
            AddHandler objFPago.ClickBoton, AddressOf FormaPagoClick
            ' Every button routes its click to FormaPagoClick before it is queued for
            ' MostrarLista.
            tmpListaProductos.Add(objFPago)

            idBoton += 1
        End While

        '-----actualizar lista de formas de pago
        panelFormasPago.MostrarLista(tmpListaProductos)
    End Sub

    Private Sub FormaPagoClick(ByVal sender As System.Object, ByVal objPasado As PanelTactil.ObjetoPanel)
        ' Mixed-payment amounts are cleared first so a previous selection's figures never carry
        ' over.
        frPagoMixto.Visible = 0

        txtMixtoTarjeta.Text = ""
        txtMixtoEfectivo.Text = ""

        Dim tipoFPago As String
        Dim objAux As New PanelTactil.ObjetoPanel()

        objAux = objPasado
        Dim objGen As SharedState.PaymentItem

        If objAux.Valor Is Nothing Then
            ' With no value, tipoFPago is "NO", and Val gives 0 for it, so it falls to the general
            ' branch below.
            tipoFPago = "NO"
            lblNomFPago.Text = ""
        Else
            objGen = objAux.Valor

            tipoFPago = objGen.Name

            'cargar etiqueta con la forma de pago
            lblNomFPago.Text = objGen.Code

            _lastEmployeePanel = frEntrega

            frEntrega.Visible = 1
            tmrResalto.Enabled = 1


            frEmpleados.Visible = 0

            cmdTerminarVenta.Visible = 0
        End If

        lblNomFPago.Tag = tipoFPago

        ' Val reads the leading number of the method's Name; type 6 places the mixed frame beside
        ' Label2 and resets the delivered amount to a formatted zero.
        If Val(tipoFPago) = 6 Then
            frPagoMixto.Top = Me.Label2.Top
            frPagoMixto.Left = 3

            frPagoMixto.Visible = 1
            txtEntrega.Text = FormatNumber(0, SharedState.MaxRows)

            txtMixtoTarjeta.Focus()

        ElseIf Val(tipoFPago) = 7 Then
            ' Type 7 takes the whole total as delivered and goes straight to choosing an employee.
            txtEntrega.Text = txtTotal.Text

            _lastEmployeePanel = frEmpleados
            frEmpleados.Visible = 1
            tmrResalto.Enabled = 1

        Else
            If txtEntrega.Text.Length > 0 Then
                ' Comparing the Boolean with 0 means "not less than": with a total of 100, a
                ' delivery of 120 opens the employee panel, while 80 returns focus to txtEntrega.
                If (CDbl(txtEntrega.Text) < CDbl(txtTotal.Text)) = 0 Then
                    _lastEmployeePanel = frEmpleados
                    frEmpleados.Visible = 1
                    tmrResalto.Enabled = 1
                Else
                    txtEntrega.Focus()
                End If
            Else
                txtEntrega.Focus()
            End If

        End If
    End Sub

    Function cargarColorDefecto(ByVal indice As Integer) As Color
        'segun el indice que llegue se regresa un color pre-establecido
        Dim colorD As Color

        ' Every index, including values above 3, returns _formColorizer.ObtenercolorFondoBoton.
        Select Case indice
            Case 0
                colorD = _formColorizer.ObtenercolorFondoBoton
            Case 1
                colorD = _formColorizer.ObtenercolorFondoBoton
            Case 2
                colorD = _formColorizer.ObtenercolorFondoBoton
            Case 3
                colorD = _formColorizer.ObtenercolorFondoBoton
            Case Else
                colorD = _formColorizer.ObtenercolorFondoBoton
        End Select

        Return colorD
    End Function

    Private Sub TmrResalto_Tick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        ' Each tick swaps between ObtenercolorHijo and ObtenerColor_Barras; once _displayMode
        ' passes 15, the panel is left on ObtenercolorHijo and the counter resets for the next
        ' highlight.
        If _displayMode > 15 Then
            _lastEmployeePanel.BackColor = _formColorizer.ObtenercolorHijo
            tmrResalto.Enabled = 0
            _displayMode = 0
        Else
            If _lastEmployeePanel.BackColor = _formColorizer.ObtenercolorHijo Then
                _lastEmployeePanel.BackColor = _formColorizer.ObtenerColor_Barras
            Else
                _lastEmployeePanel.BackColor = _formColorizer.ObtenercolorHijo
            End If
            _displayMode += 1
        End If
    End Sub

    ''' <summary>
    ''' _focusedAmountBox remembers the numeric box that last had focus.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles txtEntrega.GotFocus, txtMixtoEfectivo.GotFocus, txtMixtoTarjeta.GotFocus
        ' Selecting all the text lets a new digit replace the old amount.
        _focusedAmountBox = sender
        _focusedAmountBox.BackColor = _formColorizer.ObtenerColor_Foco
        _focusedAmountBox.SelectAll()
    End Sub

    Private Sub InvokeSenderMethod(sender As Object, e As EventArgs) Handles txtEntrega.Click, txtMixtoEfectivo.Click, txtMixtoTarjeta.Click
        ' A click also selects all, because a click after focus would otherwise just place the
        ' caret.
        sender.SelectAll()
    End Sub

    Private Sub TextoNumerico_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEntrega.KeyPress, txtMixtoEfectivo.KeyPress, txtMixtoTarjeta.KeyPress
        ' The validator returns the character to keep, using MaxRows as the allowed decimals, so
        ' it can change or drop the keystroke.
        e.KeyChar = _validator.textoNumerico(e.KeyChar, sender, SharedState.MaxRows)
    End Sub

    Private Sub SetSenderBackColor(sender As Object, e As EventArgs) Handles txtEntrega.LostFocus, txtMixtoEfectivo.LostFocus, txtMixtoTarjeta.LostFocus
        sender.BackColor = _formColorizer.ObtenercolorTextBox
    End Sub

    Private Sub ActualizarCambio(sender As Object, e As EventArgs) Handles txtEntrega.TextChanged
        ' When either box is empty, the change shows zero and the flow returns to the delivery
        ' frame, hiding the employee panel and the finish button.
        If txtEntrega.Text.Length > 0 And txtTotal.Text.Length > 0 Then
            UpdateChangeAmount()
        Else
            txtCambio.Text = FormatNumber(0, SharedState.MaxRows, Nothing, TriState.UseDefault, TriState.UseDefault)
            _lastEmployeePanel = frEntrega
            frEntrega.Visible = 1
            tmrResalto.Enabled = 1
            frEmpleados.Visible = 0
            cmdTerminarVenta.Visible = 0
        End If
    End Sub
End Class
