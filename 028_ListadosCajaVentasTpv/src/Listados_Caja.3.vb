Imports System.Data.OleDb
Imports Utilidades
Imports CajaData

Partial Public Class Listados_Caja

    ''' <summary>
    ''' Builds the general daily cash listing. It reads line, header and other records from Database
    ''' for StartDate through EndDate and turns each into a DataRow of one report table, adding to
    ''' running totals along the way. It inserts those rows into ReportConnection through a
    ''' command-built adapter, then writes the totals and a header through ReportAccess.GrabacionBD.
    ''' The same adapter steps are then repeated for a second table, followed by per-program and
    ''' per-language commands. Class-level state read includes StartDate, EndDate, DateFormat,
    ''' CashRegisterFilter, SeriesFilter, ProgramType, impuestoincluido, FullListing, IsMigration,
    ''' HeaderText, espacio and Language.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneral()
        Dim SQL As String = ""
        Dim RecSet As OleDbDataReader
        ' Assigned, not summed, from the single opening record of the one-day branch; for any
        ' range wider than one day it is still 0 when written out near the end.
        Dim TotalCuentasClientes As Double = 0
        ' Record counter written out with the totals. It goes up once per record in the two
        ' header-level loops, the second line loop and the full-listing outer loop, but not in the
        ' first line loop.
        Dim I As Long = 0
        ' The Select Case blocks in every line loop add to these running totals. TotalBases later
        ' absorbs TotalCheques and TotalPaypal before it is written, so its final value is not
        ' what the loops alone summed.
        Dim TotalBases As Double = 0
        Dim TotalDevoluciones As Double = 0
        Dim TotalTarjeta As Double = 0
        Dim TotalCostes As Double = 0
        Dim TotalCheques As Double = 0
        Dim TotalPaypal As Double = 0
        Dim TotalGastos As Double = 0
        Dim TotalPendientePago As Double = 0
        ' Summed only in the one-day block that starts at the query built from entry 19545.
        Dim TotalBizum As Double = 0

        ' Runs a fixed command on the report store before the adapter reads its table, so it
        ' always comes before the inserts made by the first Update.
        ReportAccess.GrabacionBD(StringTable.DecodeString(121))

        Dim TablaInsertar As New DataTable
        ' The adapter's select text decides both the columns NewRow provides and, through the
        ' command builder, the table the generated insert command targets.
        Dim Adap As New OleDbDataAdapter(StringTable.DecodeString(166), ReportConnection)
        Dim Cad As New OleDbCommandBuilder(Adap)

        ' GetInsertCommand(True) names parameters after the columns. Because it is fetched here,
        ' the later Update uses this one command for every row added below.
        Adap.InsertCommand = Cad.GetInsertCommand(True)
        ' Fill loads the schema plus any rows already present; loaded rows arrive Unchanged, so
        ' the Update at the end inserts only rows this method adds and never re-inserts them.
        Adap.Fill(TablaInsertar)

        ' Opening row only when the listing covers a single day. Only the first record of this
        ' query is read (If, not a loop), so any further records are ignored.
        If StartDate = EndDate Then
            ' The cash register clause is added only when CashRegisterFilter is not empty. The
            ' series clause is added only when SeriesFilter is 0 or more, so -1 means no series
            ' filter. Both values are spliced directly into the SQL text.
            SQL = StringTable.DecodeString(5224) & Format(StartDate, DateFormat) & StringTable.DecodeString(1036) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(5648) & CashRegisterFilter & StringTable.DecodeString(1098), "")
            If SeriesFilter > -1 Then SQL = SQL & StringTable.DecodeString(5713) & SeriesFilter & StringTable.DecodeString(1098)

            RecSet = Database.ConsultaBD(SQL)

            If RecSet.Read Then
                Dim FilaTabla As DataRow = TablaInsertar.NewRow
                FilaTabla.Item(StringTable.DecodeString(5774)) = StartDate.ToShortDateString
                FilaTabla.Item(StringTable.DecodeString(4360)) = 0
                FilaTabla.Item(StringTable.DecodeString(5787)) = 0
                FilaTabla.Item(StringTable.DecodeString(5802)) = ""
                FilaTabla.Item(StringTable.DecodeString(5815)) = ""
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(5843)
                FilaTabla.Item(StringTable.DecodeString(5868)) = ""
                FilaTabla.Item(StringTable.DecodeString(5881)) = ""
                FilaTabla.Item(StringTable.DecodeString(4456)) = ""
                FilaTabla.Item(StringTable.DecodeString(4404)) = 0
                FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                FilaTabla.Item(StringTable.DecodeString(5913)) = 0
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(5932)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(5843)
                FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(5935))
                FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(5958))
                FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(5958))
                ' Plain assignment: TotalCuentasClientes holds just this one record's field 5958.
                TotalCuentasClientes = RecSet.Item(StringTable.DecodeString(5958))
                TablaInsertar.Rows.Add(FilaTabla)
            End If
        End If

        ' Line-level records for the whole date range, with the same optional cash register and
        ' series clauses, each added only when its filter is set; fragment 7778 closes the
        ' statement. IIf evaluates both of its branches every time, which does no harm here
        ' because each branch is only concatenation.
        SQL = StringTable.DecodeString(27440) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(1098), "") & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(7778)

        RecSet = Database.ConsultaBD(SQL)
        ' One report row per record. The row is filled with defaults, classified by two Select
        ' Case blocks, given its suffixes and only then added, so the order of the steps below
        ' decides which text wins.
        Do While RecSet.Read
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
            ' Both key columns, 4360 and 5787, take the same record field 7899.
            FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(7899))
            ' A blank or whitespace-only value becomes fixed text 7912. A null also qualifies,
            ' because DBNull.ToString returns an empty string.
            FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
            ' A null becomes an empty string by the same ToString rule; any other value is copied
            ' unchanged.
            FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
            ' Default description: field 15158, separator 15175, then field 11984. For example, 3
            ' and a text T give "3", the separator, then "T". Later steps may replace or extend
            ' it.
            FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & RecSet.Item(StringTable.DecodeString(11984))
            FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(15182))

            ' Comparing field 15211 with -1 matches both a stored -1 and a Boolean True, because
            ' VB converts True to -1. When it matches, the code column is rebuilt by
            ' ConcatenateCodes from fields 8320, 15234 and 15247.
            If RecSet.Item(StringTable.DecodeString(15211)) = -1 Then FilaTabla.Item(StringTable.DecodeString(5868)) = DbLookups.ConcatenateCodes(Database, RecSet.Item(StringTable.DecodeString(8320)), RecSet.Item(StringTable.DecodeString(15234)), RecSet.Item(StringTable.DecodeString(15247)), False)

            FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))

            ' The null checks are kept in an outer If because And, unlike AndAlso, does not
            ' short-circuit. This way the > comparisons run only on non-null values. Only when
            ' 8048 and 8083 are both above zero is column 5881 overwritten.
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8048))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8048)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then
                    FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
            End If

            ' Same test with field 8103 in place of 8048. Either test writes the same fixed text
            ' 8092, so a row meeting both still ends with that one value.
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8103))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8103)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then
                    FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
            End If

            ' Field 8083 goes to column 4456; the same field is later compared with 4 and used in
            ' the suffix tests.
            FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))

            ' impuestoincluido decides whether field 8138 already contains the sum of fields 8151
            ' and 8168. If true, 8138 = 121 with 8151 = 21 and 8168 = 0 gives 100, 21 and 121. If
            ' false, 8138 = 100 with the same others also gives 100, 21 and 121, because the sum
            ' is added instead of removed.
            If impuestoincluido = True Then
                FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(8138)) - (RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168)))
                FilaTabla.Item(StringTable.DecodeString(5894)) = RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168))
                FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(8138))
            Else
                FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(8138))
                FilaTabla.Item(StringTable.DecodeString(5894)) = RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168))
                FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(8138)) + (RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168)))
            End If

            ' Totals are chosen by the type in field 15247; a type not listed adds nothing. Types
            ' 15268, 15271 and 15274 add field 8138 to TotalBases and field 15158 to
            ' TotalDevoluciones, but only when field 15234 is not 2.
            Select Case RecSet.Item(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    If RecSet.Item(StringTable.DecodeString(15234)) <> 2 Then
                        TotalBases = TotalBases + RecSet.Item(StringTable.DecodeString(8138))
                        TotalDevoluciones = TotalDevoluciones + (1 * RecSet.Item(StringTable.DecodeString(15158)))
                    End If
                ' Type 15279 adds field 8138 to TotalTarjeta and adds a cost to TotalCostes: one
                ' of two lookups multiplied by field 15158. For example, a lookup of 3.5 with
                ' 15158 = 4 adds 14.
                Case StringTable.DecodeString(15279)
                    TotalTarjeta = TotalTarjeta + RecSet.Item(StringTable.DecodeString(8138))
                    ' If ProgramType contains any of these three markers, the filtered lookup is
                    ' used; otherwise the lookup by key 15234 alone is used.
                    If ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                        ' When field 15282 is null, the filter argument falls back to fixed text
                        ' 15317.
                        TotalCostes = TotalCostes + (DbLookups.GetAmountByFilter(Database, RecSet.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(RecSet.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), RecSet.Item(StringTable.DecodeString(15282)))) * RecSet.Item(StringTable.DecodeString(15158)))
                    Else
                        TotalCostes = TotalCostes + (DbLookups.GetAmountById(Database, RecSet.Item(StringTable.DecodeString(15234))) * RecSet.Item(StringTable.DecodeString(15158)))
                    End If
                ' Cheque-type and Paypal amounts are kept in separate totals here and are merged
                ' into TotalBases only after every loop has run.
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    TotalCheques = TotalCheques + RecSet.Item(StringTable.DecodeString(8138))
                Case StringTable.DecodeString(15337)
                    TotalPaypal = TotalPaypal + RecSet.Item(StringTable.DecodeString(8138))
            End Select

            ' A second Select on the same type sets the grouping pair 1884/1912 and may rewrite
            ' the description. Types in neither case list keep whatever NewRow gave those two
            ' columns.
            Select Case RecSet.Item(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023), StringTable.DecodeString(29030)
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                    ' Types 15274 and 15330 insert text 29038 between the separator and field
                    ' 11984, and type 29012 inserts 29061. Types 15337 and 29023 drop field 15158
                    ' and use their own prefix instead.
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & RecSet.Item(StringTable.DecodeString(11984))
                ' Types 15271 and 15325 get a separate grouping pair. Their description starts
                ' with the count that GetCountById returns for field 7899, instead of field 15158.
                Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                    FilaTabla.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(Database, RecSet.Item(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & RecSet.Item(StringTable.DecodeString(11984))
            End Select

            ' Field 8083 equal to 4 overrides any description set above. It runs before the suffix
            ' steps, so those suffixes still attach to this text.
            If RecSet.Item(StringTable.DecodeString(8083)) = 4 Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & RecSet.Item(StringTable.DecodeString(11984))

            ' Type 18693 is handled outside the Select. It receives the same grouping pair as the
            ' first case group, with its own prefix 18698.
            If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(18693) Then
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18698) & RecSet.Item(StringTable.DecodeString(11984))
            End If

            ' Two ProgramType values must match exactly, while five only need to be contained. For
            ' those programs, ExistsById on field 8320 appends suffix 8333.
            If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                If DbLookups.ExistsById(Database, RecSet.Item(StringTable.DecodeString(8320))) Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If
            ' Each suffix step is independent and appends to the current text. A row can therefore
            ' collect several suffixes, in this order, including 8333 from both this test and the
            ' one above.
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8048))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8048)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8103))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                ' The test on field 8103 appends a different suffix, 8372.
                If RecSet.Item(StringTable.DecodeString(8103)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8372)
            End If

            TablaInsertar.Rows.Add(FilaTabla)
        Loop
        ' The reader is closed before RecSet is reassigned to the next query.
        RecSet.Close()

        ' Header-level records for the same range and filters. Each record can produce up to two
        ' rows, or none.
        SQL = StringTable.DecodeString(8405) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(7640) & CashRegisterFilter & StringTable.DecodeString(1098), "") & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(7778)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            ' Counted even when neither row below is added.
            I = I + 1
            Dim Importe As Double = 0

            ' TryGetAmount fills Importe by reference. Only when it returns True is a row added,
            ' with the amount negated into 5913 and zeros in 4404 and 5894; an amount of 20 shows
            ' as -20.
            If DbLookups.TryGetAmount(Database, RecSet.Item(StringTable.DecodeString(8320)), Importe, False) Then
                Dim FilaTabla As DataRow = TablaInsertar.NewRow
                FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                ' Fixed description 9780 for this row kind; its code column comes from field 7950.
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
                FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))
                FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))
                FilaTabla.Item(StringTable.DecodeString(4404)) = 0
                FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                FilaTabla.Item(StringTable.DecodeString(5913)) = -Importe
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                TablaInsertar.Rows.Add(FilaTabla)
            End If

            ' A second, independent row is added for field 7992 when it is non-null and above
            ' zero. The value is negated into both 4404 and 5913, so 15 appears as -15 in each.
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(7992))) Then
                If RecSet.Item(StringTable.DecodeString(7992)) > 0 Then
                    Dim FilaTabla As DataRow = TablaInsertar.NewRow
                    FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                    FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                    FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                    FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
                    FilaTabla.Item(StringTable.DecodeString(5881)) = ""
                    ' Column 4456 gets fixed text 9833 here instead of the record's field 8083.
                    FilaTabla.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(7992))
                    FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                    FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(7992))
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    TablaInsertar.Rows.Add(FilaTabla)
                End If
            End If
        Loop
        RecSet.Close()

        ' Same row building and totals as the first line loop, but over query 29205 with filter
        ' fragments 11626, 11703 and 11772. Unlike that loop, this one raises the record counter.
        SQL = StringTable.DecodeString(29205) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(11626) & CashRegisterFilter & StringTable.DecodeString(1098), "") & IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(11772)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            I = I + 1
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
            FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
            FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
            FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & RecSet.Item(StringTable.DecodeString(11984))
            FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(15182))

            ' Same -1 / True test on field 15211 as in the first line loop.
            If RecSet.Item(StringTable.DecodeString(15211)) = -1 Then FilaTabla.Item(StringTable.DecodeString(5868)) = DbLookups.ConcatenateCodes(Database, RecSet.Item(StringTable.DecodeString(8320)), RecSet.Item(StringTable.DecodeString(15234)), RecSet.Item(StringTable.DecodeString(15247)), False)

            FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))

            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8048))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8048)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then
                    FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
            End If

            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8103))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8103)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then
                    FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(8092)
                End If
            End If

            FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))

            ' Same split as the first line loop: the flag decides whether the two added fields are
            ' taken out of 8138 or added to it.
            If impuestoincluido = True Then
                FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(8138)) - (RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168)))
                FilaTabla.Item(StringTable.DecodeString(5894)) = RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168))
                FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(8138))
            Else
                FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(8138))
                FilaTabla.Item(StringTable.DecodeString(5894)) = RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168))
                FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(8138)) + (RecSet.Item(StringTable.DecodeString(8151)) + RecSet.Item(StringTable.DecodeString(8168)))
            End If

            ' Totals follow the same type rules as the first line loop, so records of both queries
            ' accumulate into the same totals.
            Select Case RecSet.Item(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                    If RecSet.Item(StringTable.DecodeString(15234)) <> 2 Then
                        TotalBases = TotalBases + RecSet.Item(StringTable.DecodeString(8138))
                        TotalDevoluciones = TotalDevoluciones + (1 * RecSet.Item(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15279)
                    TotalTarjeta = TotalTarjeta + RecSet.Item(StringTable.DecodeString(8138))
                    If ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                        TotalCostes = TotalCostes + (DbLookups.GetAmountByFilter(Database, RecSet.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(RecSet.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), RecSet.Item(StringTable.DecodeString(15282)))) * RecSet.Item(StringTable.DecodeString(15158)))
                    Else
                        TotalCostes = TotalCostes + (DbLookups.GetAmountById(Database, RecSet.Item(StringTable.DecodeString(15234))) * RecSet.Item(StringTable.DecodeString(15158)))
                    End If
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    TotalCheques = TotalCheques + RecSet.Item(StringTable.DecodeString(8138))
                Case StringTable.DecodeString(15337)
                    TotalPaypal = TotalPaypal + RecSet.Item(StringTable.DecodeString(8138))
            End Select

            ' The grouping and description rules are the same as the first line loop, so matching
            ' types render the same way in both sections.
            Select Case RecSet.Item(StringTable.DecodeString(15247))
                Case StringTable.DecodeString(15279), StringTable.DecodeString(15322), StringTable.DecodeString(15268), StringTable.DecodeString(15274), StringTable.DecodeString(15330), StringTable.DecodeString(29012), StringTable.DecodeString(15337), StringTable.DecodeString(29023), StringTable.DecodeString(29030)
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15274) Or RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15330) Then FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29038) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then FilaTabla.Item(StringTable.DecodeString(5830)) = RecSet.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & StringTable.DecodeString(29061) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29092) & RecSet.Item(StringTable.DecodeString(11984))
                    If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29023) Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29115) & RecSet.Item(StringTable.DecodeString(11984))
                Case StringTable.DecodeString(15271), StringTable.DecodeString(15325)
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29158)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(29161)
                    FilaTabla.Item(StringTable.DecodeString(5830)) = DbLookups.GetCountById(Database, RecSet.Item(StringTable.DecodeString(7899))) & StringTable.DecodeString(29192) & RecSet.Item(StringTable.DecodeString(11984))
            End Select

            ' The override for field 8083 equal to 4 again runs before the suffixes.
            If RecSet.Item(StringTable.DecodeString(8083)) = 4 Then FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & RecSet.Item(StringTable.DecodeString(11984))

            If RecSet.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(18693) Then
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18698) & RecSet.Item(StringTable.DecodeString(11984))
            End If

            ' Same suffix chain as the first line loop.
            If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                If DbLookups.ExistsById(Database, RecSet.Item(StringTable.DecodeString(8320))) Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8048))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8048)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8333)
            End If
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(8103))) And Not IsDBNull(RecSet.Item(StringTable.DecodeString(8083))) Then
                If RecSet.Item(StringTable.DecodeString(8103)) > 0 And RecSet.Item(StringTable.DecodeString(8083)) > 0 Then FilaTabla.Item(StringTable.DecodeString(5830)) = FilaTabla.Item(StringTable.DecodeString(5830)) & StringTable.DecodeString(8372)
            End If

            TablaInsertar.Rows.Add(FilaTabla)
        Loop
        RecSet.Close()

        ' Same two-row pattern as the header loop, but over query 12001 with the 11626/11703/11772
        ' fragments.
        SQL = StringTable.DecodeString(12001) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(CashRegisterFilter <> "", StringTable.DecodeString(11626) & CashRegisterFilter & StringTable.DecodeString(1098), "") & IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(11772)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            I = I + 1
            Dim Importe As Double = 0

            ' Importe is declared inside the loop, so each record starts from 0 before
            ' TryGetAmount runs.
            If DbLookups.TryGetAmount(Database, RecSet.Item(StringTable.DecodeString(8320)), Importe, False) Then
                Dim FilaTabla As DataRow = TablaInsertar.NewRow
                FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
                FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))
                FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))
                FilaTabla.Item(StringTable.DecodeString(4404)) = 0
                FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                FilaTabla.Item(StringTable.DecodeString(5913)) = -Importe
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                TablaInsertar.Rows.Add(FilaTabla)
            End If

            ' Same non-null and above-zero test on field 7992 as in the first header loop.
            If Not IsDBNull(RecSet.Item(StringTable.DecodeString(7992))) Then
                If RecSet.Item(StringTable.DecodeString(7992)) > 0 Then
                    Dim FilaTabla As DataRow = TablaInsertar.NewRow
                    FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                    FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                    FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                    FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
                    FilaTabla.Item(StringTable.DecodeString(5881)) = ""
                    FilaTabla.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(7992))
                    FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                    FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(7992))
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    TablaInsertar.Rows.Add(FilaTabla)
                End If
            End If
        Loop
        RecSet.Close()

        ' Optional detail pass. Each header record from query 13347 triggers a nested query for
        ' its lines. Rows come from those lines plus up to two header-level rows per header.
        If FullListing Then
            ' The date range is spliced in twice, once per fragment pair. The cash register clause
            ' is added only when IsMigration is set and the filter is non-empty, and fragment
            ' 15000 closes the statement.
            SQL = StringTable.DecodeString(13347) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(14625) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(14746) & IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "")
            If IsMigration And CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(14844) & CashRegisterFilter & StringTable.DecodeString(14941) & CashRegisterFilter & StringTable.DecodeString(1098)
            SQL &= StringTable.DecodeString(15000)

            RecSet = Database.ConsultaBD(SQL)
            Do While RecSet.Read
                I = I + 1
                ' The nested query is keyed on the header's field 7899 and is read while the outer
                ' reader is still open.
                SQL = StringTable.DecodeString(15033) & RecSet.Item(StringTable.DecodeString(7899))
                Dim RecSetLineas As OleDbDataReader = Database.ConsultaBD(SQL)
                Do While RecSetLineas.Read
                    Dim FilaTabla As DataRow = TablaInsertar.NewRow
                    ' The date falls back to field 1726 when field 7878 is null.
                    If IsDBNull(RecSet.Item(StringTable.DecodeString(7878))) Then
                        FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(1726))
                    Else
                        FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                    End If
                    FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                    FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                    FilaTabla.Item(StringTable.DecodeString(5830)) = RecSetLineas.Item(StringTable.DecodeString(15158)) & StringTable.DecodeString(15175) & RecSetLineas.Item(StringTable.DecodeString(11984))
                    FilaTabla.Item(StringTable.DecodeString(5868)) = RecSetLineas.Item(StringTable.DecodeString(15182))

                    ' The -1 test reads field 15211 from the line, but ConcatenateCodes receives
                    ' the header's 8320 together with the line's 15234 and 15247.
                    If RecSetLineas.Item(StringTable.DecodeString(15211)) = -1 Then FilaTabla.Item(StringTable.DecodeString(5868)) = DbLookups.ConcatenateCodes(Database, RecSet.Item(StringTable.DecodeString(8320)), RecSetLineas.Item(StringTable.DecodeString(15234)), RecSetLineas.Item(StringTable.DecodeString(15247)), False)

                    ' Columns 5881 and 4456 come from the header record, not from the line.
                    FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))
                    FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))
                    ' Here the amounts always use the inclusive split, whatever impuestoincluido
                    ' says. For example, 121 with 21 and 0 gives 100, 21 and 121.
                    FilaTabla.Item(StringTable.DecodeString(4404)) = RecSetLineas.Item(StringTable.DecodeString(8138)) - (RecSetLineas.Item(StringTable.DecodeString(8151)) + RecSetLineas.Item(StringTable.DecodeString(8168)))
                    FilaTabla.Item(StringTable.DecodeString(5894)) = RecSetLineas.Item(StringTable.DecodeString(8151)) + RecSetLineas.Item(StringTable.DecodeString(8168))
                    FilaTabla.Item(StringTable.DecodeString(5913)) = RecSetLineas.Item(StringTable.DecodeString(8138))

                    ' Same total rules as the other line loops, applied to each nested line.
                    Select Case RecSetLineas.Item(StringTable.DecodeString(15247))
                        Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274)
                            If RecSetLineas.Item(StringTable.DecodeString(15234)) <> 2 Then
                                TotalBases = TotalBases + RecSetLineas.Item(StringTable.DecodeString(8138))
                                TotalDevoluciones = TotalDevoluciones + (1 * RecSetLineas.Item(StringTable.DecodeString(15158)))
                            End If
                        Case StringTable.DecodeString(15279)
                            TotalTarjeta = TotalTarjeta + RecSetLineas.Item(StringTable.DecodeString(8138))
                            If ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
                                TotalCostes = TotalCostes + (DbLookups.GetAmountByFilter(Database, RecSetLineas.Item(StringTable.DecodeString(15234)), IIf(IsDBNull(RecSetLineas.Item(StringTable.DecodeString(15282))), StringTable.DecodeString(15317), RecSetLineas.Item(StringTable.DecodeString(15282)))) * RecSetLineas.Item(StringTable.DecodeString(15158)))
                            Else
                                TotalCostes = TotalCostes + (DbLookups.GetAmountById(Database, RecSetLineas.Item(StringTable.DecodeString(15234))) * RecSetLineas.Item(StringTable.DecodeString(15158)))
                            End If
                        Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                            TotalCheques = TotalCheques + RecSetLineas.Item(StringTable.DecodeString(8138))
                        Case StringTable.DecodeString(15337)
                            TotalPaypal = TotalPaypal + RecSetLineas.Item(StringTable.DecodeString(8138))
                    End Select

                    ' Every nested line gets one fixed grouping pair, 15346/15349, not the
                    ' type-based pairs used elsewhere.
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                    TablaInsertar.Rows.Add(FilaTabla)
                Loop

                Dim ImporteVale As Double = 0
                ' Works like the header loops, but the code column comes from field 15390 instead
                ' of 7950.
                If DbLookups.TryGetAmount(Database, RecSet.Item(StringTable.DecodeString(8320)), ImporteVale, False) Then
                    Dim FilaTabla As DataRow = TablaInsertar.NewRow
                    FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                    FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                    FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                    FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9707)
                    FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(15390))
                    FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(7967))
                    FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(8083))
                    FilaTabla.Item(StringTable.DecodeString(4404)) = 0
                    FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                    FilaTabla.Item(StringTable.DecodeString(5913)) = -ImporteVale
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9740)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9743)
                    TablaInsertar.Rows.Add(FilaTabla)
                End If

                ' When field 15407 is above zero, a negated row is added as in the header loops:
                ' 15 gives -15 in both 4404 and 5913.
                If RecSet.Item(StringTable.DecodeString(15407)) > 0 Then
                    Dim FilaTabla As DataRow = TablaInsertar.NewRow
                    FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
                    FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(8320))
                    FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
                    FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
                    FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(9780)
                    FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
                    FilaTabla.Item(StringTable.DecodeString(5881)) = ""
                    FilaTabla.Item(StringTable.DecodeString(4456)) = StringTable.DecodeString(9833)
                    FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(15407))
                    FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                    FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(15407))
                    FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(9836)
                    FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(9841)
                    TablaInsertar.Rows.Add(FilaTabla)
                End If
            Loop
        End If

        ' Records of a separate kind from query 15428, added as positive amounts and summed into
        ' TotalGastos. The series fragment differs from the loops above. When IsMigration is set
        ' with a filter, the cash register clause splices the filter in five times.
        SQL = StringTable.DecodeString(15428) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & SeriesFilter & StringTable.DecodeString(1098), "")
        If IsMigration And CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(16855) & CashRegisterFilter & StringTable.DecodeString(16924) & CashRegisterFilter & StringTable.DecodeString(16999) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(17133) & CashRegisterFilter & StringTable.DecodeString(1098)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            ' The date comes from field 1726 and both keys from field 17198.
            FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(1726))
            FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(17198))
            FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(17198))
            FilaTabla.Item(StringTable.DecodeString(5802)) = RecSet.Item(StringTable.DecodeString(17215))
            FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
            ' The description is fixed text 17236 followed by field 17291.
            FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(17236) & RecSet.Item(StringTable.DecodeString(17291))
            FilaTabla.Item(StringTable.DecodeString(5881)) = RecSet.Item(StringTable.DecodeString(17314))
            FilaTabla.Item(StringTable.DecodeString(4456)) = RecSet.Item(StringTable.DecodeString(17331))
            ' Field 5958 is copied unchanged into 4404 and 5913, with 0 in 5894; the same value is
            ' added to TotalGastos below.
            FilaTabla.Item(StringTable.DecodeString(4404)) = RecSet.Item(StringTable.DecodeString(5958))
            FilaTabla.Item(StringTable.DecodeString(5894)) = 0
            FilaTabla.Item(StringTable.DecodeString(5913)) = RecSet.Item(StringTable.DecodeString(5958))
            FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(17352)
            FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(17355)
            FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(5935))
            TotalGastos = TotalGastos + RecSet.Item(StringTable.DecodeString(5958))
            TablaInsertar.Rows.Add(FilaTabla)
        Loop

        ' One-day only. Rows from query 19545 carry the amount negated, while TotalBizum adds the
        ' positive value: 12.5 gives -12.5 in the row and +12.5 to the total.
        If StartDate = EndDate Then
            SQL = StringTable.DecodeString(19545) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(19921) & IIf(SeriesFilter > -1, StringTable.DecodeString(19928) & SeriesFilter & StringTable.DecodeString(1098), "")
            If IsMigration And CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)

            RecSet = Database.ConsultaBD(SQL)
            Do While RecSet.Read
                Dim FilaTabla As DataRow = TablaInsertar.NewRow
                FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(1726))
                ' Keys are set to 0 and the text columns to empty, so these rows carry no record
                ' key.
                FilaTabla.Item(StringTable.DecodeString(4360)) = 0
                FilaTabla.Item(StringTable.DecodeString(5787)) = 0
                FilaTabla.Item(StringTable.DecodeString(5802)) = ""
                FilaTabla.Item(StringTable.DecodeString(5815)) = ""
                FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(19979)
                FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(5935))
                FilaTabla.Item(StringTable.DecodeString(5881)) = ""
                FilaTabla.Item(StringTable.DecodeString(4456)) = ""
                FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(5958))
                FilaTabla.Item(StringTable.DecodeString(5894)) = 0
                FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(5958))
                FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(19996)
                FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(19999)
                TotalBizum = TotalBizum + RecSet.Item(StringTable.DecodeString(5958))
                TablaInsertar.Rows.Add(FilaTabla)
            Loop
        End If

        ' Negated rows from query 20034 with fragment 20520. Column 4456 is set to -1 and the
        ' amount comes from field 20724; fragment 15000 closes the statement.
        SQL = StringTable.DecodeString(20034) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(20520) & IIf(SeriesFilter > -1, StringTable.DecodeString(20579) & SeriesFilter & StringTable.DecodeString(1098), "")
        If IsMigration And CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        SQL &= StringTable.DecodeString(15000)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
            FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
            FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
            FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(20644)
            FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
            FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(20695)
            FilaTabla.Item(StringTable.DecodeString(4456)) = -1
            FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(20724))
            FilaTabla.Item(StringTable.DecodeString(5894)) = 0
            FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(20724))
            FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(20759)
            FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(20764)
            TablaInsertar.Rows.Add(FilaTabla)
        Loop

        ' Same base query 20034, but with fragment 21475. The amount comes from field 21614, and
        ' the fixed texts and grouping pair differ from the block above.
        SQL = StringTable.DecodeString(20034) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(21475) & IIf(SeriesFilter > -1, StringTable.DecodeString(20579) & SeriesFilter & StringTable.DecodeString(1098), "")
        If IsMigration And CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(18554) & CashRegisterFilter & StringTable.DecodeString(1098)
        SQL &= StringTable.DecodeString(15000)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            FilaTabla.Item(StringTable.DecodeString(5774)) = RecSet.Item(StringTable.DecodeString(7878))
            FilaTabla.Item(StringTable.DecodeString(4360)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5787)) = RecSet.Item(StringTable.DecodeString(7899))
            FilaTabla.Item(StringTable.DecodeString(5802)) = IIf(RecSet.Item(StringTable.DecodeString(1767)).ToString.Trim = "", StringTable.DecodeString(7912), RecSet.Item(StringTable.DecodeString(1767)))
            FilaTabla.Item(StringTable.DecodeString(5815)) = IIf(RecSet.Item(StringTable.DecodeString(7929)).ToString.Length = 0, "", RecSet.Item(StringTable.DecodeString(7929)))
            FilaTabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(21534)
            FilaTabla.Item(StringTable.DecodeString(5868)) = RecSet.Item(StringTable.DecodeString(7950))
            FilaTabla.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(21585)
            FilaTabla.Item(StringTable.DecodeString(4456)) = -1
            FilaTabla.Item(StringTable.DecodeString(4404)) = -RecSet.Item(StringTable.DecodeString(21614))
            FilaTabla.Item(StringTable.DecodeString(5894)) = 0
            FilaTabla.Item(StringTable.DecodeString(5913)) = -RecSet.Item(StringTable.DecodeString(21614))
            FilaTabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(21649)
            FilaTabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(21654)
            TablaInsertar.Rows.Add(FilaTabla)
        Loop

        ' A single Update inserts every row added since Fill. Nothing built by the loops reaches
        ' the report store before this call.
        Adap.Update(TablaInsertar)

        ' Merged after every loop has run. With bases 100, cheques 20 and Paypal 5, the value
        ' written is 125; TotalTarjeta stays separate.
        TotalBases = TotalBases + TotalCheques + TotalPaypal

        ' CStr formats each Double with the current culture. Replace then swaps text 21792 for
        ' 4528 before the value is spliced into the command text.
        ReportAccess.GrabacionBD(StringTable.DecodeString(21725) & Replace(CStr(TotalBases), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21795) & Replace(CStr(TotalTarjeta), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21862) & Replace(CStr(TotalCostes), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21925) & Replace(CStr(TotalDevoluciones), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(21988) & Replace(CStr(TotalCuentasClientes), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22053) & Replace(CStr(I), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22118) & Replace(CStr(TotalPendientePago), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22183) & Replace(CStr(TotalGastos), StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' The header command carries HeaderText, espacio and both dates in short date form. With
        ' IsMigration set, one more command carries CashRegisterFilter.
        ReportAccess.GrabacionBD(StringTable.DecodeString(1970) & HeaderText & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & StartDate.ToShortDateString & StringTable.DecodeString(22313) & EndDate.ToShortDateString & StringTable.DecodeString(7637))
        If IsMigration Then ReportAccess.GrabacionBD(StringTable.DecodeString(2282) & CashRegisterFilter & StringTable.DecodeString(1098))
        ReportAccess.GrabacionBD(StringTable.DecodeString(22378))

        ' Reset removes both rows and columns, so the next Fill rebuilds the schema from the new
        ' select. Without it, the first table's columns would remain alongside the new ones.
        TablaInsertar.Reset()

        ' A new adapter and command builder, so the insert command targets the second table
        ' instead of the first.
        Adap = New OleDbDataAdapter(StringTable.DecodeString(22429), ReportConnection)
        Cad = New OleDbCommandBuilder(Adap)

        Adap.InsertCommand = Cad.GetInsertCommand(True)
        ' NumeroFilas receives the number of rows Fill loaded.
        Dim NumeroFilas As Integer = Adap.Fill(TablaInsertar)

        ' Query 22480 gets the series clause when SeriesFilter is set. Here the cash register
        ' clause depends only on the filter being non-empty, not on IsMigration.
        SQL = StringTable.DecodeString(22480) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(22928) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SQL = SQL & StringTable.DecodeString(22991) & CashRegisterFilter & StringTable.DecodeString(1098)

        RecSet = Database.ConsultaBD(SQL)
        Do While RecSet.Read
            Dim FilaTabla As DataRow = TablaInsertar.NewRow
            ' Four columns are filled from four record fields; other columns keep what NewRow gave
            ' them.
            FilaTabla.Item(StringTable.DecodeString(1944)) = RecSet.Item(StringTable.DecodeString(1726))
            FilaTabla.Item(StringTable.DecodeString(1957)) = RecSet.Item(StringTable.DecodeString(23030))
            FilaTabla.Item(StringTable.DecodeString(1754)) = RecSet.Item(StringTable.DecodeString(23039))
            FilaTabla.Item(StringTable.DecodeString(5802)) = RecSet.Item(StringTable.DecodeString(23052))
            TablaInsertar.Rows.Add(FilaTabla)
        Loop

        ' Inserts the second table's added rows. Loaded rows are Unchanged and are not inserted
        ' again.
        Adap.Update(TablaInsertar)

        ' Same program test as in the line loops, plus one more contained value, 23075. These
        ' records are written as one command each through GrabacionBD, not through an adapter.
        If ProgramType = StringTable.DecodeString(8189) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Or ProgramType.Contains(StringTable.DecodeString(8261)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(23075)) Or ProgramType.Contains(StringTable.DecodeString(8301)) Then
            SQL = StringTable.DecodeString(30837) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
            RecSet = Database.ConsultaBD(SQL)
            Do While RecSet.Read
                Dim CodigoVale As String = ""
                ' The code text is built only when field 24348 is non-null and field 24389 is -1
                ' or more. Otherwise an empty string is spliced in.
                If Not IsDBNull(RecSet.Item(StringTable.DecodeString(24348))) Then
                    If RecSet.Item(StringTable.DecodeString(24389)) > -1 Then CodigoVale = StringTable.DecodeString(24430) & RecSet.Item(StringTable.DecodeString(24348))
                End If

                ' Fields 4282 and 4298 are joined by 4295. A result that is blank after Trim
                ' becomes fixed text 24486.
                Dim Descripcion As String = RecSet.Item(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & RecSet.Item(StringTable.DecodeString(4298))
                If Trim(Descripcion) = "" Then Descripcion = StringTable.DecodeString(24486)

                ' Each command splices field 18604 twice, along with 24761, the description,
                ' 15390, 24847 and the code text, between fixed fragments.
                ReportAccess.GrabacionBD(StringTable.DecodeString(27139) & RecSet.Item(StringTable.DecodeString(24761)) & StringTable.DecodeString(27359) & RecSet.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(27359) & Descripcion & StringTable.DecodeString(24803) & RecSet.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(24840) & RecSet.Item(StringTable.DecodeString(15390)) & StringTable.DecodeString(24840) & RecSet.Item(StringTable.DecodeString(24847)) & StringTable.DecodeString(24840) & CodigoVale & StringTable.DecodeString(24883))
            Loop

            ' A second set from query 26179. Here the code text needs only field 24348 to be
            ' non-null, and the command uses 27368 and field 27411 where the first loop used 24803
            ' and 24847.
            SQL = StringTable.DecodeString(26179) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
            RecSet = Database.ConsultaBD(SQL)
            Do While RecSet.Read
                Dim CodigoVale As String = ""
                If Not IsDBNull(RecSet.Item(StringTable.DecodeString(24348))) Then CodigoVale = StringTable.DecodeString(24430) & RecSet.Item(StringTable.DecodeString(24348))

                Dim Descripcion As String = RecSet.Item(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & RecSet.Item(StringTable.DecodeString(4298))
                If Trim(Descripcion) = "" Then Descripcion = StringTable.DecodeString(24486)

                ReportAccess.GrabacionBD(StringTable.DecodeString(27139) & RecSet.Item(StringTable.DecodeString(24761)) & StringTable.DecodeString(27359) & RecSet.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(27359) & Descripcion & StringTable.DecodeString(27368) & RecSet.Item(StringTable.DecodeString(18604)) & StringTable.DecodeString(24840) & RecSet.Item(StringTable.DecodeString(15390)) & StringTable.DecodeString(24840) & RecSet.Item(StringTable.DecodeString(27411)) & StringTable.DecodeString(24840) & CodigoVale & StringTable.DecodeString(24883))
            Loop
        End If

        ' Runs only when Language is not 31787. One command is written per label, each carrying
        ' the value GetOrCreateValue returns for its key.
        If Language <> StringTable.DecodeString(31787) Then
            ReportAccess.GrabacionBD(StringTable.DecodeString(31808) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32579)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32673)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32761)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32871)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32975)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33020) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33077)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33134) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33191)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33242) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33299)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33340) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33397)) & StringTable.DecodeString(1098))
            ' These two commands also append StartDate and EndDate in short date form after
            ' separator 4295.
            ReportAccess.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & StartDate.ToShortDateString & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & EndDate.ToShortDateString & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(33541) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33600)) & StringTable.DecodeString(1098))
        End If
    End Sub

End Class
