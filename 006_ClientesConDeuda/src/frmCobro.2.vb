' Collection-form logic for computing change, choosing an employee and recording gift-card use.
' The change routine reads either the single cash field or both mixed-payment fields against the
' total, and the card-amount handler rebalances the mixed fields before calling it. The employee
' loader fills a touch panel from the Empleados table, and each button reports back through the
' click handler. The gift-card routines read and write the DetallePago and UsoDeTarjetas tables
' through the shared database object.
Imports Utilidades
Imports Utilidades.Idioma_Cadenas
Imports System.Threading
Imports Ticket
Imports Utilidades.BD
Imports Utilidades.ImpresosComunes
Imports Utilidades.WMI
Imports CustomerDebtSupport


Partial Public Class frmCobro
    Inherits System.Windows.Forms.Form

    Private Sub UpdateChangeAmount()

        ' Entrega stays 0 unless the visible payment mode has input; in mixed mode both fields
        ' must be non-empty, so a single filled field counts as no payment.
        Dim Entrega As Double = 0
        If frPagoMixto.Visible Then
            If txtMixtoTarjeta.Text.Length > 0 And txtMixtoEfectivo.Text.Length > 0 Then
                Entrega = CDbl(txtMixtoEfectivo.Text) + CDbl(txtMixtoTarjeta.Text)
            End If
        Else
            ' The text is converted implicitly to Double, so a non-numeric entry raises a
            ' conversion error here.
            If txtEntrega.Text.Length > 0 Then Entrega = txtEntrega.Text
        End If


        Dim Cambio As Double
        Dim Total As Double

        Total = txtTotal.Text


        ' Change is only shown when the amount tendered covers the total; for example, 15 against
        ' 10 gives 5, and 8 against 10 gives 0 rather than a negative value.
        If Entrega >= Total Then
            ' SharedState.MaxRows is passed as the number of digits after the decimal point, so
            ' every amount on the form is formatted alike.
            txtCambio.Text = FormatNumber(Entrega - Total, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
        Else
            txtCambio.Text = FormatNumber(0, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
        End If

        ' After each recalculation the employee panel is remembered, shown and highlighted by
        ' starting the timer.
        _lastEmployeePanel = frEmpleados
        frEmpleados.Visible = True
        tmrResalto.Enabled = True
    End Sub

    Private Sub HandleKeyboardInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                                                Button12.Click, _
 Button9.Click, _
 Button10.Click, _
 Button11.Click, _
 Button6.Click, _
 Button7.Click, _
 Button8.Click, _
 Button5.Click, _
 Button4.Click, _
 Button3.Click, _
 Button1.Click, _
 Button2.Click
        ' All twelve keypad buttons share this handler and pass the pressed button on to
        ' EscribirTeclado.
        EscribirTeclado(sender)
    End Sub

    Private Sub UpdateMixedPayment(sender As System.Object, e As System.EventArgs) Handles txtMixtoTarjeta.TextChanged
        ' Recalculation only runs while _mixedInputChanged is set, and _autoPrint is true for the
        ' duration of the field updates below.
        If _mixedInputChanged = True Then
            _autoPrint = True
            If txtMixtoTarjeta.Text.Length > 0 Then
                Dim ImporteT As Double
                Dim ImporteE As Double = 0
                ImporteT = txtMixtoTarjeta.Text
                If txtMixtoEfectivo.Text.Length > 0 Then
                    ImporteE = txtMixtoEfectivo.Text
                End If
                Dim resultado As Double
                Dim total As Double
                total = txtTotal.Text
                ' Cash is whatever the card leaves unpaid; for example, total 50 with card 30
                ' gives cash 20 and change 0, while card 60 gives cash 0 and change 10.
                ImporteE = total - ImporteT
                If ImporteE < 0 Then
                    txtMixtoEfectivo.Text = FormatNumber(0, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
                    txtMixtoCambio.Text = FormatNumber(-ImporteE, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
                Else
                    txtMixtoEfectivo.Text = FormatNumber(ImporteE, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
                    txtMixtoCambio.Text = FormatNumber(0, SharedState.MaxRows, TriState.False, TriState.False, TriState.True)
                End If
            Else
                ' With the card field cleared, the whole total falls back to cash.
                txtMixtoEfectivo.Text = txtTotal.Text
            End If
            _autoPrint = False
        End If
        ' This runs even when the mixed fields were not rebalanced, so the change display is
        ' refreshed on every card edit.
        UpdateChangeAmount()
    End Sub

#Region "Empleados"
    Public Sub CargarEmpleados()
        Dim X As Integer
        Dim i As Integer = 0

        Dim listaContactos As New List(Of Object)
        Dim sql As String = "SELECT [idEmpleado],Concat([Nombre],' ',[Apellidos]) AS Nombre,[Color],[DescuentoAplicado],[LModajal],[LModKamid],[PinEmpleado],[NumerodeEmpleado],[ID2] from Empleados ORDER BY ID2"
        Dim dt As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(sql)
        Dim Color As Color
        While dt.Read
            If dt.Item("Color").ToString.Length > 0 Then
                ' Stored colours are taken as ARGB integers with alpha forced to 255, so each
                ' employee colour is opaque.
                Color = Color.FromArgb(255, System.Drawing.Color.FromArgb(dt.Item("Color")))
            Else
                ' Employees without a colour cycle through ten default colours by row position, so
                ' the 1st and 11th rows share one.
                X = i Mod 10
                Color = cargarColorDefecto(X)


            End If

            Dim contacto As New SharedState.DebtItem(dt.Item("IdEmpleado").ToString, dt.Item("Nombre").ToString, dt.Item("NumerodeEmpleado").ToString, dt.Item("LModajal").ToString, dt.Item("PinEmpleado").ToString, dt.Item("LModKamid").ToString, dt.Item("DescuentoAplicado").ToString, 0)

            Dim bt As PanelTactil.ObjetoPanel = SharedState.CreatePanelObject(contacto, "", IIf(IsDBNull(dt.Item("LModajal")), "", dt.Item("LModajal")), SharedState.PrimaryColor, SharedState.SecondaryColor, Color,
                                                            dt.Item("Nombre") & " " & Mid(dt.Item("NumerodeEmpleado").ToString, 7, 6) & ".", False)
            ' Each button is wired to OnEmployeeClicked before the whole list is handed to the
            ' panel in one call.
            AddHandler bt.ClickBoton, AddressOf OnEmployeeClicked
            listaContactos.Add(bt)
            i += 1
        End While
        PanelEmpleados.MostrarLista(listaContactos)
    End Sub

    Private Sub OnEmployeeClicked(sender As Object, item As PanelTactil.ObjetoPanel)
        ' A button with no value clears the selection, and the Tag is set to 0 rather than an
        ' empty name.
        If item.Valor Is Nothing Then
            lblNomEmpleado.Tag = 0
            lblNomEmpleado.Text = ""
        Else
            Dim Contacto As SharedState.DebtItem = CType(item.Valor, SharedState.DebtItem)
            lblNomEmpleado.Tag = Contacto.Name
            lblNomEmpleado.Text = Contacto.Code & " " & Contacto.Address
            ' The finish-sale button is only revealed once a real employee has been chosen.
            cmdTerminarVenta.Visible = True
        End If
    End Sub
#End Region

#Region "Tarjetas de regalo"


    Public Function ContarDetallesPago(ByVal numPago As Long) As Long
        Dim cantidadDetalles As Long = 0
        ' COUNT on a column counts only rows where ParametrosRelacionados is not null.
        Dim Consulta As String = "SELECT COUNT(ParametrosRelacionados) AS CuentaDeParametrosRelacionados FROM DetallePago WHERE DetallePago.NumeroPago=" & numPago
        Dim dt As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(Consulta)
        If dt.Read Then
            cantidadDetalles = IIf(IsDBNull(dt("CuentaDeParametrosRelacionados")), 0, dt("CuentaDeParametrosRelacionados"))
        End If
        dt.Close()
        Return cantidadDetalles

    End Function

    Public Sub GraboFacturaAplicadaEnTarjetaRegalo(ByVal numTarjeta As Long, ByVal NumeroFacturaReal As Long)
        Dim sql As String = "UPDATE UsoDeTarjetas SET numfactura= '" & NumeroFacturaReal & "'"
        ' The row filter IdTarjeta=numTarjeta is passed separately, so only that card's usage rows
        ' receive the invoice number.
        SharedState.Database.Update_BD_Local("UsoDeTarjetas", sql, SharedState.Notes, SharedState.ShowDetails, "IdTarjeta=" & numTarjeta, False, "", "", "", 0)
    End Sub

    Private Sub RecordGiftCardPayment(ByVal NumeroFacturaNueva As Double, ByVal NumeroFacturaAnterior As Double, ByVal numeroIntermedio As Long)
        ' The Double is turned into text and any comma is replaced with a dot, so a comma decimal
        ' separator does not reach the SQL.
        Dim sql As String = "UPDATE UsoDeTarjetas SET NumFactura = " & numeroIntermedio & " WHERE NumFactura= " & Replace(NumeroFacturaAnterior, ",", ".")
        Dim sql2 As String = "UPDATE UsoDeTarjetas SET NumFactura = '" & NumeroFacturaNueva & "'"
        ' An invoice number of 0 also resets the applied amount to '0'.
        If NumeroFacturaNueva = 0 Then sql2 = sql2 & ", ImporteAplicado='0'"
        SharedState.Database.Update_BD_Local("UsoDeTarjetas", sql2, SharedState.Notes, SharedState.ShowDetails, sql, True, "", "", "", 0)
    End Sub

    Public Sub GraboinformacionVentaenTarjetaRegalo(ByVal numTarjeta As Long, ByVal NumeroFacturaReal As Long, ByVal NuevoImporte As Double, ByVal AnteriorImporte As Double, ByVal fechacaja As Date)

        Dim consultaSql As String = "SELECT  ImporteAnterior  FROM UsoDeTarjetas WHERE numfactura = " & NumeroFacturaReal
        Dim encontrado As String
        Dim dt As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(consultaSql)
        ' When no row matches the invoice, "." is stored in Pais in place of a previous balance.
        If dt.Read Then encontrado = dt.Item("ImporteAnterior") Else encontrado = "."
        dt.Close()
        Dim ValorT As Double
        ValorT = NuevoImporte
        Dim resultadoT As Double
        ' The applied amount is the drop in balance; for example, 50 before and 30 after records
        ' 20.
        resultadoT = AnteriorImporte - ValorT
        Dim sql2 As String = "INSERT INTO UsoDeTarjetas SET IdTarjeta='" & numTarjeta & "'"
        sql2 = sql2 & ", ImporteAnterior='" & AnteriorImporte & "'"
        sql2 = sql2 & ", Importe='" & NuevoImporte & "'"
        sql2 = sql2 & ", ImporteAplicado='" & resultadoT & "'"
        ' The date and time are written as short-format strings taken from the till date and the
        ' current clock.
        sql2 = sql2 & ", FechaCaja='" & fechacaja.ToShortDateString & "'"
        sql2 = sql2 & ", HoraCaja='" & Date.Now.ToShortTimeString & "'"
        sql2 = sql2 & ", NumFactura='" & NumeroFacturaReal & "'"
        sql2 = sql2 & ", Pais='" & encontrado & "'"


        SharedState.Database.Insert_BD_Local("UsoDeTarjetas", sql2, SharedState.Notes, SharedState.ShowDetails, "")
    End Sub

#End Region


End Class
