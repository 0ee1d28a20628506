' Keeps the records of discount vouchers for the payment form up to date. It scales a voucher's
' ValesDescuento rows by the share still owed, copies the result to the Vales row, records which
' invoice or receipt used a voucher, and keeps a numbered list of vouchers in ValesItemSinImpreso.
' restoImporteVale drives the main path: it takes its base from importeTotalVale, rewrites the
' voucher's rows, then calls disminuyoEnVales so that Vales reflects them. Reads go through
' datos.ConsultaBD_DataTableReader, and writes go through datos.Update_BD_Local, Insert_BD_Local
' or GrabacionBD, with values joined into SQL text.
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    Private Sub restoImporteVale(ByVal numVale As Long, ByVal importeRestante As Double)
        Dim TablaVales As String = "Vales"
        Dim TablaValesDescuento As String = "ValesDescuento"
        Dim ModificoImporteValeConsumido As Double
        Dim UltimoCampoImporteAplicado As Double
        Dim porcentajeFacturaNoCubierta As Double
        Dim importeFacturaNoCubierta As Double
        Dim ModificoImporteValeNoConsumido As Double
        Dim importeNoCubiertoRedondeado As Double
        Dim valeAplicadoCalculo As Double
        Dim importeNoCubierto As Double
        Dim porcentajeVale As Double

        ' The base is the first ValesDescuento row's importeVale. With no row or a null value the
        ' base is 0 and porcentajeVale stays 0, so the loop below only moves each row's stored
        ' importeAplicado out of its importeVale.
        Dim importeTotal As Double = importeTotalVale(numVale)
        ' porcentajeVale is the remaining amount as a percentage of the base. For example,
        ' importeRestante 25 over a base of 100 gives 25.
        If importeTotal > 0 Then porcentajeVale = importeRestante / importeTotal * 100

        Dim querySelect As String = "select * FROM " & TablaValesDescuento & " " &
                                    "WHERE numValeAsociado = " & numVale
        Dim TablaValesSinImpresos_DR As DataTableReader = datos.ConsultaBD_DataTableReader(querySelect)
        While TablaValesSinImpresos_DR.Read
            ModificoImporteValeConsumido = CDbl(TablaValesSinImpresos_DR("importeVale"))
            ' Each row's share is taken from its own importeVale. With porcentajeVale 25 and
            ' importeVale 100 the share is 25, which is added to any importeAplicado already
            ' stored (null counts as 0) and rounded to 2 decimals.
            valeAplicadoCalculo = ModificoImporteValeConsumido * (porcentajeVale / 100)
            UltimoCampoImporteAplicado = CDbl(Math.Round(valeAplicadoCalculo + IIf(IsDBNull(TablaValesSinImpresos_DR("importeAplicado")), 0, TablaValesSinImpresos_DR("importeAplicado")), 2))
            importeNoCubiertoRedondeado = Math.Round(importeNoCubierto, 2)
            ModificoImporteValeNoConsumido = CDbl(IIf(IsDBNull(TablaValesSinImpresos_DR("importeDisponible")), 0, TablaValesSinImpresos_DR("importeDisponible")))
            porcentajeFacturaNoCubierta = ModificoImporteValeNoConsumido * (porcentajeVale / 100)
            ' importeDisponible is cut by the same percentage, so 40 at 25% becomes 40 - 10 = 30.
            ModificoImporteValeNoConsumido = Math.Round(ModificoImporteValeNoConsumido - porcentajeFacturaNoCubierta + importeFacturaNoCubierta, 2)

            ' The new importeVale subtracts the whole accumulated importeAplicado, not just this
            ' call's share. For example, 100 with 25 applied leaves 75.
            Dim queryValesDescuentoUpdate As String = "importeVale = '" & (ModificoImporteValeConsumido - UltimoCampoImporteAplicado) & "'"
            queryValesDescuentoUpdate = queryValesDescuentoUpdate & ", importeAplicado = '" & UltimoCampoImporteAplicado & "'"
            queryValesDescuentoUpdate = queryValesDescuentoUpdate & ", importeNoCubierto = '" & importeNoCubiertoRedondeado & "'"
            queryValesDescuentoUpdate = queryValesDescuentoUpdate & ", importeDisponible = '" & ModificoImporteValeNoConsumido & "'"

            ' The row is matched by voucher and numfacturaAplicada (numBoletaAplicada for a receipt),
            ' so every row of this voucher sharing that number receives these values.
            Dim filtroAplicada As String
            If IsDBNull(TablaValesSinImpresos_DR("numfacturaAplicada")) Then
                filtroAplicada = " and numfacturaAplicada IS NULL and numBoletaAplicada = " & TablaValesSinImpresos_DR("numBoletaAplicada")
            Else
                filtroAplicada = " and numfacturaAplicada = " & TablaValesSinImpresos_DR("numfacturaAplicada")
            End If
            ' The reader walks data already loaded into memory, so rows written here are not read
            ' back within this loop.
            datos.Update_BD_Local(TablaValesDescuento, queryValesDescuentoUpdate, "", False, "WHERE numValeAsociado = " & numVale & filtroAplicada, True, "", "", "", 0)

        End While
        TablaValesSinImpresos_DR.Close()
        ' The updated rows are copied up to the Vales row only after the reader is closed.
        disminuyoEnVales(numVale)
    End Sub

    ''' <summary>
    ''' Copies the first ValesDescuento row returned for the voucher into its Vales row. The query
    ''' has no ORDER BY, so the first row is whichever one the query returns first.
    ''' </summary>
    Private Sub disminuyoEnVales(ByVal numVale As Long)
        Dim TablaVales As String = "Vales"
        Dim TablaValesDescuento As String = "ValesDescuento"

        Dim querySelect As String = "select * FROM " & TablaValesDescuento & " " &
                                    "WHERE numValeAsociado = " & numVale
        Dim TablaValesSinImpresos_DR As DataTableReader = datos.ConsultaBD_DataTableReader(querySelect)
        If TablaValesSinImpresos_DR.Read Then
            Dim importeAplicado As Double = 0
            Dim importeDisponible As Double = 0
            If Not IsDBNull(TablaValesSinImpresos_DR("importeVale")) Then
                importeAplicado = TablaValesSinImpresos_DR("importeVale")
            End If
            If Not IsDBNull(TablaValesSinImpresos_DR("importeDisponible")) Then
                importeDisponible = TablaValesSinImpresos_DR("importeDisponible")
            End If
            ' When gc_blnSumarImporteDisponible is set, Vales.importe holds importeVale plus
            ' importeDisponible, for example 75 + 30 = 105. Otherwise it holds just 75.
            If gc_blnSumarImporteDisponible Then importeAplicado += importeDisponible

            Dim queryValesUpdate As String = ""
            queryValesUpdate = "importe = '" & importeAplicado & "'"
            queryValesUpdate = queryValesUpdate & ", importeDisponible = '" & importeDisponible & "'"
            ' A missing consumption date or time is written as 0.
            queryValesUpdate = queryValesUpdate & ", fechaUltimoConsumo = '" & IIf(IsDBNull(TablaValesSinImpresos_DR("fechaConsumo")), 0, TablaValesSinImpresos_DR("fechaConsumo")) & "'"
            queryValesUpdate = queryValesUpdate & ", horaUltimoConsumo = '" & IIf(IsDBNull(TablaValesSinImpresos_DR("horaConsumo")), 0, TablaValesSinImpresos_DR("horaConsumo")) & "'"

            datos.Update_BD_Local(TablaVales, queryValesUpdate, "", False, "WHERE numvale  = " & numVale, True, "", "", "", 0)

        End If
        TablaValesSinImpresos_DR.Close()

    End Sub

    ''' <summary>
    ''' Returns the importeVale of the first matching ValesDescuento row, or 0 when there is no row
    ''' or the value is null. restoImporteVale divides by this result only after checking that it is
    ''' above 0.
    ''' </summary>
    Private Function importeTotalVale(ByVal numVale As Long) As Double
        Dim ImporteValeActivo As Double = 0

        Dim TablaVales As String = "Vales"
        Dim TablaValesDescuento As String = "ValesDescuento"

        Dim querySelect As String = "select * FROM " & TablaValesDescuento & " " &
                                    "WHERE numValeAsociado = " & numVale
        Dim TablaValesSinImpresos_DR As DataTableReader = datos.ConsultaBD_DataTableReader(querySelect)
        If TablaValesSinImpresos_DR.Read Then
            If Not IsDBNull(TablaValesSinImpresos_DR("importeVale")) Then
                ImporteValeActivo = TablaValesSinImpresos_DR("importeVale")
            End If
        End If
        TablaValesSinImpresos_DR.Close()

        Return ImporteValeActivo

    End Function

    ''' <summary>
    ''' Adds a ValesDescuento row that links the voucher to the invoice number, or to the receipt
    ''' number when esBoleta is set. The row is stamped with the current date and time as short
    ''' strings, which disminuyoEnVales later copies to Vales.
    ''' </summary>
    Public Sub GraboFacturaConsumidaEnValesDescuento(ByVal valeAplicado As Long, ByVal NumeroFacturaReal As Long, ByVal importeVale As Double, ByVal esBoleta As Boolean)
        Dim queryValesDescuentoInsertFacturaconsumida As String = "numFacturaAplicada = '" & NumeroFacturaReal & "'"

        If esBoleta Then
            queryValesDescuentoInsertFacturaconsumida = "numBoletaAplicada = '" & NumeroFacturaReal & "'"
        End If

        queryValesDescuentoInsertFacturaconsumida = queryValesDescuentoInsertFacturaconsumida & ", numValeAsociado = '" & valeAplicado & "'"
        queryValesDescuentoInsertFacturaconsumida = queryValesDescuentoInsertFacturaconsumida & ", fechaConsumo = '" & Date.Now.ToShortDateString & "'"
        queryValesDescuentoInsertFacturaconsumida = queryValesDescuentoInsertFacturaconsumida & ", horaConsumo = '" & Date.Now.ToShortTimeString & "'"

        datos.Insert_BD_Local("ValesDescuento", queryValesDescuentoInsertFacturaconsumida, gc_strClave, gc_strProveedor, "")
    End Sub

    ''' <summary>
    ''' Sets numFacturaAplicada, or numBoletaAplicada for a receipt, on the voucher's ValesDescuento
    ''' rows. Unlike the update in restoImporteVale, the filter names only numValeAsociado, so it is
    ''' not limited to one row.
    ''' </summary>
    Public Sub GraboFacturaAplicadaEnValesDescuento(ByVal valeAplicado As Long, ByVal NumeroFacturaReal As Long, ByVal esBoleta As Boolean)
        Dim queryValesDescuentoInsertFacturaAplicada As String = "UPDATE `ValesDescuento` SET numFacturaAplicada='" & NumeroFacturaReal & "'"
        If esBoleta Then
            queryValesDescuentoInsertFacturaAplicada = "UPDATE `ValesDescuento` SET numBoletaAplicada='" & NumeroFacturaReal & "'"
        End If

        datos.Update_BD_Local("ValesDescuento", queryValesDescuentoInsertFacturaAplicada, gc_strClave, gc_strProveedor, "WHERE numValeAsociado=" & valeAplicado, True, "", "", "", 0)

    End Sub

    Public Sub AñadoValeEnDatosImpresion(ByVal valeAplicado As Long)
        Dim num As Integer = 0
        Dim lectorDR As DataTableReader = datos.ConsultaBD_DataTableReader("SELECT NumValeItem from ValesItemSinImpreso ORDER BY NumValeItem DESC")
        ' The next item number comes from the highest number read plus 1. An empty table gives 0.
        If lectorDR.Read Then
            num = lectorDR("NumValeItem") + 1
        End If
        lectorDR.Close()

        Dim NumValeItem As String = "NumValeItem = '" & num & "'"
        NumValeItem = NumValeItem & ", numvale = '" & valeAplicado & "'"

        datos.Insert_BD_Local("ValesItemSinImpreso", NumValeItem, gc_strClave, gc_strProveedor, "")
    End Sub

    ''' <summary>
    ''' Removes every row of ValesItemSinImpreso, so the next call to AñadoValeEnDatosImpresion
    ''' starts numbering again at 0.
    ''' </summary>
    Public Sub BorrarValeEnDatosImpresion()
        Dim strSQL As String = "DELETE from ValesItemSinImpreso"
        datos.GrabacionBD(strSQL)
    End Sub

    ''' <summary>
    ''' Editing the voucher number hides the warning label for a missing number.
    ''' </summary>
    Private Sub txtnumVale_TextChanged(sender As Object, e As EventArgs) Handles txtnumVale.TextChanged
        lblFaltaNumero.Visible = False
    End Sub

End Class
