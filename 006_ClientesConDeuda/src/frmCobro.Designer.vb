Imports CustomerDebtSupport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCobro
    Inherits System.Windows.Forms.Form

    Private _clientCode As Long
    Private _paymentCode As Long
    Private _invoiceNumber As Long
    Private _debt As Double
    Private _formColorizer As Utilidades.Colorear
    Private _componentContainer As System.ComponentModel.IContainer
    Friend WithEvents frCabecera As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents frEmpleados As System.Windows.Forms.Panel
    Friend WithEvents PanelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNomEmpleado As System.Windows.Forms.Label
    Friend WithEvents frEntrega As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frFormasPago As System.Windows.Forms.Panel
    Friend WithEvents panelFormasPago As PanelTactil.PanelTactil
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNomFPago As System.Windows.Forms.Label
    Friend WithEvents lblNomCliente As System.Windows.Forms.Label
    Friend WithEvents frPagoMixto As System.Windows.Forms.Panel
    Friend WithEvents txtMixtoCambio As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMixtoEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMixtoTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdTerminarVenta As System.Windows.Forms.Button
    Friend WithEvents tmrResalto As System.Windows.Forms.Timer
    Friend WithEvents chkImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents chkCajetin As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfoTarjetaRegalo As System.Windows.Forms.Label
    Friend WithEvents cmdPagoTarjetaRegalo As System.Windows.Forms.Button
    Friend WithEvents lblInfoDinDepsito As System.Windows.Forms.Label
    Friend WithEvents cmdPagoDinDeposito As System.Windows.Forms.Button
    Friend WithEvents objFPago As PanelTactil.ObjetoPanel
    Private _displayMode As Integer = EmbeddedBlob.ReadInt32(7628)
    Private _lastEmployeePanel As System.Windows.Forms.Panel
    Private _focusedAmountBox As System.Windows.Forms.TextBox
    Private _autoPrint As Boolean = EmbeddedBlob.ReadInt32(7632) <> 0
    Private _mixedInputChanged As Boolean = EmbeddedBlob.ReadInt32(7636) <> 0
    Private _rowIndex As Integer = EmbeddedBlob.ReadInt32(7640)
    Private _deliveryNote As String
    Private _validator As Utilidades.Comprobaciones = New Utilidades.Comprobaciones()
    Private _cashierCode As Long = EmbeddedBlob.ReadInt32(7644)
    Private _cashAmount As Double = EmbeddedBlob.ReadDouble(7648)
    Private _cardAmount As Double = EmbeddedBlob.ReadDouble(7656)
    Private _changeAmount As Double = EmbeddedBlob.ReadDouble(7664)
    Private _giftCardAmount As Double = EmbeddedBlob.ReadDouble(7672)
    Private _depositBalance As Double = EmbeddedBlob.ReadDouble(7680)
    Private _isLoaded As Boolean

    Public Sub New(posicion As System.Drawing.Point, tamaño As System.Drawing.Size, cliente As Long, nomCliente As String, pago As Long, numFactura As Long, importeDeuda_param As Double)
        _paymentCode = pago
        _formColorizer = New Utilidades.Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.GetString(13351) & Me.GetType().ToString())
        lanzarPrincipal(tamaño, posicion)
        TranslateForm()
        txtTotal.Text = FormatNumber(CalculateDebt(_paymentCode), SharedState.MaxRows, CType(EmbeddedBlob.ReadInt32(7688), TriState), CType(EmbeddedBlob.ReadInt32(7692), TriState), CType(EmbeddedBlob.ReadInt32(7696), TriState))
        txtEntrega.Text = FormatNumber(EmbeddedBlob.ReadInt32(7700), SharedState.MaxRows, CType(EmbeddedBlob.ReadInt32(7704), TriState), CType(EmbeddedBlob.ReadInt32(7708), TriState), CType(EmbeddedBlob.ReadInt32(7712), TriState))
        txtCambio.Text = FormatNumber(EmbeddedBlob.ReadInt32(7716), SharedState.MaxRows, CType(EmbeddedBlob.ReadInt32(7720), TriState), CType(EmbeddedBlob.ReadInt32(7724), TriState), CType(EmbeddedBlob.ReadInt32(7728), TriState))
        lblNomCliente.Text = nomCliente
        _clientCode = cliente
        _invoiceNumber = numFactura
        _debt = importeDeuda_param
    End Sub

    Private Function CalculateDebt(codPago As Long) As Double
        Dim importe As Double = EmbeddedBlob.ReadDouble(4032)
        Dim lector As System.Data.DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(StringTable.GetString(13439) & CStr(codPago))
        If lector.Read() Then importe = CDbl(IIf(IsDBNull(lector(StringTable.GetString(11307))), EmbeddedBlob.ReadInt32(4040), lector(StringTable.GetString(11307))))
        If importe > EmbeddedBlob.ReadDouble(4044) Then
            lector = SharedState.Database.ConsultaBD_DataTableReader(StringTable.GetString(13575) & CStr(codPago))
            If lector.Read() Then
                Dim pagado As Double = CDbl(IIf(IsDBNull(lector(StringTable.GetString(11307))), EmbeddedBlob.ReadInt32(4052), lector(StringTable.GetString(11307))))
                importe -= pagado
            End If
        End If
        Return importe
    End Function

    Private Sub TranslateForm()
        If SharedState.ReportPath <> StringTable.GetString(156) Then
            SharedState.Language = New Utilidades.Idiomas()
            SharedState.Language.TraducirFormulario(SharedState.DatabaseConnection, Me)
        End If
    End Sub

    Public Sub lanzarPrincipal(tamaño As System.Drawing.Size, posicion As System.Drawing.Point)
        InitializeComponent()
        _formColorizer.ColorearFormulario(Me)
        SharedState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, EmbeddedBlob.ReadInt32(4064) <> 0)
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub
End Class
