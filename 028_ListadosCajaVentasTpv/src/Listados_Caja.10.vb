' Builds a plain-text daily cash summary sized for a ticket printer and stores it in Notes. The
' ticket routine gathers totals and text blocks from the Obtener helpers and formats each amount
' as a fixed-width line via TextoDetalle, TextoCentro and textoDerecha. It joins them in a fixed
' order: opening cash and sales, cash total, outflows, net cash, extra concepts, debts and
' vouchers, an optional closure count, taxes, then observations. Queries depend on the shared
' StartDate, EndDate, SeriesFilter, CashRegisterFilter and CashClosureId, so these must be set
' before the routine runs.
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Caja


    ''' <summary>
    ''' Builds a query filtered by date range and optional series and register, then appends one
    ''' line per returned row: two columns joined by a separator and ended with a carriage return.
    ''' The result starts with a fixed heading, so it is never empty even when no rows match.
    ''' </summary>
    Function ObtenerObservaciones() As String
        Dim rs As OleDbDataReader
        Dim ConsultaSQL As String
        ConsultaSQL = ""
        ObtenerObservaciones = StringTable.DecodeString(78415)
        ' Dates are formatted with DateFormat and spliced into the SQL text, as are the filter
        ' values below, so their text form must match what the database expects.
        ConsultaSQL = ConsultaSQL & StringTable.DecodeString(70165) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
        ' Only a SeriesFilter of 0 or more adds a series clause; -1 means all series.
        If SeriesFilter > -1 Then
            ConsultaSQL = ConsultaSQL & StringTable.DecodeString(70268) & CStr(SeriesFilter) & StringTable.DecodeString(1098)
        End If

        ' An empty CashRegisterFilter leaves the query unrestricted by register.
        If CashRegisterFilter <> "" Then
            ConsultaSQL = ConsultaSQL & StringTable.DecodeString(22991) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If
        rs = Database.ConsultaBD(ConsultaSQL)
        Do While rs.Read
            ObtenerObservaciones = ObtenerObservaciones & rs(StringTable.DecodeString(31867)) & StringTable.DecodeString(70331) & rs(StringTable.DecodeString(70338)) & ControlChars.Cr
        Loop
        Return ObtenerObservaciones
    End Function

    ''' <summary>
    ''' Assembles the whole ticket as one string and only assigns it to Notes at the end; nothing is
    ''' sent to a printer here.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneralFormatoTicket_PrintDirecto_nuevo() '
        Dim TextoVentas As String
        Dim textoBoletas As String
        Dim textoCobroDeudas As String
        Dim TextoCajaInicial As String
        Dim TextoGastos As String
        Dim TextoRetirada As String
        Dim TextoTexto As String
        Dim TextoDevoluciones As String
        Dim TotalCaja As Double = 0
        Dim TotalGastos As Double = 0
        Dim TotalRetiradas As Double = 0
        Dim TotalCajaInicial As Double = 0
        Dim totalemisiondevale As Double
        Dim TotalEfectivoPorDias As Double
        Dim TotalControlEfectivo As Double = 0


        ' These totals are fetched first because they feed the arithmetic below, not just the
        ' printed lines.
        TotalGastos = ObtenerGastos()
        TotalRetiradas = ObtenerRetiradas()
        TotalCajaInicial = ObtenerCajaInicial()
        totalemisiondevale = ObtenerEmisionDeVales()
        TextoTexto = Me.HeaderText & StringTable.DecodeString(73421)
        TextoTexto = TextoTexto & espacio & StringTable.DecodeString(73421)

        TextoTexto = TextoTexto & StringTable.DecodeString(73421)
        TextoTexto = TextoTexto & TextoCentro(StringTable.DecodeString(71818), Me.LineWidth) & StringTable.DecodeString(73421)
        TextoTexto = (TextoTexto & (TextoCentro(StringTable.DecodeString(78466) & Me.StartDate.ToShortDateString & StringTable.DecodeString(78479) & Me.EndDate.ToShortDateString, Me.LineWidth) & StringTable.DecodeString(73421)))
        TextoTexto = TextoTexto & StringTable.DecodeString(73421)

        Dim lineaguiones As String = ""
        Dim i As Integer
        TextoTexto = TextoTexto & StringTable.DecodeString(78496)


        ' This runs LineWidth + 1 times, so 40 yields 41 copies. The same value is also the
        ' size argument passed to TextoCentro, textoDerecha and TextoDetalle.
        For i = 0 To Me.LineWidth
            lineaguiones = lineaguiones & StringTable.DecodeString(78531)
        Next


        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)

        ' GroupTotals picks the summed sales block instead of the detailed one.
        If Me.GroupTotals Then
            TextoVentas = ObtenerVentasTotalizado()
        Else
            TextoVentas = ObtenerVentas()
        End If

        TextoCajaInicial = TextoDetalle("0", StringTable.DecodeString(5843), TotalCajaInicial, Me.LineWidth, True)

        ' When either numbering option is on, a separate block from ObtenerVentasBoletas follows
        ' the sales text.
        If (FacturasPeruChile Or Doblenumeracion) Then

            textoBoletas = ObtenerVentasBoletas()

            TextoTexto = TextoTexto & TextoCajaInicial & StringTable.DecodeString(73421) & TextoVentas & StringTable.DecodeString(73421) & textoBoletas
        Else
            TextoTexto = TextoTexto & TextoCajaInicial & StringTable.DecodeString(73421) & TextoVentas
        End If
        textoCobroDeudas = ObtenerCobrosDeudas()

        TextoTexto = TextoTexto & textoCobroDeudas

        ' Cash total is opening cash plus CashIncome. For example, opening 100 and income 450 give
        ' 550.
        TotalCaja = TotalCajaInicial + CashIncome
        TextoTexto = TextoTexto & textoDerecha(StringTable.DecodeString(78534), Me.LineWidth) & StringTable.DecodeString(73421)
        TextoTexto = TextoTexto & TextoDetalle("0", StringTable.DecodeString(78555), TotalCaja, Me.LineWidth, False) & StringTable.DecodeString(73421)

        TextoTexto = TextoTexto & StringTable.DecodeString(78574)
        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)

        ' Expenses and withdrawals are printed negated so they read as outflows, but they are
        ' added as positive values into TotalControlEfectivo.
        TextoGastos = TextoDetalle("0", StringTable.DecodeString(71710), -TotalGastos, Me.LineWidth, False)
        TextoRetirada = TextoDetalle("0", StringTable.DecodeString(71723), -TotalRetiradas, Me.LineWidth, False)
        TextoTexto = TextoTexto & TextoGastos & StringTable.DecodeString(73421) & TextoRetirada
        TextoDevoluciones = ObtenerDevoluciones()
        TextoTexto = TextoTexto & StringTable.DecodeString(73421) & TextoDevoluciones

        ' For example, expenses 30, withdrawals 50 and OtherOutflows 20 sum to 100.
        TotalControlEfectivo = TotalGastos + TotalRetiradas + OtherOutflows


        TextoTexto = TextoTexto & textoDerecha(StringTable.DecodeString(78534), Me.LineWidth) & StringTable.DecodeString(73421)
        TextoTexto = TextoTexto & TextoDetalle("0", StringTable.DecodeString(78609), TotalControlEfectivo, Me.LineWidth, False) & StringTable.DecodeString(73421)

        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)


        ' With the figures above, 550 - 100 = 450. The returns text added earlier does not enter
        ' this subtraction.
        TotalEfectivoPorDias = TotalCaja - TotalControlEfectivo

        TextoTexto = TextoTexto & TextoDetalle("0", StringTable.DecodeString(78626), TotalEfectivoPorDias, Me.LineWidth, False)


        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)

        TextoTexto = TextoTexto & StringTable.DecodeString(78637)
        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)

        Dim TextoTotalesImpuestos As String
        ' Each entry becomes one line, in the collection's enumeration order.
        For Each keyValuePair As KeyValuePair(Of String, Double) In AdditionalConcepts
            TextoTexto = TextoTexto & TextoDetalle("0", keyValuePair.Key, keyValuePair.Value, Me.LineWidth, True) & StringTable.DecodeString(73421)
        Next
        Dim TextoVale_descuento As String
        Dim TextoTRegalo As String
        Dim TextoEmisionVale As String

        Dim DeudasPendientes As String

        DeudasPendientes = TextoDetalle("0", StringTable.DecodeString(78682), Obtenerdeudaspendientes(), Me.LineWidth, True)
        TextoTexto = TextoTexto & DeudasPendientes & StringTable.DecodeString(73421)

        TextoVale_descuento = ObtenerCobrosValesDescuento()
        TextoTRegalo = TextoDetalle("0", StringTable.DecodeString(78717), ObtenerCobrosTRegalo(), Me.LineWidth, True)
        TextoTexto = TextoTexto & TextoVale_descuento & TextoTRegalo & StringTable.DecodeString(73421)

        TextoEmisionVale = TextoDetalle("0", StringTable.DecodeString(78736), totalemisiondevale, Me.LineWidth, True)
        TextoTexto = TextoTexto & TextoEmisionVale & StringTable.DecodeString(73421)

        ' The closure section appears only when CashClosureId is 0 or more.
        If Me.CashClosureId > -1 Then
            TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)
            TextoTexto = TextoTexto & StringTable.DecodeString(78763)
            TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)
            Dim TotalCierreCaja As Double
            ' ObtenerConteoCierreCaja returns a String, which is converted implicitly to Double
            ' here.
            TotalCierreCaja = ObtenerConteoCierreCaja()

            Dim textocierrecaja As String
            textocierrecaja = TextoDetalle("0", StringTable.DecodeString(78810), TotalCierreCaja, Me.LineWidth, True)
            TextoTexto = TextoTexto & textocierrecaja & StringTable.DecodeString(73421)
        End If
        TextoTexto = TextoTexto & StringTable.DecodeString(78825)
        TextoTexto = TextoTexto & StringTable.DecodeString(78874)

        TextoTexto = TextoTexto & lineaguiones & StringTable.DecodeString(73421)

        ' Tax totals and then observations close the ticket.
        TextoTotalesImpuestos = Obtenertotalesimpuestos()
        TextoTexto = TextoTexto & TextoTotalesImpuestos

        TextoTexto = TextoTexto & StringTable.DecodeString(73421) & ObtenerObservaciones()


        Notes = TextoTexto

    End Sub
    ''' <summary>
    ''' Reads only the first row for CashClosureId and returns 0 when the id is negative, no row
    ''' exists, or the column is DBNull. The Double result is returned through a String return type.
    ''' </summary>
    Function ObtenerConteoCierreCaja() As String
        Dim Conteo As Double = 0


        If CashClosureId > -1 Then
            Dim consultasql As String = StringTable.DecodeString(70887) & CStr(CashClosureId)
            Dim rs As OleDbDataReader = Database.ConsultaBD(consultasql)

            If rs.Read Then
                ' IIf evaluates both arguments, so the column is read even when it is null.
                ' IsDBNull only decides which value is kept.
                Conteo = IIf(IsDBNull(rs(StringTable.DecodeString(71363))), 0, rs(StringTable.DecodeString(71363)))
            End If


        End If
        Return Conteo
    End Function
End Class
