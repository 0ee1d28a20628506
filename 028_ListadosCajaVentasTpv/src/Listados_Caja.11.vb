' Builds a ticket-style text report of the cash for the period from StartDate to EndDate and
' stores it in Notes. The report method runs several OleDb queries through Database.ConsultaBD.
' Each query is narrowed by SeriesFilter, CashClosureId and CashRegisterFilter when they are set.
' Row amounts are printed one per line and accumulated into a running total. Amounts are also
' summed per key in a dictionary, which is printed after the total and followed by a final balance
' and the product lines. The queries run in sequence, and each one reuses the reader2 variable.
Imports System.Data.OleDb
Imports Utilidades
Imports CajaData

Partial Public Class Listados_Caja


    ''' <summary>
    ''' Builds the whole report text in memory and returns nothing; the only output is the
    ''' assignment to Notes at the end. It reads the class members StartDate, EndDate, SeriesFilter,
    ''' CashClosureId, CashRegisterFilter, LineWidth, DateFormat and impuestoincluido.
    ''' </summary>
    Sub CrearListadoCajaDiariaGeneralFormatoTicket_PrintDirecto()
        Dim cadenaMostrar As String = ""
        ' Per-key sums, printed one line per key after the rule line. A key that is already
        ' present has the new amount added to its value, so repeated keys build a sum instead of
        ' adding a second entry.
        Dim dicOperacionCliente As New Dictionary(Of String, Double)
        ' Running total of the printed rows. The first and third queries add to it, and the
        ' collected amounts and the second query subtract from it. The two aggregate queries add
        ' to it as well.
        Dim total As Double = 0


        cadenaMostrar = HeaderText & StringTable.DecodeString(73421)


        cadenaMostrar = cadenaMostrar & espacio & StringTable.DecodeString(73421)
        cadenaMostrar = cadenaMostrar & StringTable.DecodeString(73421)

        cadenaMostrar = cadenaMostrar + TextoCentro(StringTable.DecodeString(71818), LineWidth) + StringTable.DecodeString(73421)
        ' Centred line that shows the period, using StartDate and EndDate formatted as short
        ' dates.
        cadenaMostrar = cadenaMostrar + TextoCentro(StringTable.DecodeString(78466) + StartDate.ToShortDateString + StringTable.DecodeString(78479) + EndDate.ToShortDateString, LineWidth) + StringTable.DecodeString(73421)
        cadenaMostrar = cadenaMostrar + StringTable.DecodeString(73421)

        Dim cadena As String = StringTable.DecodeString(78957)
        ' Pads until the text plus the suffix reaches the LineWidth length; a start already
        ' that long gets no padding.
        While cadena.Length < LineWidth - StringTable.DecodeString(79000).Length
            cadena &= StringTable.DecodeString(4295)
        End While
        cadena &= StringTable.DecodeString(79000)
        cadenaMostrar = cadenaMostrar & cadena & StringTable.DecodeString(73421)

        Dim TotalEntregas As Double = 0
        Dim pendiente_acumulado_desde_hasta As Double = 0
        Dim pendienteAcumuladoAnteriores As Double = 0
        Dim cadenaSql As String = ""

        ' First row query over the date range. A SeriesFilter of -1 or lower means no series
        ' condition is appended.
        cadenaSql = StringTable.DecodeString(79021) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        ' A closure id of -1 means no closure condition; when one is given, the condition uses
        ' both the closure id and SeriesFilter.
        If CashClosureId > -1 Then
            cadenaSql = cadenaSql & StringTable.DecodeString(65885) & CStr(CashClosureId) & StringTable.DecodeString(65954) & CStr(SeriesFilter) & StringTable.DecodeString(1098)
        End If

        ' An empty CashRegisterFilter leaves the query unfiltered by register.
        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(66023) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If
        cadenaSql = cadenaSql & StringTable.DecodeString(66096)

        Dim reader2 As OleDbDataReader = Database.ConsultaBD(cadenaSql)
        Dim cadenaMostrar_auxiliar As String
        Dim lineas_producto As String
        Dim guion As String
        Dim B1 As Double
        Dim cobrado As Double
        Dim base As Double
        Dim codigo As String
        Dim base_dev As Double
        While reader2.Read = True
            ' Prints one detail line per row, using the row id, a fixed label and the row amount,
            ' and adds that amount to the total.
            cadenaMostrar = cadenaMostrar + TextoDetalle(CStr(reader2(StringTable.DecodeString(8320))), StringTable.DecodeString(66438), (reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)
            total = total + (reader2(StringTable.DecodeString(37752)))
            cobrado = 0

            ' When a collected amount exists for the row, it is printed as a negative line and
            ' taken off the total. For example, a row of 100 with 40 collected prints +100 and
            ' -40, and the total rises by 60.
            If DbLookups.TryGetAmount(Database, CLng(reader2(StringTable.DecodeString(7899))), cobrado, False) Then
                cadenaMostrar = cadenaMostrar + TextoDetalle(CStr(reader2(StringTable.DecodeString(8320))), StringTable.DecodeString(66468), -cobrado, LineWidth, False) + StringTable.DecodeString(73421)
                total = total - cobrado

            End If

            ' Rows whose column equals 3 are broken down by a detail query on the row id, and each
            ' detail amount is summed under its own key. Other rows reach the dictionary only when
            ' a second column is above zero.
            If reader2(StringTable.DecodeString(8083)) = 3 Then
                Dim readerdetalle As OleDbDataReader = Database.ConsultaBD(StringTable.DecodeString(66479) & reader2(StringTable.DecodeString(8320)))
                While readerdetalle.Read
                    ' Keys and amounts come from the reader as Object and are converted implicitly
                    ' when they are compared or added.
                    If Not dicOperacionCliente.Keys.Contains(readerdetalle(StringTable.DecodeString(66934))) Then
                        dicOperacionCliente.Add(readerdetalle(StringTable.DecodeString(66934)), readerdetalle(StringTable.DecodeString(5958)))
                    Else
                        dicOperacionCliente(readerdetalle(StringTable.DecodeString(66934))) = dicOperacionCliente(readerdetalle(StringTable.DecodeString(66934))) + readerdetalle(StringTable.DecodeString(5958))
                    End If
                End While
            ElseIf reader2(StringTable.DecodeString(66959)) > 0 Then
                ' The base starts from the row's base column. Two deductions are then taken off
                ' it, but only when each is positive. For example, a base of 200 with deductions
                ' of 20 and 30 leaves 150.
                base = reader2(StringTable.DecodeString(79759))

                ' Any exception while deducting leaves base at the value it had reached. The row
                ' is still summed afterwards.
                Try
                    If reader2(StringTable.DecodeString(66968)) > 0 Then base -= reader2(StringTable.DecodeString(66968))

                    base_dev = 0
                    ' A null in the second deduction column counts as 0.
                    If Not IsDBNull(reader2(StringTable.DecodeString(21614))) Then
                        base_dev = reader2(StringTable.DecodeString(21614))
                    End If
                    If base_dev > 0 Then
                        base -= base_dev
                    End If

                Catch ex As Exception

                End Try
                ' The dictionary key is the string returned by the lookup for the row's code
                ' column.
                codigo = DbLookups.GetValueOrEmpty(Database, CLng(reader2(StringTable.DecodeString(8083))))
                If Not dicOperacionCliente.Keys.Contains(codigo) Then
                    dicOperacionCliente.Add(codigo, base)

                Else
                    dicOperacionCliente(codigo) += base
                End If
            End If


        End While

        ' Second row query, with the same kinds of filters. Its rows are printed with their
        ' amounts negated and are subtracted from the total.
        cadenaSql = StringTable.DecodeString(79786) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(67535) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        If CashClosureId > -1 Then
            cadenaSql = cadenaSql & StringTable.DecodeString(67602) & CStr(CashClosureId) & StringTable.DecodeString(67667) & CStr(SeriesFilter) & StringTable.DecodeString(1098)
        End If

        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(67732) & CashRegisterFilter & StringTable.DecodeString(67801) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If
        cadenaSql = cadenaSql & StringTable.DecodeString(67870)

        reader2 = Database.ConsultaBD(cadenaSql)
        Dim fact As String
        While reader2.Read = True
            cadenaMostrar = cadenaMostrar + TextoDetalle(CStr(reader2(StringTable.DecodeString(8320))), StringTable.DecodeString(68062), -(reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)
            total = total - reader2(StringTable.DecodeString(37752))

            ' Only keys not yet in the dictionary are written in this loop. Rows whose key already
            ' exists change only the total.
            If reader2(StringTable.DecodeString(66959)) > 0 Then
                fact = DbLookups.GetValueOrEmpty(Database, CLng(reader2(StringTable.DecodeString(8083))))
                If Not dicOperacionCliente.Keys.Contains(fact) Then

                    ' impuestoincluido chooses whether the extra column is combined with the row
                    ' amount.
                    If impuestoincluido Then
                        dicOperacionCliente.Add(fact, reader2(StringTable.DecodeString(37752)))
                    Else
                        dicOperacionCliente.Add(fact, reader2(StringTable.DecodeString(37752)) + reader2(StringTable.DecodeString(66449)))
                    End If
                    If impuestoincluido Then
                        dicOperacionCliente(fact) = dicOperacionCliente(fact) - reader2(StringTable.DecodeString(37752))
                    Else
                        dicOperacionCliente(fact) = dicOperacionCliente(fact) - reader2(StringTable.DecodeString(37752)) + reader2(StringTable.DecodeString(66449))
                    End If

                End If

            End If


        End While

        ' Third row query. Its rows are added to the total like those of the first query, but with
        ' no collected-amount deduction.
        cadenaSql = StringTable.DecodeString(68090) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        If CashClosureId > -1 Then
            cadenaSql = cadenaSql & StringTable.DecodeString(68564) & CStr(CashClosureId) & StringTable.DecodeString(68625) & CStr(SeriesFilter) & StringTable.DecodeString(1098)
        End If

        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(68686) & CashRegisterFilter & StringTable.DecodeString(68753) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If
        cadenaSql = cadenaSql & StringTable.DecodeString(68820)

        reader2 = Database.ConsultaBD(cadenaSql)
        While reader2.Read = True

            cadenaMostrar = cadenaMostrar + TextoDetalle(CStr(reader2(StringTable.DecodeString(8320))), StringTable.DecodeString(68899), (reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)

            total = total + (reader2(StringTable.DecodeString(37752)))


            ' Same breakdown as in the first loop, except that the detail key is converted
            ' explicitly with CStr.
            If reader2(StringTable.DecodeString(8083)) = 3 Then
                Dim readerdetalle As OleDbDataReader = Database.ConsultaBD(StringTable.DecodeString(66479) & reader2(StringTable.DecodeString(8320)))
                While readerdetalle.Read
                    Dim clave As String = CStr(readerdetalle(StringTable.DecodeString(66934)))
                    If Not dicOperacionCliente.Keys.Contains(clave) Then
                        dicOperacionCliente.Add(clave, readerdetalle(StringTable.DecodeString(5958)))
                    Else
                        dicOperacionCliente(clave) = dicOperacionCliente(clave) + readerdetalle(StringTable.DecodeString(5958))
                    End If
                End While
            ElseIf reader2(StringTable.DecodeString(66959)) > 0 Then
                ' Rows without the breakdown add their plain amount under the looked-up key.
                codigo = DbLookups.GetValueOrEmpty(Database, CLng(reader2(StringTable.DecodeString(8083))))
                If Not dicOperacionCliente.Keys.Contains(codigo) Then
                    dicOperacionCliente.Add(codigo, reader2(StringTable.DecodeString(37752)))

                Else
                    dicOperacionCliente(codigo) = dicOperacionCliente(codigo) + reader2(StringTable.DecodeString(37752))
                End If
            End If

        End While

        ' Holds the first aggregate line so it can be printed a second time under the rule line.
        ' It stays empty when the aggregate is null or no row is returned.
        cadenaMostrar_auxiliar = ""

        ' Aggregate query that is filtered by date range, series and register but not by closure.
        ' Only its first row is read.
        cadenaSql = StringTable.DecodeString(68922) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If

        reader2 = Database.ConsultaBD(cadenaSql)
        If reader2.Read = True Then

            If Not IsDBNull(reader2(StringTable.DecodeString(37752))) Then
                cadenaMostrar = cadenaMostrar + TextoDetalle("0", StringTable.DecodeString(80344), IIf(IsDBNull(reader2(StringTable.DecodeString(37752))), 0, reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)
                ' The line is built a second time so the copy can be appended after the rule line.
                ' The text is identical to the line added just above.
                cadenaMostrar_auxiliar = TextoDetalle("0", StringTable.DecodeString(80344), IIf(IsDBNull(reader2(StringTable.DecodeString(37752))), 0, reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)
                total = total + IIf(IsDBNull(reader2(StringTable.DecodeString(37752))), 0, reader2(StringTable.DecodeString(37752)))
            End If
        End If

        ' Second aggregate, with the same filters. A null result adds nothing to the total.
        cadenaSql = StringTable.DecodeString(69205) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If

        reader2 = Database.ConsultaBD(cadenaSql)
        If reader2.Read = True Then

            If Not IsDBNull(reader2(StringTable.DecodeString(37752))) Then
                cadenaMostrar = cadenaMostrar + TextoDetalle("0", StringTable.DecodeString(78717), IIf(IsDBNull(reader2(StringTable.DecodeString(37752))), 0, reader2(StringTable.DecodeString(37752))), LineWidth, False) + StringTable.DecodeString(73421)
                total = total + IIf(IsDBNull(reader2(StringTable.DecodeString(37752))), 0, reader2(StringTable.DecodeString(37752)))
            End If
        End If


        ' The value for key 80438 is read only when the period is a single day, and it stays 0
        ' otherwise. This query always includes CashRegisterFilter, even when that filter is
        ' empty.
        If StartDate = EndDate Then
            cadenaSql = StringTable.DecodeString(5224) & Format(StartDate, DateFormat) &
                StringTable.DecodeString(80365) & CashRegisterFilter & StringTable.DecodeString(1098)
            reader2 = Database.ConsultaBD(cadenaSql)
            If reader2.Read = True Then
                TotalEntregas = reader2(StringTable.DecodeString(5958))
            End If

        End If

        ' The earlier pending amount is also read only for a single day. A null result becomes 0.
        If StartDate = EndDate Then
            cadenaSql = StringTable.DecodeString(71985) & Format(StartDate, DateFormat) & StringTable.DecodeString(7637)
            If CashRegisterFilter <> "" Then
                cadenaSql = cadenaSql & StringTable.DecodeString(69762) & CashRegisterFilter & StringTable.DecodeString(1098)
            End If
            reader2 = Database.ConsultaBD(cadenaSql)
            If reader2.Read = True Then
                pendienteAcumuladoAnteriores = IIf(IsDBNull(reader2(StringTable.DecodeString(62499))), 0, reader2(StringTable.DecodeString(62499)))
            End If
        End If

        ' The pending amount within the range is read for any period, and a null result becomes 0.
        cadenaSql = StringTable.DecodeString(72104) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(72229) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If
        reader2 = Database.ConsultaBD(cadenaSql)
        If reader2.Read = True Then
            pendiente_acumulado_desde_hasta = CDbl(IIf(IsDBNull(reader2(StringTable.DecodeString(62499))), 0, reader2(StringTable.DecodeString(62499))))
        End If

        ' Starts the product block with a fixed heading string. Rows from the query below are
        ' appended to it.
        lineas_producto = StringTable.DecodeString(78415)

        cadenaSql = StringTable.DecodeString(70165) & Format(StartDate, DateFormat) &
            StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(70268) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then
            cadenaSql = cadenaSql & StringTable.DecodeString(22991) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If

        reader2 = Database.ConsultaBD(cadenaSql)
        ' Product lines are joined with a bare carriage return and wrapped at the LineWidth
        ' length at the end.
        While reader2.Read
            lineas_producto = lineas_producto & reader2(StringTable.DecodeString(31867)) & StringTable.DecodeString(70331) & reader2(StringTable.DecodeString(70338)) & ControlChars.Cr
        End While

        ' Dictionary.Add throws if a key already exists, so none of these three keys may already
        ' have been collected above. The two pending amounts are stored negated.
        dicOperacionCliente.Add(StringTable.DecodeString(80438), TotalEntregas)
        dicOperacionCliente.Add(StringTable.DecodeString(71723), -pendienteAcumuladoAnteriores)
        dicOperacionCliente.Add(StringTable.DecodeString(71710), -pendiente_acumulado_desde_hasta)

        Dim nombre_caja As String
        Dim importe_deuda_banco As Double
        Dim forma_pagob As String
        ' Only a closure id above -1 triggers this lookup. Null columns fall back to 0 and to an
        ' empty string.
        If CashClosureId > -1 Then
            cadenaSql = StringTable.DecodeString(70887) & CStr(CashClosureId)
            reader2 = Database.ConsultaBD(cadenaSql)
            If reader2.Read = True Then
                nombre_caja = CStr(reader2(StringTable.DecodeString(1899)))
                importe_deuda_banco = CDbl(IIf(IsDBNull(reader2(StringTable.DecodeString(71363))), 0, reader2(StringTable.DecodeString(71363))))
                forma_pagob = CStr(IIf(IsDBNull(reader2(StringTable.DecodeString(23030))), "", reader2(StringTable.DecodeString(23030))))
            End If
        End If

        ' A right-aligned line printed just before the grand total.
        cadenaMostrar = cadenaMostrar + textoDerecha(StringTable.DecodeString(80459), LineWidth) + StringTable.DecodeString(73421)
        ' Prints the running total accumulated from all the row and aggregate queries.
        cadenaMostrar = cadenaMostrar + TextoDetalle("0", StringTable.DecodeString(80480), total, LineWidth, False) + StringTable.DecodeString(73421)

        guion = ""
        ' The loop runs from 0 to LineWidth inclusive, so the rule is LineWidth + 1 pieces
        ' long.
        For i As Integer = 0 To LineWidth
            guion = guion & StringTable.DecodeString(80499)
        Next
        cadenaMostrar = cadenaMostrar & guion & StringTable.DecodeString(73421)

        ' Repeats the first aggregate line, which is empty when that aggregate was null.
        cadenaMostrar = cadenaMostrar & cadenaMostrar_auxiliar

        ' Prints one line per dictionary entry, including the three entries added last.
        For Each par As KeyValuePair(Of String, Double) In dicOperacionCliente
            cadenaMostrar = cadenaMostrar + TextoDetalle("0", par.Key, par.Value, LineWidth, False) + StringTable.DecodeString(73421)
        Next

        ' Final balance. For example, a total of 500, a value of 50 for key 80438, 30 earlier
        ' pending and 20 pending in range gives 500 + 50 - 30 - 20 = 500.
        B1 = total + TotalEntregas - pendienteAcumuladoAnteriores - pendiente_acumulado_desde_hasta
        cadenaMostrar = cadenaMostrar + textoDerecha(StringTable.DecodeString(80459), LineWidth) + StringTable.DecodeString(73421)

        cadenaMostrar = cadenaMostrar + TextoDetalle("0", StringTable.DecodeString(32499), B1, LineWidth, False) + StringTable.DecodeString(73421)

        cadenaMostrar = cadenaMostrar + StringTable.DecodeString(73421)

        cadenaMostrar = cadenaMostrar + CortarTextoLargo(LineWidth, lineas_producto) + StringTable.DecodeString(73421)

        ' The assembled text is kept in Notes.
        Notes = cadenaMostrar
    End Sub


End Class
