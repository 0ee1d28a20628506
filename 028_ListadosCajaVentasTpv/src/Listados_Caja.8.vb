' Builds the text of cash listings from sales grouped by tax rate, with each query shaped by the
' shared filters StartDate, EndDate, SeriesFilter, CashClosureId and CashRegisterFilter. The two
' sales methods add each group to the shared running total CashIncome and subtract any return
' amount found through DbLookups. They also add per-payment-method amounts to the shared
' AdditionalConcepts dictionary. This file never resets CashIncome or AdditionalConcepts, so their
' final values depend on which of these methods run and how often. The tax summary method reads
' Escandallo directly and changes no shared state.
Imports System.Data.OleDb
Imports Utilidades
Imports CajaData



Partial Public Class Listados_Caja


    ''' <summary>
    ''' Returns one total line for CashIncome, built after every tax-rate group of the totals query
    ''' has been added to it. Along the way it fills AdditionalConcepts per payment method.
    ''' </summary>
    Public Function ObtenerVentasTotalizado() As String
        Dim VentasImpuestos As String = ""
        Dim ConsultaBD As OleDbDataReader
        Dim textorecuperado As String = ""
        Dim importeivas As Double
        Dim tasaimpuesto As Integer = 1000
        Dim detallefactura As Integer
        Dim BonoEntradas As Boolean = False
        Dim Impuestonormal As Double = 0
        ' The resource text supplies the start of the query. It must open the parenthesis that the
        ' final ") group by Tasaimp" closes, and it must end just before the start-date literal,
        ' which is wrapped in # as a date delimiter.
        VentasImpuestos = My.Resources.Listados.Totalestasu & Format(StartDate, DateFormat) & "# and Fecha<=#" & Format(EndDate, DateFormat) & "#" & "" & IIf(SeriesFilter > -1, " and Forpago='Caja" & SeriesFilter & "'", "")
        If CashClosureId > -1 Then
            VentasImpuestos = VentasImpuestos & " and Cuenta=" & CashClosureId
        End If
        ' Single quotes in the register filter are doubled to keep the SQL literal intact. Rows
        ' match either the bare register code or the code followed by "xx".
        If CashRegisterFilter <> "" Then VentasImpuestos = VentasImpuestos + " and (Serietpv='" & Replace(CashRegisterFilter, "'", "''") & "xx' or Serietpv='" & Replace(CashRegisterFilter, "'", "''") & "')"
        VentasImpuestos += ") group by Tasaimp"


        ConsultaBD = Database.ConsultaBD(VentasImpuestos)
        Try
        Do While ConsultaBD.Read
            ' With tax included the group's "base" column is used, otherwise "importeventas". The
            ' same choice is made again below for the payment-method amount.
            If impuestoincluido Then

                ' Either flag picks the plain tax label instead of the tax-included label.
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), IIf(FacturasPeruChile Or Doblenumeracion, My.Resources.Listados.Impuestos, My.Resources.Listados.Impuestosincl), ConsultaBD("base"), LineWidth, False) & vbCrLf

                CashIncome = CashIncome + ConsultaBD("base")

            Else
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), IIf(FacturasPeruChile Or Doblenumeracion, My.Resources.Listados.Impuestos, My.Resources.Listados.Impuestosincl), ConsultaBD("importeventas"), LineWidth, False) & vbCrLf

                CashIncome = CashIncome + ConsultaBD("importeventas")


            End If
            Dim desumaiva As Double = 0
            ' When a return amount exists for this group's Num_ventas, it is listed as a negative
            ' line and taken off CashIncome.
            If (DbLookups.TryGetAmount(Database, ConsultaBD("Num_ventas"), desumaiva, False)) Then
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), My.Resources.Listados.devoluciontasa, -desumaiva, LineWidth, False) & vbCrLf
                CashIncome -= desumaiva

            End If
            tasaimpuesto = ConsultaBD("formapago")
            ' Payment method 3 is broken down again from Escandallo, using this group's Tasaimp
            ' value as the serietpv. Each method's summed importeprod is added under the raw
            ' formapago value as key.
            If ConsultaBD("formapago") = 3 Then

                Dim consultafp As OleDbDataReader
                consultafp = Database.ConsultaBD("Select formapago,sum(importeprod) from Escandallo where serietpv='" & ConsultaBD("Tasaimp") & "' group by formapago")

                Do While consultafp.Read
                    If Not AdditionalConcepts.Keys.Contains(consultafp("formapago")) Then
                        AdditionalConcepts.Add(consultafp("formapago"), consultafp("sum(importeprod)"))
                    Else
                        AdditionalConcepts(consultafp("formapago")) = AdditionalConcepts(consultafp("formapago")) + consultafp("sum(importeprod)")
                    End If

                Loop
                consultafp.Close()
            ElseIf ConsultaBD("importedevolucion") > 0 Then

                ' Example: base 100, descuecta 10 and importerecibido 30 give importefra 60.
                ' Discount and received amounts are subtracted only when present and positive.
                Dim importefra As Double

                If impuestoincluido Then
                    importefra = ConsultaBD("base")

                Else
                    importefra = ConsultaBD("importeventas")

                End If

                ' Any error here, such as a missing column, is ignored, and importefra keeps
                ' whatever has been subtracted so far.
                Try
                    If Not IsDBNull(ConsultaBD("descuecta")) AndAlso ConsultaBD("descuecta") > 0 Then importefra = importefra - ConsultaBD("descuecta")
                    Dim ImporteRecibidoEntrada As Double = 0
                    If Not IsDBNull(ConsultaBD("importerecibido")) Then
                        ImporteRecibidoEntrada = ConsultaBD("importerecibido")
                    End If
                    If ImporteRecibidoEntrada > 0 Then
                        importefra = importefra - ImporteRecibidoEntrada

                    End If
                Catch ex As Exception
                End Try
                ' The dictionary key comes from the payment-method lookup, not from the raw
                ' formapago number used in the method-3 branch.
                Dim clavedic As String = DbLookups.GetValueOrEmpty(Database, ConsultaBD("formapago"))


                ' Only the first time a key appears, the cestatmp deliveries with pref -2 for this
                ' payment method in the date range are added. With 60 above and a cestatmp sum of
                ' 5, the entry starts at 65. Later groups with the same key add only their own
                ' importefra.
                If Not AdditionalConcepts.Keys.Contains(clavedic) Then

                    Dim sqlimportesenB As String = "Select sum(importedevolucion) as entregabs from cestatmp where pref=" & -2 & " and formapago=" & ConsultaBD("formapago") & " and Fecha_venta>=#" & Format(StartDate, DateFormat) & "# and Fecha_venta<=#" & Format(EndDate, DateFormat) & "#"
                    Dim Conimportesenb As OleDbDataReader = Database.ConsultaBD(sqlimportesenB)
                    importeivas = 0
                    While Conimportesenb.Read
                        importeivas = If(IsDBNull(Conimportesenb("entregabs")), 0, Conimportesenb("entregabs")) + importeivas
                    End While
                    Conimportesenb.Close()

                    importefra += importeivas

                    AdditionalConcepts.Add(clavedic, importefra)
                Else
                    AdditionalConcepts(clavedic) = AdditionalConcepts(clavedic) + importefra

                End If

            End If
        Loop

        Finally
            ' The reader is closed even if a row fails to convert or a nested query throws.
            ConsultaBD.Close()
        End Try

        ' The per-rate lines built in the loop are replaced here, so the caller receives only the
        ' total line.
        textorecuperado = TextoDetalle("", My.Resources.Listados.totalimpuestos, CashIncome, LineWidth, False)


        Return textorecuperado
    End Function

    ''' <summary>
    ''' Lists unserved Escandallo lines grouped by tax rate, highest rate first, with one line per
    ''' rate showing the summed importe and a tax amount.
    ''' </summary>
    Public Function Obtenertotalesimpuestos() As String
        Dim textorecuperado As String = ""
        Dim consulta As String = ""
        consulta = "select tasaimp,sum(importe),sum(cantidad)  from Escandallo where (Servido='N' and Fecha_venta>=#" & Format(StartDate, DateFormat) & "# and Fecha_venta<=#" & Format(EndDate, DateFormat) & "#"
        If CashClosureId > -1 Then
            consulta = consulta & " and Cuenta=" & CashClosureId

        End If
        consulta = consulta + ") group by tasaimp order by tasaimp desc"
        Dim consultadatos As OleDbDataReader = Database.ConsultaBD(consulta)
        Dim tasaimp As Integer
        Dim cadenatasa As String
        Dim baseimp As Double
        Dim importeimp As Double
        Do While consultadatos.Read
            tasaimp = consultadatos("tasaimp")
            ' Str puts a leading space before non-negative numbers, so rate 21 is shown as " 21".
            cadenatasa = Str(tasaimp)
            baseimp = consultadatos("sum(importe)")
            importeimp = consultadatos("sum(cantidad)")
            ' Without tax included the shown amount becomes base plus tax. For example, importe
            ' 100 and cantidad 21 give 121. With tax included, only sum(cantidad) is shown.
            If Not impuestoincluido Then
                importeimp += baseimp
            End If
            textorecuperado += TextoDetalle(cadenatasa, consultadatos("sum(importe)"), importeimp, LineWidth, False) & vbCrLf

        Loop
        consultadatos.Close()
        Return textorecuperado
    End Function


    ''' <summary>
    ''' Same accumulation as ObtenerVentasTotalizado, but the query comes from the Ventasbol
    ''' resource and filters on Fecha_venta. It also returns the per-rate lines rather than a single
    ''' total.
    ''' </summary>
    Public Function ObtenerVentasBoletas() As String
        Dim VentasImpuestos As String = ""
        Dim ConsultaBD As OleDbDataReader
        Dim textorecuperado As String = ""

        VentasImpuestos = My.Resources.Listados.Ventasbol & Format(StartDate, DateFormat) & "# and Fecha_venta<=#" & Format(EndDate, DateFormat) & "#" & "" & IIf(SeriesFilter > -1, " and Forpago='Caja" & SeriesFilter & "'", "")
        If CashClosureId > -1 Then
            ' With a closure and a series filter selected, seriecli must also equal "Caja" followed by SeriesFilter.
            VentasImpuestos = VentasImpuestos & " and Cuenta=" & CashClosureId & IIf(SeriesFilter > -1, " and seriecli='Caja" & SeriesFilter & "'", "")
        End If
        If CashRegisterFilter <> "" Then VentasImpuestos = VentasImpuestos + " and (Serietpv='" & Replace(CashRegisterFilter, "'", "''") & "xx' or Serietpv='" & Replace(CashRegisterFilter, "'", "''") & "')"

        VentasImpuestos += ") group by Tasaimp"


        ConsultaBD = Database.ConsultaBD(VentasImpuestos)
        Try
        Do While ConsultaBD.Read
            If impuestoincluido Then

                ' Only FacturasPeruChile chooses the plain tax label here. Doblenumeracion is not
                ' checked.
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), IIf(FacturasPeruChile, My.Resources.Listados.Impuestos, My.Resources.Listados.Impuestosincl), ConsultaBD("base"), LineWidth, False) & vbCrLf
                CashIncome = CashIncome + ConsultaBD("base")

            Else
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), IIf(FacturasPeruChile, My.Resources.Listados.Impuestos, My.Resources.Listados.Impuestosincl), ConsultaBD("importeventas"), LineWidth, False) & vbCrLf
                CashIncome = CashIncome + ConsultaBD("importeventas")
            End If
            Dim desumaiva As Double = 0
            If (DbLookups.TryGetAmount(Database, ConsultaBD("Num_ventas"), desumaiva, False)) Then
                textorecuperado += TextoDetalle(ConsultaBD("Tasaimp"), My.Resources.Listados.devoluciontasa, -desumaiva, LineWidth, False) & vbCrLf
                CashIncome -= desumaiva

            End If
            If ConsultaBD("formapago") = 3 Then

                Dim consultafp As OleDbDataReader
                consultafp = Database.ConsultaBD("Select formapago,sum(importeprod) from Escandallo where serietpv='" & ConsultaBD("Tasaimp") & "' group by formapago")

                Do While consultafp.Read
                    If Not AdditionalConcepts.Keys.Contains(consultafp("formapago")) Then
                        AdditionalConcepts.Add(consultafp("formapago"), consultafp("sum(importeprod)"))
                    Else
                        AdditionalConcepts(consultafp("formapago")) = AdditionalConcepts(consultafp("formapago")) + consultafp("sum(importeprod)")
                    End If

                Loop
                consultafp.Close()
            ElseIf ConsultaBD("importedevolucion") > 0 Then

                Dim importefra As Double

                If impuestoincluido Then
                    importefra = ConsultaBD("base")

                Else
                    importefra = ConsultaBD("importeventas")

                End If

                Try
                    If Not IsDBNull(ConsultaBD("descuecta")) AndAlso ConsultaBD("descuecta") > 0 Then importefra = importefra - ConsultaBD("descuecta")
                    Dim ImporteRecibidoEntrada As Double = 0
                    If Not IsDBNull(ConsultaBD("importerecibido")) Then
                        ImporteRecibidoEntrada = ConsultaBD("importerecibido")
                    End If
                    If ImporteRecibidoEntrada > 0 Then
                        importefra = importefra - ImporteRecibidoEntrada

                    End If
                Catch ex As Exception
                End Try

                Dim clavedic As String = DbLookups.GetValueOrEmpty(Database, ConsultaBD("formapago"))


                ' Unlike the totals method, a new key starts with importefra alone, and no
                ' cestatmp deliveries are added.
                If Not AdditionalConcepts.Keys.Contains(clavedic) Then
                    AdditionalConcepts.Add(clavedic, importefra)
                Else
                    AdditionalConcepts(clavedic) = AdditionalConcepts(clavedic) + importefra

                End If

            End If

        Loop

        Finally
            ConsultaBD.Close()
        End Try

        ' The returned text holds one line per tax rate, plus a negative line for each rate with a
        ' return amount. The running total is left in CashIncome.
        Return textorecuperado
    End Function


End Class
