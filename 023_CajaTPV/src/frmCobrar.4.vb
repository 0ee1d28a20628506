' Builds touch-panel buttons for the payment methods stored in FPagos and reacts when one is
' pressed. Crear_Botones_Panel_FPagos reads the rows, wraps each one in a clsFPago carried by a
' panel object, and wires every button's ClickBoton to AccionSeleccionFPago. On a press, the
' handler may first go to the invoice action. It then resets the mixed-payment fields and, by the
' payment type, prepares the amount tendered and the finish-sale button.
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by Crear_Botones_Panel_FPagos in query order and handed to panelFormasPago.
    ''' </summary>
    Private objListadoFPagos As List(Of Object)
    ''' <summary>
    ''' Set at the end of each selection to the pressed button's title, which is empty when the
    ''' button carries no clsFPago.
    ''' </summary>
    Private FPago_Seleccionada As String

    Private Sub Crear_Botones_Panel_FPagos()
        Dim I As Integer
        Dim Y As Integer

        ' Used in each button key "--n--Titulo", starting at 11348 and rising by one per row.
        Dim sNumTargeta As Integer = 11348

        objListadoFPagos = New List(Of Object)

        ' Palette counter: the first row takes Clase_Colores(11352 Mod 20), which is index 12,
        ' then 13, and wraps to 0 after 19.
        I = 11352
        Dim DatoDGV As Color
        Dim sConsulta As String = "SELECT * FROM FPagos ORDER BY CCosteOrden ASC"

        ' Any mode above zero reverses the CCosteOrden order.
        If gModoTrabajo > 0 Then
            sConsulta = "SELECT * FROM FPagos  ORDER BY CCosteOrden DESC"
        End If

        Dim tbl As DataTableReader = Conexion.ConsultaBD_DataTableReader(sConsulta)

        Do While tbl.Read

            Dim FPago As New clsFPago(tbl("Titulo").ToString(), tbl("Fpago").ToString(), tbl("imagen").ToString, tbl("Totalizar").ToString, tbl("idFormaPago").ToString, False)

            ' Color text longer than eight characters is read as a stored integer colour and made
            ' fully opaque; shorter values fall back to the palette.
            If tbl("Color").ToString().Length > 8 Then
                DatoDGV = Color.FromArgb(255, Color.FromArgb(CInt(tbl("Color"))))

            Else
                Y = I Mod 20
                DatoDGV = Clase_Colores(Y)
            End If

            objFPago = CrearObjetoPanel(FPago, "--" & sNumTargeta & "--" & FPago.Titulo, IIf(IsDBNull(tbl("imagen")), "", tbl("imagen")), gPuestoTrabajo, gNumAplicacion, DatoDGV, "", True)

            objFPago.MostrarImagen = (ConfigFPagosMostrarIcono = True)
            sNumTargeta += 1

            AddHandler objFPago.ClickBoton, AddressOf AccionSeleccionFPago

            objListadoFPagos.Add(objFPago)
            I += 1

        Loop
        tbl.Close()

        panelFormasPago.ColorActivado = ConfigFPagosMostrarIcono
        panelFormasPago.MostrarLista(objListadoFPagos)


    End Sub

    Private Sub AccionSeleccionFPago(ByVal sender As Object, objetoPulsado As PanelTactil.ObjetoPanel)


        ' The invoice action runs only in mode 1, when VentaYaCerrada returns False, the
        ' boleta/factura frame is shown and Factura is ticked.
        If cltClientesSeleccionado Or gCajonDeVenta Then
            Dim sms As Boolean = True
            Dim vLineaDto As Long = 0
            Dim MPago As Boolean = False

            If gTipoFPagoVenta = "Mixto" Then MPago = True

            If gModoTrabajo = 1 Then ' Comprueba que no se haya cerrado la venta
                sms = gClsVentas.VentaYaCerrada(Conexion, gVenta, vLineaDto, MPago)
            End If

            If sms = False And gModoTrabajo = 1 Then
                If frBoletaFactura.Visible Then
                    If Me.optFactura.Checked Then
                        AccionSeleccionFact(sender)
                    End If
                End If

            End If
        End If

        frPagoMixto.Visible = False
        txtMixtoTarjeta.Text = ""
        txtMixtoEfectivo.Text = ""

        Dim botonPanel As New PanelTactil.ObjetoPanel

        botonPanel = objetoPulsado

        Dim FPagoBotonActivado As String ' que tipo de forma de pago es

        ' A button with no Valor counts as cash ("Efec") with an empty title.
        If botonPanel.Valor Is Nothing Then
            FPagoBotonActivado = "Efec"
            lblNomFPago.Text = ""
        Else

            Dim FPago As clsFPago = CType(botonPanel.Valor, clsFPago)
            FPagoBotonActivado = FPago.TipoFpago
            lblNomFPago.Text = FPago.Titulo

        End If
        ' The Tag keeps the type code because the label text shows only the title.
        lblNomFPago.Tag = FPagoBotonActivado


        Select Case FPagoBotonActivado

            Case gFPagoMixto
                txtEntrega.Text = ""
                frPagoMixto.Top = Label2.Top
                frPagoMixto.Left = Label9.Left
                frPagoMixto.Visible = True
                txtEntrega.Text = FormatNumber(0, gDecimales, TriState.True, TriState.False, TriState.True)
                txtMixtoTarjeta.Focus()

            Case gFPagoEfectivo
                txtEntrega.Text = txtTotal.Text
                cmdTerminarVenta.Visible = True

            Case Else
                If txtEntrega.Text.Length > 0 Then
                    ' The double negation reduces to entrega >= total. For example, 50 against 40
                    ' shows the finish button, while 30 against 40 returns focus to the entry.
                    If (Not (CDbl(txtEntrega.Text) >= CDbl(txtTotal.Text))) = False Then
                        cmdTerminarVenta.Visible = True
                    Else
                        txtEntrega.Focus()
                    End If
                Else
                    txtEntrega.Focus()
                End If

        End Select

        FPago_Seleccionada = lblNomFPago.Text

    End Sub

End Class
