Imports System.Data.OleDb
Imports CajaData
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Listados_Caja

    ''' <summary>
    ''' Builds the cash-register report for the range StartDate to EndDate in two passes. The first
    ''' pass fills a detail table in the report store from a fixed series of source queries: opening
    ''' balance, documents, invoices, pending amounts, optional payment lines, cash entries,
    ''' document lines, cash exits, withdrawals and document movements. Running totals gathered
    ''' along the way are then written as separate statements. The second pass fills a four-column
    ''' table. For some ProgramType values, three more loops follow that write one statement per
    ''' source row.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneralTotalizadoClientes()
        Dim sSql As String = ""
        Dim reg As OleDbDataReader
        Dim regLineas As OleDbDataReader
        ' Set only in the single-day case, from the first opening row found. Otherwise it stays 0
        ' and is written as 0 among the totals.
        Dim saldoApertura As Double = 0
        ' Goes up by one for each header row read in the pending-documents, invoices,
        ' pending-invoices and full-listing loops, whether or not that header adds a detail row.
        ' The plain documents loop does not count. Example: 3 pending-document headers, 2 invoices
        ' and 2 pending invoices give 7.
        Dim numDocumentos As Long = 0
        ' Line-type totals keyed by the line type column. Groups 1 to 4 are increased in the full
        ' listing and decreased in the document-lines section. Group 1 also absorbs groups 3 and 4
        ' just before the totals are written.
        Dim totalGrupo1 As Double = 0
        ' Sums line quantities of group 1 lines with the same add or subtract sign as totalGrupo1.
        ' In the full listing, lines whose 15234 column equals 2 are left out of both sums.
        Dim cantidadGrupo1 As Double = 0
        Dim totalGrupo2 As Double = 0
        ' Quantity-weighted value of group 2 lines. Each line contributes a looked-up unit amount
        ' times its quantity, so a unit amount of 3.5 and a quantity of 4 move it by 14.
        Dim valorGrupo2 As Double = 0
        Dim totalGrupo3 As Double = 0
        Dim totalGrupo4 As Double = 0
        ' Holds the positive sum of cash-entry amounts, while totalSalidas holds the positive sum
        ' of exit amounts. The exit rows themselves carry the negated amount.
        Dim totalEntradas As Double = 0
        Dim totalSalidas As Double = 0
        Dim totalRetiradas As Double = 0

        ' Runs a fixed statement through ReportAccess before the detail table is loaded, so its
        ' effect on the report store is already in place when the Fill below reads that table.
        ReportAccess.GrabacionBD(StringTable.DecodeString(121))

        Dim dtDatos As New DataTable
        ' The adapter's select decides which report table and columns the new rows target. The
        ' command builder derives an insert from that select, and GetInsertCommand(True) names the
        ' parameters after the column names.
        Dim daDatos As New OleDbDataAdapter(StringTable.DecodeString(166), ReportConnection)
        Dim cbDatos As New OleDbCommandBuilder(daDatos)
        daDatos.InsertCommand = cbDatos.GetInsertCommand(True)
        ' Fill brings in the schema that every NewRow call below depends on. Rows added afterwards
        ' stay in the Added state until the Update after the movements sections inserts all of
        ' them in a single pass.
        daDatos.Fill(dtDatos)

        Dim drNew As DataRow

        '---------------------------------------- apertura de caja
        If StartDate = EndDate Then
            ' The opening balance is only looked up when the range is a single day. Filter values
            ' are concatenated straight into the SQL text, and an empty CashRegisterFilter means
            ' no cash-register clause is added.
            sSql = StringTable.DecodeString(5224) & Format(StartDate, DateFormat) & StringTable.DecodeString(1036) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(5648) & CashRegisterFilter & StringTable.DecodeString(1098), "")
            ' A SeriesFilter of -1 or below means all series. Any other value appends a series
            ' clause closed by the same fragment that closes the cash-register clause.
            If SeriesFilter > -1 Then sSql = sSql & StringTable.DecodeString(5713) & SeriesFilter & StringTable.DecodeString(1098)
            reg = Database.ConsultaBD(sSql)

            ' An If rather than a loop, so at most one opening row is added even when several
            ' match. Several columns first receive placeholders and are then overwritten by reader
            ' values a few lines down. The finished row holds the reader amount in both the 4404
            ' and 5913 columns, 0 in the 5894 column, and the 5935 value in the code column.
            If reg.Read Then
                drNew = dtDatos.NewRow
                drNew(StringTable.DecodeString(5774)) = StartDate.ToShortDateString
                drNew(StringTable.DecodeString(4360)) = 0
                drNew(StringTable.DecodeString(5787)) = 0
                drNew(StringTable.DecodeString(5802)) = ""
                drNew(StringTable.DecodeString(5815)) = ""
                drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(5843)
                drNew(StringTable.DecodeString(5868)) = ""
                drNew(StringTable.DecodeString(5881)) = ""
                drNew(StringTable.DecodeString(4456)) = ""
                drNew(StringTable.DecodeString(4404)) = 0
                drNew(StringTable.DecodeString(5894)) = 0
                drNew(StringTable.DecodeString(5913)) = 0
                drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(5932)
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(5843)
                drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(5935))
                drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(5958))
                drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(5958))
                ' The same reader amount goes into saldoApertura through CDbl, so the written
                ' opening total matches the opening row. A database null here would make the
                ' conversion throw.
                saldoApertura = CDbl(reg.Item(StringTable.DecodeString(5958)))
                dtDatos.Rows.Add(drNew)
            End If
        End If

        '---------------------------------------- documentos
        sSql = StringTable.DecodeString(5973) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(CashRegisterFilter <> "", StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(1098), "") &
            IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(7778)
        ' Each result row is one document in the range and becomes one detail row. The reader is
        ' closed after the loop, before reg is reused for the next query.
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(7899))
            ' When this column trims to an empty string, or is null (a database null's ToString is
            ' empty), a fixed fallback text is stored instead. IIf evaluates both branches, so the
            ' column is read either way.
            drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
            ' Converts a null or empty value to an empty string, so the row gets "" rather than a
            ' database null in this column.
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            drNew(StringTable.DecodeString(5830)) = ""
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
            ' The status column starts from the reader value. Each later rule that fires
            ' overwrites it, so the last matching rule wins: first the positive 7992 check, then
            ' the two checks gated on a positive 8083 value, which both set the same text.
            drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))

            ' VB's And does not short-circuit, so the nested If is what keeps the numeric
            ' comparison away from null values in this check and the two after it.
            If Not IsDBNull(reg.Item(StringTable.DecodeString(7992))) Then
                If reg.Item(StringTable.DecodeString(7992)) > 0 Then drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(8029)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8048))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8048)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8103))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8103)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
            End If

            drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))

            If impuestoincluido Then
                ' Net is the stored total minus both tax amounts, the tax column holds their sum,
                ' and gross is the stored total. Example: total 121, tax 21 and surcharge 0 give
                ' net 100, tax 21 and gross 121.
                drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(8138)) - (reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168)))
                drNew(StringTable.DecodeString(5894)) = reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168))
                drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(8138))
            Else
                drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(8138)) - (reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168)))
                drNew(StringTable.DecodeString(5894)) = reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168))
                drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(8138))
            End If

            ' The ProgramType test matches two exact values or any of five substrings. Only for
            ' those programs is the document id checked with ExistsById, which appends a marker to
            ' the description column.
            If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                If DbLookups.ExistsById(Database, CLng(reg.Item(StringTable.DecodeString(8320)))) Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If

            ' These checks append rather than replace, so one row can collect several markers. The
            ' description starts empty for document rows, so the markers appear in this fixed
            ' order.
            If Not IsDBNull(reg.Item(StringTable.DecodeString(8048))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8048)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8103))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8103)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8372)
            End If

            dtDatos.Rows.Add(drNew)
        End While
        reg.Close()

        '---------------------------------------- documentos con importes pendientes
        sSql = StringTable.DecodeString(8405) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(CashRegisterFilter <> "", StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(1098), "") &
            IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(7778)
        ' Uses the same date, cash-register and series filters as the documents query with a
        ' different base query. Each header here can produce up to two rows: one for a pending
        ' amount and one for a positive 7992 amount.
        reg = Database.ConsultaBD(sSql)

        Dim importe As Double
        While reg.Read
            numDocumentos = numDocumentos + 1
            ' Reset before each call so an amount from an earlier header never carries into this
            ' one.
            importe = 0
            ' TryGetAmount fills importe by reference and reports whether an amount was found.
            ' Only then is a row added, with zero net and tax and the amount negated in the gross
            ' column. Example: importe 40 gives a gross of -40. Both id columns take the 8320
            ' value here.
            If DbLookups.TryGetAmount(Database, CLng(reg.Item(StringTable.DecodeString(8320))), importe, False) Then
                drNew = dtDatos.NewRow
                drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
                drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))
                drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))
                drNew(StringTable.DecodeString(4404)) = 0
                drNew(StringTable.DecodeString(5894)) = 0
                drNew(StringTable.DecodeString(5913)) = -importe
                drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                dtDatos.Rows.Add(drNew)
            End If

            ' Independent of the pending row above. A positive 7992 amount adds a second row with
            ' that amount negated in both net and gross, so 15 becomes -15, and with a fixed text
            ' in the 4456 column in place of the reader value.
            If Not IsDBNull(reg.Item(StringTable.DecodeString(7992))) Then
                If reg.Item(StringTable.DecodeString(7992)) > 0 Then
                    drNew = dtDatos.NewRow
                    drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                    drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                    drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                    drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
                    drNew(StringTable.DecodeString(5881)) = ""
                    drNew(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(7992))
                    drNew(StringTable.DecodeString(5894)) = 0
                    drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(7992))
                    drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    dtDatos.Rows.Add(drNew)
                End If
            End If
        End While
        reg.Close()

        '---------------------------------------- facturas
        sSql = StringTable.DecodeString(9902) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(CashRegisterFilter <> "", StringTable.DecodeString(11626) & CashRegisterFilter & StringTable.DecodeString(1098), "") &
            IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(11772)
        ' The invoice query uses its own cash-register and series fragments and its own closing
        ' fragment. Each header read counts toward numDocumentos.
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            numDocumentos = numDocumentos + 1
            drNew = dtDatos.NewRow
            ' FacturasPeruChile only switches the group label. The amount and marker handling
            ' below is the same for both settings.
            If FacturasPeruChile Then
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(11843)
            Else
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(11898)
            End If
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            drNew(StringTable.DecodeString(5830)) = ""
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
            drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8048))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8048)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8103))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8103)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
            End If

            drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))

            If impuestoincluido Then
                drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(8138)) - (reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168)))
                drNew(StringTable.DecodeString(5894)) = reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168))
                drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(8138))
            Else
                drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(8138)) - (reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168)))
                drNew(StringTable.DecodeString(5894)) = reg.Item(StringTable.DecodeString(8151)) + reg.Item(StringTable.DecodeString(8168))
                drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(8138))
            End If

            ' When the 8083 value equals 4, the description becomes a prefix plus the 11984 value.
            ' This must stay before the marker checks below, because they append to the
            ' description and this assignment would otherwise wipe them.
            If reg.Item(StringTable.DecodeString(8083)) = 4 Then drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & reg.Item(StringTable.DecodeString(11984))

            If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                If DbLookups.ExistsById(Database, CLng(reg.Item(StringTable.DecodeString(8320)))) Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8048))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8048)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(8103))) And Not IsDBNull(reg.Item(StringTable.DecodeString(8083))) Then
                If reg.Item(StringTable.DecodeString(8103)) > 0 And reg.Item(StringTable.DecodeString(8083)) > 0 Then drNew(StringTable.DecodeString(5830)) = drNew(StringTable.DecodeString(5830)) & StringTable.DecodeString(8372)
            End If

            dtDatos.Rows.Add(drNew)
        End While
        reg.Close()

        '---------------------------------------- facturas con importes pendientes
        sSql = StringTable.DecodeString(12001) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(CashRegisterFilter <> "", StringTable.DecodeString(11626) & CashRegisterFilter & StringTable.DecodeString(1098), "") &
            IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(11772)
        ' Mirrors the pending-documents section, applied to the invoice source with the invoice
        ' filter fragments. Each header counts toward numDocumentos even when it adds no row.
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            numDocumentos = numDocumentos + 1
            importe = 0
            ' Same rule as for documents: a row only when TryGetAmount succeeds, with the found
            ' amount negated into the gross column.
            If DbLookups.TryGetAmount(Database, CLng(reg.Item(StringTable.DecodeString(8320))), importe, False) Then
                drNew = dtDatos.NewRow
                drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
                drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))
                drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))
                drNew(StringTable.DecodeString(4404)) = 0
                drNew(StringTable.DecodeString(5894)) = 0
                drNew(StringTable.DecodeString(5913)) = -importe
                drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                dtDatos.Rows.Add(drNew)
            End If

            If Not IsDBNull(reg.Item(StringTable.DecodeString(7992))) Then
                If reg.Item(StringTable.DecodeString(7992)) > 0 Then
                    drNew = dtDatos.NewRow
                    drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                    drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                    drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                    drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
                    drNew(StringTable.DecodeString(5881)) = ""
                    drNew(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(7992))
                    drNew(StringTable.DecodeString(5894)) = 0
                    drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(7992))
                    drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    dtDatos.Rows.Add(drNew)
                End If
            End If
        End While
        reg.Close()

        '---------------------------------------- listado completo con formas de pago
        If FullListing Then
            ' Runs only when FullListing is set. The query takes the date range twice plus the
            ' optional series filter. The cash-register clause is added only in migration mode,
            ' and the ordering fragment is appended last, after any filter.
            sSql = StringTable.DecodeString(13347) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(14625) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(14746) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "")
            If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(14844) & CashRegisterFilter & StringTable.DecodeString(14941) & CashRegisterFilter & StringTable.DecodeString(1098)
            sSql &= StringTable.DecodeString(15000)
            reg = Database.ConsultaBD(sSql)

            While reg.Read
                numDocumentos = numDocumentos + 1
                ' A second reader fetches each header's lines by concatenating the header's 7899
                ' value into the SQL. The outer reader stays positioned on the header while its
                ' lines are read.
                sSql = StringTable.DecodeString(15033) & reg.Item(StringTable.DecodeString(7899))
                regLineas = Database.ConsultaBD(sSql)

                While regLineas.Read
                    drNew = dtDatos.NewRow
                    ' A line takes its date from the header's 7878 column, or from 1726 when that
                    ' is null.
                    If IsDBNull(reg.Item(StringTable.DecodeString(7878))) Then
                        drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(1726))
                    Else
                        drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                    End If
                    drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                    drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                    ' The description is the line quantity, a fixed separator and the 11984 text.
                    ' The code column normally takes 15182.
                    drNew(StringTable.DecodeString(5830)) = regLineas.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & regLineas.Item(StringTable.DecodeString(11984))
                    drNew(StringTable.DecodeString(5868)) = regLineas.Item(StringTable.DecodeString(15182))
                    ' A 15211 value of -1 replaces the code with the result of ConcatenateCodes.
                    ' That call is built from the header id, the line's 15234 value and its line
                    ' type.
                    If regLineas.Item(StringTable.DecodeString(15211)) = -1 Then
                        drNew(StringTable.DecodeString(5868)) = DbLookups.ConcatenateCodes(Database, CLng(reg.Item(StringTable.DecodeString(8320))), CLng(regLineas.Item(StringTable.DecodeString(15234))), CStr(regLineas.Item(StringTable.DecodeString(15247))), False)
                    End If
                    drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))
                    drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))
                    ' Each line row uses the same net, tax and gross split as the document rows,
                    ' applied to the line's own amounts. Example: 60.5 with 10.5 tax gives net 50.
                    drNew(StringTable.DecodeString(4404)) = regLineas.Item(StringTable.DecodeString(8138)) - (regLineas.Item(StringTable.DecodeString(8151)) + regLineas.Item(StringTable.DecodeString(8168)))
                    drNew(StringTable.DecodeString(5894)) = regLineas.Item(StringTable.DecodeString(8151)) + regLineas.Item(StringTable.DecodeString(8168))
                    drNew(StringTable.DecodeString(5913)) = regLineas.Item(StringTable.DecodeString(8138))

                    ' The line type decides which running total the line's gross amount is added
                    ' to. A type matching no case still gets a row but leaves every total
                    ' unchanged.
                    Select Case regLineas.Item(StringTable.DecodeString(15247))
                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            ' Group 1 lines whose 15234 value is 2 are skipped for both the total
                            ' and the quantity. The document-lines section below subtracts group 1
                            ' lines without this exclusion.
                            If regLineas.Item(StringTable.DecodeString(15234)) <> 2 Then
                                totalGrupo1 = totalGrupo1 + regLineas.Item(StringTable.DecodeString(8138))
                                cantidadGrupo1 = cantidadGrupo1 + 1 * regLineas.Item(StringTable.DecodeString(15158))
                            End If
                        Case StringTable.DecodeString(15279)
                            totalGrupo2 = totalGrupo2 + regLineas.Item(StringTable.DecodeString(8138))
                            ' When ProgramType contains one of three substrings, the unit amount
                            ' is looked up by the 15234 value plus a filter text. That text falls
                            ' back to a fixed default when 15282 is null. Otherwise the lookup
                            ' uses the 15234 value alone. Either way the result is multiplied by
                            ' the line quantity.
                            If ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                                valorGrupo2 = valorGrupo2 + DbLookups.GetAmountByFilter(Database, CLng(regLineas.Item(StringTable.DecodeString(15234))), CStr(IIf(IsDBNull(regLineas.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), regLineas.Item(StringTable.DecodeString(15282))))) * regLineas.Item(StringTable.DecodeString(15158))
                            Else
                                valorGrupo2 = valorGrupo2 + DbLookups.GetAmountById(Database, CLng(regLineas.Item(StringTable.DecodeString(15234)))) * regLineas.Item(StringTable.DecodeString(15158))
                            End If
                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            totalGrupo3 = totalGrupo3 + regLineas.Item(StringTable.DecodeString(8138))
                        Case StringTable.DecodeString(15337)
                            totalGrupo4 = totalGrupo4 + regLineas.Item(StringTable.DecodeString(8138))
                    End Select

                    drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                    dtDatos.Rows.Add(drNew)
                End While

                ' After a header's lines, the header gets the same pending-amount row as in the
                ' documents sections. Here the code column comes from 15390 instead of 7950.
                importe = 0
                If DbLookups.TryGetAmount(Database, CLng(reg.Item(StringTable.DecodeString(8320))), importe, False) Then
                    drNew = dtDatos.NewRow
                    drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                    drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                    drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                    drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                    drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(15390))
                    drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))
                    drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))
                    drNew(StringTable.DecodeString(4404)) = 0
                    drNew(StringTable.DecodeString(5894)) = 0
                    drNew(StringTable.DecodeString(5913)) = -importe
                    drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                    dtDatos.Rows.Add(drNew)
                End If

                ' A positive 15407 amount adds a negated row, so 12 shows as -12 in net and gross.
                ' This comparison has no null check in front of it.
                If reg.Item(StringTable.DecodeString(15407)) > 0 Then
                    drNew = dtDatos.NewRow
                    drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                    drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320))
                    drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                    drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                    drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
                    drNew(StringTable.DecodeString(5881)) = ""
                    drNew(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(15407))
                    drNew(StringTable.DecodeString(5894)) = 0
                    drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(15407))
                    drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    dtDatos.Rows.Add(drNew)
                End If
            End While
        End If

        '---------------------------------------- entradas de caja
        sSql = StringTable.DecodeString(15428) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & SeriesFilter & StringTable.DecodeString(1098), "")
        ' In cash entries, the cash-register restriction is added only in migration mode and
        ' repeats CashRegisterFilter five times. Outside migration mode, entries from every
        ' register in the range are listed.
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(16855) & CashRegisterFilter & StringTable.DecodeString(16924) & CashRegisterFilter & StringTable.DecodeString(16999) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(17133) & CashRegisterFilter & StringTable.DecodeString(1098)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(1726))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(17198))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(17198))
            drNew(StringTable.DecodeString(5802)) = reg.Item(StringTable.DecodeString(17215))
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            ' The description is a fixed prefix followed by the 17291 value. Ids, customer, status
            ' and type come from the entry's own columns, and tax is always 0.
            drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(17236) & reg.Item(StringTable.DecodeString(17291))
            drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(17314))
            drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(17331))
            drNew(StringTable.DecodeString(4404)) = reg.Item(StringTable.DecodeString(5958))
            drNew(StringTable.DecodeString(5894)) = 0
            drNew(StringTable.DecodeString(5913)) = reg.Item(StringTable.DecodeString(5958))
            drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(17352)
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(17355)
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(5935))
            ' Entries keep their positive sign both in the row and in totalEntradas, which is
            ' written later as a separate total.
            totalEntradas = totalEntradas + reg.Item(StringTable.DecodeString(5958))
            dtDatos.Rows.Add(drNew)
        End While

        '---------------------------------------- lineas de documentos
        sSql = StringTable.DecodeString(17410) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(18124) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "")
        ' Reads headers for the document-lines section, filtered by date, series and, in migration
        ' mode only, cash register. The ordering fragment is appended after the filters.
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(18327) & CashRegisterFilter & StringTable.DecodeString(18390) & CashRegisterFilter & StringTable.DecodeString(1098)
        sSql &= StringTable.DecodeString(15000)
        reg = Database.ConsultaBD(sSql)

        Dim tipoImpuesto As String
        Dim cuotaIva, cuotaRecargo, importeTotal As Double
        While reg.Read
            sSql = StringTable.DecodeString(18455) & reg.Item(StringTable.DecodeString(7899))
            ' The per-header line query also gets the cash-register clause in migration mode.
            If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
            regLineas = Database.ConsultaBD(sSql)

            While regLineas.Read
                drNew = dtDatos.NewRow
                drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
                drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(8320))
                ' The second id column joins the header id, a separator and the 18604 value, while
                ' the first id column keeps the plain 8320 value.
                drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(18597) & reg.Item(StringTable.DecodeString(18604))
                drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
                drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
                drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & regLineas.Item(StringTable.DecodeString(11984))
                drNew(StringTable.DecodeString(5868)) = regLineas.Item(StringTable.DecodeString(15182))
                drNew(StringTable.DecodeString(5881)) = reg.Item(StringTable.DecodeString(7967))
                drNew(StringTable.DecodeString(4456)) = reg.Item(StringTable.DecodeString(8083))

                ' A null tax type is treated as the default type 18681, which takes the branch
                ' that reloads the raw amounts.
                tipoImpuesto = CStr(IIf(IsDBNull(reg.Item(StringTable.DecodeString(18642))), StringTable.DecodeString(18681), reg.Item(StringTable.DecodeString(18642))))
                ' Each of the three amounts is first passed through a Math member chosen by name
                ' at run time via late binding, then converted to Double. These transformed values
                ' are only used for non-default tax types, because the default branches reload the
                ' raw column values.
                cuotaIva = CDbl(NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.DecodeString(18686), New Object() {regLineas.Item(StringTable.DecodeString(8151))}, Nothing, Nothing, Nothing))
                cuotaRecargo = CDbl(NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.DecodeString(18686), New Object() {regLineas.Item(StringTable.DecodeString(8168))}, Nothing, Nothing, Nothing))
                importeTotal = CDbl(NewLateBinding.LateGet(Nothing, GetType(Math), StringTable.DecodeString(18686), New Object() {regLineas.Item(StringTable.DecodeString(8138))}, Nothing, Nothing, Nothing))

                If impuestoincluido Then
                    ' For the default tax type with tax included, the sign of the total picks the
                    ' split. With a positive total, net is total minus taxes. Otherwise net is
                    ' total plus taxes and tax is their negation, so total -121 with tax 21 gives
                    ' net -100, tax -21 and gross -121. A total of exactly 0 takes the second
                    ' branch.
                    If tipoImpuesto = StringTable.DecodeString(18681) Then
                        cuotaIva = CDbl(regLineas.Item(StringTable.DecodeString(8151)))
                        cuotaRecargo = CDbl(regLineas.Item(StringTable.DecodeString(8168)))
                        importeTotal = CDbl(regLineas.Item(StringTable.DecodeString(8138)))
                        If importeTotal > 0 Then
                            drNew(StringTable.DecodeString(4404)) = importeTotal - cuotaIva - cuotaRecargo
                            drNew(StringTable.DecodeString(5894)) = cuotaIva + cuotaRecargo
                            drNew(StringTable.DecodeString(5913)) = importeTotal
                        Else
                            drNew(StringTable.DecodeString(4404)) = importeTotal + cuotaIva + cuotaRecargo
                            drNew(StringTable.DecodeString(5894)) = -cuotaIva - cuotaRecargo
                            drNew(StringTable.DecodeString(5913)) = importeTotal
                        End If
                    Else
                        ' For other tax types with tax included, all three columns come out
                        ' negative. Example: transformed values 121, 21 and 0 give net -100, tax
                        ' -21 and gross -121.
                        drNew(StringTable.DecodeString(4404)) = -importeTotal + cuotaIva + cuotaRecargo
                        cuotaIva *= -1
                        cuotaRecargo *= -1
                        drNew(StringTable.DecodeString(5894)) = cuotaIva + cuotaRecargo
                        drNew(StringTable.DecodeString(5913)) = -importeTotal
                    End If
                Else
                    ' When tax is not included, the stored total is the net. A positive total of
                    ' 100 with tax 21 gives net 100, tax 21 and gross 121. A total of -100 with
                    ' tax 21 gives net -100, tax -21 and gross -121.
                    If tipoImpuesto = StringTable.DecodeString(18681) Then
                        cuotaIva = CDbl(regLineas.Item(StringTable.DecodeString(8151)))
                        cuotaRecargo = CDbl(regLineas.Item(StringTable.DecodeString(8168)))
                        importeTotal = CDbl(regLineas.Item(StringTable.DecodeString(8138)))
                        If importeTotal > 0 Then
                            drNew(StringTable.DecodeString(4404)) = importeTotal
                            drNew(StringTable.DecodeString(5894)) = cuotaIva + cuotaRecargo
                            drNew(StringTable.DecodeString(5913)) = importeTotal + cuotaIva + cuotaRecargo
                        Else
                            drNew(StringTable.DecodeString(4404)) = importeTotal
                            drNew(StringTable.DecodeString(5894)) = -cuotaIva - cuotaRecargo
                            drNew(StringTable.DecodeString(5913)) = importeTotal - cuotaIva - cuotaRecargo
                        End If
                    Else
                        ' The tax amounts are negated before gross is built, so gross equals minus
                        ' the total minus both taxes. Transformed values 100 and 21 give net -100,
                        ' tax -21 and gross -121.
                        drNew(StringTable.DecodeString(4404)) = -importeTotal
                        cuotaIva *= -1
                        cuotaRecargo *= -1
                        drNew(StringTable.DecodeString(5894)) = cuotaIva + cuotaRecargo
                        drNew(StringTable.DecodeString(5913)) = -importeTotal + cuotaIva + cuotaRecargo
                    End If
                End If

                ' Mirrors the full listing's grouping but subtracts, so these lines lower the
                ' running totals and the group 2 value. Example: a group 3 line of 20 takes 20 off
                ' totalGrupo3.
                Select Case regLineas.Item(StringTable.DecodeString(15247))
                    Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                        totalGrupo1 = totalGrupo1 - regLineas.Item(StringTable.DecodeString(8138))
                        cantidadGrupo1 = cantidadGrupo1 - 1 * regLineas.Item(StringTable.DecodeString(15158))
                    Case StringTable.DecodeString(15279)
                        totalGrupo2 = totalGrupo2 - regLineas.Item(StringTable.DecodeString(8138))
                        If ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                            valorGrupo2 = valorGrupo2 - DbLookups.GetAmountByFilter(Database, CLng(regLineas.Item(StringTable.DecodeString(15234))), CStr(IIf(IsDBNull(regLineas.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), regLineas.Item(StringTable.DecodeString(15282))))) * regLineas.Item(StringTable.DecodeString(15158))
                        Else
                            valorGrupo2 = valorGrupo2 - DbLookups.GetAmountById(Database, CLng(regLineas.Item(StringTable.DecodeString(15234)))) * regLineas.Item(StringTable.DecodeString(15158))
                        End If
                    Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                        totalGrupo3 = totalGrupo3 - regLineas.Item(StringTable.DecodeString(8138))
                    Case StringTable.DecodeString(15337)
                        totalGrupo4 = totalGrupo4 - regLineas.Item(StringTable.DecodeString(8138))
                End Select

                ' Lines of type 18693 get their description replaced with another prefix,
                ' discarding the one set above.
                If regLineas.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(18693) Then drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(18698) & regLineas.Item(StringTable.DecodeString(11984))
                drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                ' A False 18738 flag on the header gives one group label. Otherwise
                ' FacturasPeruChile picks between two others.
                If reg.Item(StringTable.DecodeString(18738)) = False Then
                    drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(18771)
                Else
                    If FacturasPeruChile Then
                        drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(18882)
                    Else
                        drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(18997)
                    End If
                End If
                dtDatos.Rows.Add(drNew)
            End While
        End While

        '---------------------------------------- salidas de caja
        sSql = StringTable.DecodeString(19112) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(19468) & SeriesFilter & StringTable.DecodeString(1098), "")
        ' Cash exits use the series filter and, in migration mode only, the cash-register clause.
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(1726))
            drNew(StringTable.DecodeString(4360)) = 0
            drNew(StringTable.DecodeString(5787)) = 0
            drNew(StringTable.DecodeString(5802)) = ""
            drNew(StringTable.DecodeString(5815)) = ""
            drNew(StringTable.DecodeString(5830)) = reg.Item(StringTable.DecodeString(1822))
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(5935))
            drNew(StringTable.DecodeString(5881)) = ""
            drNew(StringTable.DecodeString(4456)) = ""
            ' Exits carry no document ids or customer. The amount is negated in the net and gross
            ' columns while totalSalidas gathers the positive value, so an exit of 30 shows -30 in
            ' the row and adds 30 to the total.
            drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(5958))
            drNew(StringTable.DecodeString(5894)) = 0
            drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(5958))
            drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(19513)
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(19516)
            totalSalidas = totalSalidas + reg.Item(StringTable.DecodeString(5958))
            dtDatos.Rows.Add(drNew)
        End While

        ' Withdrawals, like the opening balance, are listed only when the range is a single day.
        ' Their rows are negated in the same way as exits.
        If StartDate = EndDate Then
            sSql = StringTable.DecodeString(19545) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(19921) &
                IIf(SeriesFilter > -1, StringTable.DecodeString(19928) & SeriesFilter & StringTable.DecodeString(1098), "")
            If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
            reg = Database.ConsultaBD(sSql)

            While reg.Read
                drNew = dtDatos.NewRow
                drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(1726))
                drNew(StringTable.DecodeString(4360)) = 0
                drNew(StringTable.DecodeString(5787)) = 0
                drNew(StringTable.DecodeString(5802)) = ""
                drNew(StringTable.DecodeString(5815)) = ""
                drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(19979)
                drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(5935))
                drNew(StringTable.DecodeString(5881)) = ""
                drNew(StringTable.DecodeString(4456)) = ""
                drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(5958))
                drNew(StringTable.DecodeString(5894)) = 0
                drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(5958))
                drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(19996)
                drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(19999)
                totalRetiradas = totalRetiradas + reg.Item(StringTable.DecodeString(5958))
                dtDatos.Rows.Add(drNew)
            End While
        End If

        '---------------------------------------- movimientos de documentos
        sSql = StringTable.DecodeString(20034) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(20520) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(20579) & SeriesFilter & StringTable.DecodeString(1098), "")
        ' This is the first of three document-movement queries that share one column mapping. Each
        ' sets the type column to -1, fills the status column with fixed text, and negates the
        ' amount in net and gross.
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        sSql &= StringTable.DecodeString(15000)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(20644)
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
            drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(20695)
            drNew(StringTable.DecodeString(4456)) = -1
            drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(20724))
            drNew(StringTable.DecodeString(5894)) = 0
            drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(20724))
            drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(20759)
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(20764)
            dtDatos.Rows.Add(drNew)
        End While

        ' Same mapping as the previous movements query, with another base query and series
        ' fragment, and its own group label.
        sSql = StringTable.DecodeString(20835) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(20520) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(21333) & SeriesFilter & StringTable.DecodeString(1098), "")
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        sSql &= StringTable.DecodeString(15000)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(20644)
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
            drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(20695)
            drNew(StringTable.DecodeString(4456)) = -1
            drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(20724))
            drNew(StringTable.DecodeString(5894)) = 0
            drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(20724))
            drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(20759)
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(21402)
            dtDatos.Rows.Add(drNew)
        End While

        ' Reuses the first movements base query and series fragment with a different middle
        ' fragment. The amount comes from 21614 instead of 20724, and the texts and labels differ.
        sSql = StringTable.DecodeString(20034) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(21475) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(20579) & SeriesFilter & StringTable.DecodeString(1098), "")
        If IsMigration And CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        sSql &= StringTable.DecodeString(15000)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            drNew(StringTable.DecodeString(5774)) = reg.Item(StringTable.DecodeString(7878))
            drNew(StringTable.DecodeString(4360)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5787)) = reg.Item(StringTable.DecodeString(7899))
            drNew(StringTable.DecodeString(5802)) = IIf(reg.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), reg.Item(StringTable.DecodeString(1767)))
            drNew(StringTable.DecodeString(5815)) = IIf(reg.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", reg.Item(StringTable.DecodeString(7929)))
            drNew(StringTable.DecodeString(5830)) = StringTable.DecodeString(21534)
            drNew(StringTable.DecodeString(5868)) = reg.Item(StringTable.DecodeString(7950))
            drNew(StringTable.DecodeString(5881)) = StringTable.DecodeString(21585)
            drNew(StringTable.DecodeString(4456)) = -1
            drNew(StringTable.DecodeString(4404)) = -reg.Item(StringTable.DecodeString(21614))
            drNew(StringTable.DecodeString(5894)) = 0
            drNew(StringTable.DecodeString(5913)) = -reg.Item(StringTable.DecodeString(21614))
            drNew(StringTable.DecodeString(1884)) = StringTable.DecodeString(21649)
            drNew(StringTable.DecodeString(1912)) = StringTable.DecodeString(21654)
            dtDatos.Rows.Add(drNew)
        End While

        ' Inserts every row added since the first Fill through the builder's insert command. It
        ' must run before dtDatos is reset below, or all those rows would be discarded unsaved.
        daDatos.Update(dtDatos)

        '---------------------------------------- totales
        totalGrupo1 = totalGrupo1 + totalGrupo3 + totalGrupo4
        ' Each total is written as its own statement. CStr formats the number using the current
        ' culture, and Replace swaps one fixed substring in that text before it is appended.
        ReportAccess.GrabacionBD(StringTable.DecodeString(21725) & Replace(CStr(totalGrupo1), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21795) & Replace(CStr(totalGrupo2), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21862) & Replace(CStr(valorGrupo2), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21925) & Replace(CStr(cantidadGrupo1), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21988) & Replace(CStr(saldoApertura), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22053) & Replace(CStr(numDocumentos), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22118) & Replace(CStr(totalSalidas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22183) & Replace(CStr(totalEntradas), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        '---------------------------------------- cabecera
        ReportAccess.GrabacionBD(StringTable.DecodeString(1970) & HeaderText & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & StartDate.ToShortDateString & StringTable.DecodeString(22313) & EndDate.ToShortDateString & StringTable.DecodeString(7637))
        ' In migration mode only, an extra statement carries the cash-register filter value.
        If IsMigration Then
            ReportAccess.GrabacionBD(StringTable.DecodeString(2282) & CashRegisterFilter & StringTable.DecodeString(1098))
        End If
        ReportAccess.GrabacionBD(StringTable.DecodeString(22378))

        ' Reset drops the first table's rows and columns, so the next Fill builds the schema of
        ' the second report table from scratch instead of merging it with the old one.
        dtDatos.Reset()
        ' A fresh adapter and command builder are created so the insert command matches the second
        ' table's select.
        daDatos = New OleDbDataAdapter(StringTable.DecodeString(22429), ReportConnection)
        cbDatos = New OleDbCommandBuilder(daDatos)
        daDatos.InsertCommand = cbDatos.GetInsertCommand(True)
        daDatos.Fill(dtDatos)

        sSql = StringTable.DecodeString(22480) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) &
            IIf(SeriesFilter > -1, StringTable.DecodeString(22928) & SeriesFilter & StringTable.DecodeString(1098), "")
        ' Unlike most first-pass sections, the cash-register clause is applied here whenever a
        ' filter is set, not only in migration mode.
        If CashRegisterFilter <> "" Then sSql = sSql & StringTable.DecodeString(22991) & CashRegisterFilter & StringTable.DecodeString(1098)
        reg = Database.ConsultaBD(sSql)

        While reg.Read
            drNew = dtDatos.NewRow
            ' Each source row maps to four columns of the second table. The rows are inserted by
            ' the Update after the loop.
            drNew(StringTable.DecodeString(1944)) = reg.Item(StringTable.DecodeString(1726))
            drNew(StringTable.DecodeString(1957)) = reg.Item(StringTable.DecodeString(23030))
            drNew(StringTable.DecodeString(1754)) = reg.Item(StringTable.DecodeString(23039))
            drNew(StringTable.DecodeString(5802)) = reg.Item(StringTable.DecodeString(23052))
            dtDatos.Rows.Add(drNew)
        End While
        daDatos.Update(dtDatos)

        ' This test adds the 23075 substring to the ProgramType check used for the markers. The
        ' three sections below therefore run for one more kind of program, and they filter only by
        ' date.
        If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(23075)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
            sSql = StringTable.DecodeString(23092) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(24194)
            reg = Database.ConsultaBD(sSql)

            While reg.Read
                ' The reference comes from 24348 only when that value is not null and 24389 is
                ' above -1. A non-null 24447 then overrides it, so the later check wins.
                Dim referencia As String = ""
                If Not IsDBNull(reg.Item(StringTable.DecodeString(24348))) Then
                    If reg.Item(StringTable.DecodeString(24389)) > -1 Then referencia = StringTable.DecodeString(24430) & reg.Item(StringTable.DecodeString(24348))
                End If
                If Not IsDBNull(reg.Item(StringTable.DecodeString(24447))) Then referencia = StringTable.DecodeString(24430) & reg.Item(StringTable.DecodeString(24447))

                ' The name is the two name columns joined by a fixed separator. If the result
                ' trims to empty, a fixed fallback text is used.
                Dim nombre As String = reg.Item(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & reg.Item(StringTable.DecodeString(4298))
                If Trim(nombre) = "" Then nombre = StringTable.DecodeString(24486)

                ' Each row is written as its own statement through ReportAccess rather than
                ' through an adapter. The 24866 fragment marks rows from this query, and the next
                ' loop puts 26164 in the same place.
                ReportAccess.GrabacionBD(StringTable.DecodeString(24519) & reg.Item(StringTable.DecodeString(24761)) & StringTable.DecodeString(24772) & reg.Item(StringTable.DecodeString(24779)) & StringTable.DecodeString(24796) & nombre & StringTable.DecodeString(24803) &
                    reg.Item(StringTable.DecodeString(17291)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(15390)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(24847)) & StringTable.DecodeString(24840) &
                    referencia & StringTable.DecodeString(24840) & StringTable.DecodeString(24866) & StringTable.DecodeString(24883))
            End While

            ' The second query uses the same reference, name and statement layout as the first,
            ' differing only in its source query and marker fragment.
            sSql = StringTable.DecodeString(24888) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(26010)
            reg = Database.ConsultaBD(sSql)

            While reg.Read
                Dim referencia As String = ""
                If Not IsDBNull(reg.Item(StringTable.DecodeString(24348))) Then
                    If reg.Item(StringTable.DecodeString(24389)) > -1 Then referencia = StringTable.DecodeString(24430) & reg.Item(StringTable.DecodeString(24348))
                End If
                If Not IsDBNull(reg.Item(StringTable.DecodeString(24447))) Then referencia = StringTable.DecodeString(24430) & reg.Item(StringTable.DecodeString(24447))

                Dim nombre As String = reg.Item(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & reg.Item(StringTable.DecodeString(4298))
                If Trim(nombre) = "" Then nombre = StringTable.DecodeString(24486)

                ReportAccess.GrabacionBD(StringTable.DecodeString(24519) & reg.Item(StringTable.DecodeString(24761)) & StringTable.DecodeString(24772) & reg.Item(StringTable.DecodeString(24779)) & StringTable.DecodeString(24796) & nombre & StringTable.DecodeString(24803) &
                    reg.Item(StringTable.DecodeString(17291)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(15390)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(24847)) & StringTable.DecodeString(24840) &
                    referencia & StringTable.DecodeString(24840) & StringTable.DecodeString(26164) & StringTable.DecodeString(24883))
            End While

            ' The third query writes a different statement layout that uses the 18604 value twice.
            sSql = StringTable.DecodeString(26179) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
            reg = Database.ConsultaBD(sSql)

            While reg.Read
                Dim referencia As String = ""
                ' Here a non-null 24348 is enough for a reference. There is no 24389 test and no
                ' 24447 override.
                If Not IsDBNull(reg.Item(StringTable.DecodeString(24348))) Then referencia = StringTable.DecodeString(24430) & reg.Item(StringTable.DecodeString(24348))

                Dim nombre As String = reg.Item(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & reg.Item(StringTable.DecodeString(4298))
                If Trim(nombre) = "" Then nombre = StringTable.DecodeString(24486)

                ReportAccess.GrabacionBD(StringTable.DecodeString(27139) & reg.Item(StringTable.DecodeString(24761)) & StringTable.DecodeString(27359) & reg.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(27359) & nombre & StringTable.DecodeString(27368) &
                    reg.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(15390)) & StringTable.DecodeString(24840) & reg.Item(StringTable.DecodeString(27411)) & StringTable.DecodeString(24840) &
                    referencia & StringTable.DecodeString(24883))
            End While
        End If
    End Sub

End Class
