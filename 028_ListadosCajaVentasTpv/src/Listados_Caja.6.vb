Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Caja


    ''' <summary>
    ''' Builds the daily cash listing in ticket format by filling a DataTable from five source
    ''' queries, inserting those rows into the report connection, then writing a header record, a
    ''' text block, optional closure data and optional label lines through ReportAccess.GrabacionBD,
    ''' in that order.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneralFormatoTicket()
        ' These running totals stay 0 unless StartDate equals EndDate, because only the summary
        ' block further down assigns them; the header record and the label conditions near the end
        ' read them either way.
        Dim baseimponible As Double = 0
        Dim baseimponibletotal As Double = 0
        Dim ivatotal As Double = 0
        Dim recargoequivalenciatotal As Double = 0
        Dim entradasdevolucionentickets As Double = 0
        Dim entradas As Double = 0
        Dim salidasdevolucionentickets As Double = 0
        Dim salidas As Double = 0
        Dim saldoCajaDiario As Double = 0
        Dim SqlCaja As String = ""
        ReportAccess.GrabacionBD(StringTable.DecodeString(121))
        Dim IdAsiento As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(65094))
        Dim myreaderCaja As OleDbDataReader
        ' The adapter's SELECT fills tabla so that it has the target column schema; NewRow below
        ' depends on those columns existing before any row is built.
        Dim tabla As New DataTable
        Dim Adaptador As New OleDbDataAdapter(StringTable.DecodeString(166), ReportConnection)
        Dim BldCaja As New OleDbCommandBuilder(Adaptador)
        ' The insert command comes from the command builder with column names as parameter names,
        ' so Adaptador.Update can later insert every row added to tabla.
        Adaptador.InsertCommand = BldCaja.GetInsertCommand(True)
        Adaptador.Fill(tabla)
        ' The date range uses StartDate and EndDate formatted with DateFormat, and the series
        ' condition is appended only when SeriesFilter is above -1, so -1 leaves the series
        ' unfiltered.
        SqlCaja = StringTable.DecodeString(65147) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        ' A closure condition is added only when CashClosureId is above -1, and it also embeds
        ' Terminal, so both values shape the same filter.
        If CashClosureId > -1 Then SqlCaja = SqlCaja & StringTable.DecodeString(65885) & CStr(CashClosureId) & StringTable.DecodeString(65954) & Terminal & StringTable.DecodeString(1098)
        ' An empty CashRegisterFilter adds no cash register condition; any other value is placed
        ' twice into the query text.
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(66023) & CashRegisterFilter & StringTable.DecodeString(1098)
        SqlCaja = SqlCaja & StringTable.DecodeString(66096)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        ' First phase: each record read adds at least one row to tabla and may also write extra
        ' records through GrabacionBD before the next record is read.
        Do While myreaderCaja.Read
            Dim fila As DataRow
            fila = tabla.NewRow
            fila(StringTable.DecodeString(4404)) = myreaderCaja(StringTable.DecodeString(8320))
            fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(66438)
            ' With impuestoincluido False the stored amount is the sum of two reader columns, for
            ' example 100 plus 21 stores 121; with True only the first value, 100, is stored.
            If impuestoincluido = True Then
                fila(StringTable.DecodeString(4360)) = myreaderCaja(StringTable.DecodeString(37752))
            Else
                fila(StringTable.DecodeString(4360)) = myreaderCaja(StringTable.DecodeString(37752)) + myreaderCaja(StringTable.DecodeString(66449))
            End If
            tabla.Rows.Add(fila)
            Dim devolucionesCaja As Double = 0
            ' TryGetAmount is given the record's id from a reader column and fills
            ' devolucionesCaja; only when it returns True is a second row added for the same
            ' record.
            If DbLookups.TryGetAmount(Database, CLng(myreaderCaja(StringTable.DecodeString(7899))), devolucionesCaja, False) = True Then
                fila = tabla.NewRow
                fila(StringTable.DecodeString(4404)) = myreaderCaja(StringTable.DecodeString(8320))
                fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(66468)
                ' The looked-up amount is stored negated, so 30 becomes -30 and offsets the row
                ' added just before it.
                fila(StringTable.DecodeString(4360)) = -devolucionesCaja
                tabla.Rows.Add(fila)
            End If
            ' When this column equals 3, a second reader opened for the same record writes one
            ' record per line it returns; otherwise the ElseIf branch writes a single record, and
            ' only when another column is above 0.
            If myreaderCaja(StringTable.DecodeString(8083)) = 3 Then
                Dim myreadersalida As OleDbDataReader = Database.ConsultaBD(StringTable.DecodeString(66479) & myreaderCaja(StringTable.DecodeString(8320)))
                Do While myreadersalida.Read = True
                    ' CStr formats with the current culture, and the same Replace pair is applied
                    ' to every number embedded in statements in this method, so all of them share
                    ' one text form.
                    Dim lineasDevolucion As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(66827) & myreadersalida(StringTable.DecodeString(66934)) & StringTable.DecodeString(66951) & Replace(CStr(myreadersalida(StringTable.DecodeString(5958))), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(66956))
                Loop
            ElseIf myreaderCaja(StringTable.DecodeString(66959)) > 0 Then
                ' Starts from the record's amount and subtracts two optional reductions, for
                ' example 100 minus 10 minus a discount of 5 gives 85.
                Dim importeVenta As Double = CDbl(myreaderCaja(StringTable.DecodeString(37752)))
                ' If any read or conversion inside the Try throws, importeVenta keeps the value it
                ' had reached at that point and the record below is still written.
                Try
                    If myreaderCaja(StringTable.DecodeString(66968)) > 0 Then importeVenta = importeVenta - myreaderCaja(StringTable.DecodeString(66968))
                    Dim Descuento As Double = 0
                    ' A NULL discount leaves Descuento at 0, and only a positive discount is
                    ' subtracted.
                    If IsDBNull(myreaderCaja(StringTable.DecodeString(21614))) = False Then Descuento = CDbl(myreaderCaja(StringTable.DecodeString(21614)))
                    If Descuento > 0 Then
                        importeVenta = importeVenta - Descuento
                    End If

                Catch ex As Exception
                End Try
                ' The text written next to the amount comes from GetValueOrEmpty using the value
                ' of the same column tested against 3 above.
                ReportAccess.GrabacionBD(StringTable.DecodeString(66827) & DbLookups.GetValueOrEmpty(Database, CLng(myreaderCaja(StringTable.DecodeString(8083)))) & StringTable.DecodeString(66951) & Replace(CStr(importeVenta), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(66956))
            End If
        Loop
        ' Second phase, same date, series, closure and cash register filter pattern with different
        ' query fragments; its amounts enter tabla with the opposite sign.
        SqlCaja = StringTable.DecodeString(67003) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(67535) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        If CashClosureId > -1 Then SqlCaja = SqlCaja & StringTable.DecodeString(67602) & CStr(CashClosureId) & StringTable.DecodeString(67667) & Terminal & StringTable.DecodeString(1098)
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(67732) & CashRegisterFilter & StringTable.DecodeString(67801) & CashRegisterFilter & StringTable.DecodeString(1098)
        SqlCaja = SqlCaja & StringTable.DecodeString(67870)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        Do While myreaderCaja.Read
            Dim fila As DataRow
            fila = tabla.NewRow
            fila(StringTable.DecodeString(4404)) = myreaderCaja(StringTable.DecodeString(8320))
            fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(68062)
            If impuestoincluido = True Then
                ' With taxes included the amount is simply negated, for example 100 is stored as
                ' -100.
                fila(StringTable.DecodeString(4360)) = -myreaderCaja(StringTable.DecodeString(37752))
            Else
                ' Unary minus binds before addition, so only the first column is negated: 100 and
                ' 21 give -100 plus 21, which stores -79.
                fila(StringTable.DecodeString(4360)) = -myreaderCaja(StringTable.DecodeString(37752)) + myreaderCaja(StringTable.DecodeString(66449))
            End If
            tabla.Rows.Add(fila)
            ' A record is written only when this column is above 0; unlike the first phase, the
            ' amount is written as read, with no deductions.
            If myreaderCaja(StringTable.DecodeString(66959)) > 0 Then
                Dim lineaVentaDiferida As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(66827) & DbLookups.GetValueOrEmpty(Database, CLng(myreaderCaja(StringTable.DecodeString(8083)))) & StringTable.DecodeString(68083) & Replace(CStr(myreaderCaja(StringTable.DecodeString(37752))), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(66956))
            End If
        Loop
        ' Third phase: the amount is stored unchanged whatever impuestoincluido is set to, and the
        ' follow-up writes use the same column-equals-3 branching as the first phase.
        SqlCaja = StringTable.DecodeString(68090) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        If CashClosureId > -1 Then SqlCaja = SqlCaja & StringTable.DecodeString(68564) & CStr(CashClosureId) & StringTable.DecodeString(68625) & Terminal & StringTable.DecodeString(1098)
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(68686) & CashRegisterFilter & StringTable.DecodeString(68753) & CashRegisterFilter & StringTable.DecodeString(1098)
        SqlCaja = SqlCaja & StringTable.DecodeString(68820)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        Do While myreaderCaja.Read
            Dim fila As DataRow
            fila = tabla.NewRow
            fila(StringTable.DecodeString(4404)) = myreaderCaja(StringTable.DecodeString(8320))
            fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(68899)
            fila(StringTable.DecodeString(4360)) = myreaderCaja(StringTable.DecodeString(37752))
            tabla.Rows.Add(fila)
            If myreaderCaja(StringTable.DecodeString(8083)) = 3 Then
                Dim myreadersalida As OleDbDataReader = Database.ConsultaBD(StringTable.DecodeString(66479) & myreaderCaja(StringTable.DecodeString(8320)))
                Do While myreadersalida.Read = True
                    Dim lineasDevolucionDiferida As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(66827) & myreadersalida(StringTable.DecodeString(66934)) & StringTable.DecodeString(66951) & Replace(CStr(myreadersalida(StringTable.DecodeString(5958))), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(66956))
                Loop
            ElseIf myreaderCaja(StringTable.DecodeString(66959)) > 0 Then
                ReportAccess.GrabacionBD(StringTable.DecodeString(66827) & DbLookups.GetValueOrEmpty(Database, CLng(myreaderCaja(StringTable.DecodeString(8083)))) & StringTable.DecodeString(66951) & Replace(CStr(myreaderCaja(StringTable.DecodeString(37752))), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(66956))
            End If
        Loop
        ' Fourth phase reads a single row; it has no closure condition, and the cash register
        ' condition uses a different fragment pair from the earlier phases.
        SqlCaja = StringTable.DecodeString(68922) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        ' A missing row or a NULL value adds nothing; otherwise one row is added with 0 in the
        ' first column and the value negated, so 50 becomes -50.
        If myreaderCaja.Read = True Then
            If Not IsDBNull(myreaderCaja(StringTable.DecodeString(37752))) Then
                Dim fila As DataRow
                fila = tabla.NewRow
                fila(StringTable.DecodeString(4404)) = 0
                fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(69172)
                fila(StringTable.DecodeString(4360)) = -IIf(IsDBNull(myreaderCaja(StringTable.DecodeString(37752))) = True, 0, myreaderCaja(StringTable.DecodeString(37752)))
                tabla.Rows.Add(fila)
            End If
        End If
        ' Fifth phase, shaped exactly like the fourth but with its own query and row label.
        SqlCaja = StringTable.DecodeString(69205) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        If myreaderCaja.Read = True Then
            If Not IsDBNull(myreaderCaja(StringTable.DecodeString(37752))) Then
                Dim fila As DataRow
                fila = tabla.NewRow
                fila(StringTable.DecodeString(4404)) = 0
                fila(StringTable.DecodeString(5802)) = StringTable.DecodeString(69455)
                fila(StringTable.DecodeString(4360)) = -IIf(IsDBNull(myreaderCaja(StringTable.DecodeString(37752))) = True, 0, myreaderCaja(StringTable.DecodeString(37752)))
                tabla.Rows.Add(fila)
            End If
        End If
        ' Every row added above is in the Added state, so this single Update call inserts all of
        ' them through the generated insert command; it runs after all five phases and before the
        ' summary queries.
        Dim filasActualizadas As Integer = Adaptador.Update(tabla)
        ' The three totals are queried only for a single-day range; for a longer range they remain
        ' 0 in the header record and the guarded label lines below are skipped.
        If StartDate = EndDate Then
            ' SeriesFilter is placed in this text unconditionally, even when it is -1, and added a
            ' second time through the IIf only when it is above 0 or more.
            SqlCaja = StringTable.DecodeString(69486) & Format(StartDate, DateFormat) & StringTable.DecodeString(69583) & CStr(SeriesFilter) & StringTable.DecodeString(1098) &
                    IIf(SeriesFilter > -1, StringTable.DecodeString(63023) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
            If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(5648) & CashRegisterFilter & StringTable.DecodeString(1098)
            myreaderCaja = Database.ConsultaBD(SqlCaja)
            If myreaderCaja.Read = True Then
                ' A NULL result leaves baseimponibletotal at 0 instead of raising a conversion
                ' error.
                If Not IsDBNull(myreaderCaja(StringTable.DecodeString(5958))) Then baseimponibletotal = CDbl(myreaderCaja(StringTable.DecodeString(5958)))
            End If
            SqlCaja = StringTable.DecodeString(69620) & Format(StartDate, DateFormat) & StringTable.DecodeString(69583) & CStr(SeriesFilter) & StringTable.DecodeString(1098) &
                    IIf(SeriesFilter > -1, StringTable.DecodeString(19928) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
            If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(69762) & CashRegisterFilter & StringTable.DecodeString(1098)
            myreaderCaja = Database.ConsultaBD(SqlCaja)
            If myreaderCaja.Read = True Then
                If Not IsDBNull(myreaderCaja(StringTable.DecodeString(69821))) Then entradas = CDbl(myreaderCaja(StringTable.DecodeString(69821)))
            End If
            SqlCaja = StringTable.DecodeString(69854) & Format(StartDate, DateFormat) & StringTable.DecodeString(69583) & CStr(SeriesFilter) & StringTable.DecodeString(1098) &
                    IIf(SeriesFilter > -1, StringTable.DecodeString(19468) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
            If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(69967) & CashRegisterFilter & StringTable.DecodeString(1098)
            ' Of the three summary queries, only this one also applies the closure and Terminal
            ' condition.
            If CashClosureId > -1 Then SqlCaja = SqlCaja & StringTable.DecodeString(70020) & CStr(CashClosureId) & StringTable.DecodeString(70069) & Terminal & StringTable.DecodeString(1098)
            myreaderCaja = Database.ConsultaBD(SqlCaja)
            ' A NULL value is turned into 0 before CDbl, so entradasdevolucionentickets is 0 when
            ' no row or no value comes back.
            If myreaderCaja.Read = True Then entradasdevolucionentickets = CDbl(IIf(IsDBNull(myreaderCaja(StringTable.DecodeString(62499))) = True, 0, myreaderCaja(StringTable.DecodeString(62499))))
        End If
        ' Lineas starts from a decoded prefix and gains one line per record below.
        Dim Lineas As String = StringTable.DecodeString(70118)
        SqlCaja = StringTable.DecodeString(70165) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(70268) & CStr(SeriesFilter) & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SqlCaja = SqlCaja & StringTable.DecodeString(22991) & CashRegisterFilter & StringTable.DecodeString(40483)
        myreaderCaja = Database.ConsultaBD(SqlCaja)
        Do While myreaderCaja.Read
            ' Each record contributes two column values joined by a decoded separator and ended
            ' with Chr(13), a carriage return.
            Lineas = Lineas & myreaderCaja(StringTable.DecodeString(31867)) & StringTable.DecodeString(70331) & myreaderCaja(StringTable.DecodeString(70338)) & Chr(13)
        Loop
        ' The header record combines HeaderText, espacio, both dates in short date form and the
        ' three totals, each passed through the same Replace pair as the other numbers.
        ReportAccess.GrabacionBD(StringTable.DecodeString(37763) & HeaderText & StringTable.DecodeString(70361) & espacio & StringTable.DecodeString(70426) & StartDate.ToShortDateString() & StringTable.DecodeString(70489) & EndDate.ToShortDateString() & StringTable.DecodeString(70552) & Replace(CStr(entradas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(70619) & Replace(CStr(entradasdevolucionentickets), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(70684) & Replace(CStr(baseimponibletotal), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' An extra record carrying CashRegisterFilter is written only when IsMigration is True.
        If IsMigration = True Then
            Dim lineaMigracion As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(70749) & CashRegisterFilter & StringTable.DecodeString(1098))
        End If
        ' Mid keeps at most the first 254 characters of Lineas, so a longer text is cut off before
        ' it is written.
        Dim IdListado As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(70826) & Mid(Lineas, 1, 254) & StringTable.DecodeString(1098))
        ' Closure data is written only when a closure id is set and its query returns a row; NULL
        ' total and reference become 0 and an empty string.
        If CashClosureId > -1 Then
            SqlCaja = StringTable.DecodeString(70887) & CStr(CashClosureId)
            myreaderCaja = Database.ConsultaBD(SqlCaja)
            If myreaderCaja.Read = True Then
                Dim Descripcion As String = CStr(myreaderCaja(StringTable.DecodeString(1899)))
                Dim Total As Double = CDbl(IIf(IsDBNull(myreaderCaja(StringTable.DecodeString(71363))) = True, 0, myreaderCaja(StringTable.DecodeString(71363))))
                Dim Referencia As String = CStr(IIf(IsDBNull(myreaderCaja(StringTable.DecodeString(23030))) = True, "", myreaderCaja(StringTable.DecodeString(23030))))
                ' This record also embeds SeriesFilter as is, so -1 is written when no series
                ' filter is active.
                ReportAccess.GrabacionBD(StringTable.DecodeString(71394) & Replace(CStr(Total), StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(71455) & Descripcion & StringTable.DecodeString(71516) & CStr(SeriesFilter) & StringTable.DecodeString(71589) & Referencia & StringTable.DecodeString(1098))
            End If
        End If
        ' Label lines are written only when Language differs from the decoded comparison value,
        ' and each label text comes from GetOrCreateValue with its own key.
        If Language <> StringTable.DecodeString(31787) Then
            Dim lineaFechaDesde As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(31808) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & StartDate.ToShortDateString() & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & EndDate.ToShortDateString() & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71652)) & StringTable.DecodeString(1098))
            Dim lineaTexto1 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            Dim lineaTexto2 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(33020) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71675)) & StringTable.DecodeString(1098))
            ' These three labels depend on the single-day totals, so with a multi-day range, where
            ' all three stay 0, none of them is written.
            If baseimponibletotal > 0 Then
                Dim lineaTexto3 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(5843)) & StringTable.DecodeString(1098))
            End If
            If entradasdevolucionentickets > 0 Then
                Dim lineaTexto4 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(33340) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71710)) & StringTable.DecodeString(1098))
            End If
            If entradas > 0 Then
                Dim lineaTexto5 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71723)) & StringTable.DecodeString(1098))
            End If
            Dim lineaTexto6 As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71742)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71783)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71818)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(71871) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(71936)) & StringTable.DecodeString(1098))
        End If
    End Sub

End Class
