Imports System.Data
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Collects rows from up to five date-range queries over Desde..Hasta (optionally narrowed to
    ''' tiendaSel) into dbTabla and inserts them into the report database with one adapter Update.
    ''' It then reads several single totals and writes summary statements and a combined total
    ''' through bdInformes.GrabacionBD. Because every statement is built by string concatenation,
    ''' each date goes through Format with DateFormat and each number through Replace before being
    ''' appended.
    ''' </summary>
    Public Sub CrearListadoVentasXFormasPago()
        Dim sSql As String = ""
        Dim dbRow As DataRow
        Dim dbRead As OleDbDataReader
        Dim baseImponibleDevolucion As Double = 0
        Dim numticketsDevolucion As Long = 0
        Dim comision_cargo As Double = 0
        Dim cargos As Double = 0
        Dim donativos As Double = 0
        Dim desglose_IVA As Double = 0
        Dim desglose_RE As Double = 0
        Dim sumaPeriodo As Double = 0
        Dim totalPeriodo As Double = 0
        Dim idInforme As Integer
        ' The first statement is sent to the report database before any sales query runs. The
        ' returned value is kept in idInforme.
        idInforme = bdInformes.GrabacionBD(StringTable.DecodeString(121))

        'variables de datatable
        Dim dbTabla As System.Data.DataTable = New DataTable
        ' The adapter runs its select against conexionInformes, not MainDatabase, so rows read
        ' from the sales side end up in the report store.
        Dim dbAdapter As OleDbDataAdapter = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim dbCom As New OleDbCommandBuilder(dbAdapter)
        ' The command builder derives the INSERT from the adapter's select. With True, parameters
        ' are named after the columns, so every column set on a row below must exist in that
        ' select.
        dbAdapter.InsertCommand = dbCom.GetInsertCommand(True)
        ' Fill loads the table's schema and existing rows. It must run before any NewRow call,
        ' otherwise the rows would have no columns to assign by name.
        dbAdapter.Fill(dbTabla)

        ' This value is read only when the period is a single day. For any longer range,
        ' baseImponibleDevolucion stays 0 in the total computed later.
        If Desde = Hasta Then
            sSql = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSel & StringTable.DecodeString(1098)
            dbRead = MainDatabase.ConsultaBD(sSql)
            If dbRead.Read() Then
                baseImponibleDevolucion = dbRead(StringTable.DecodeString(5958))
            End If
        End If

        ' The filter on tiendaSel is appended only when a store is selected, and the same value is
        ' inserted four times into different parts of the clause. The trailing fragments are
        ' appended after it in a fixed order, so the store filter must stay between the date range
        ' and those endings.
        sSql = StringTable.DecodeString(137679) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(139331) & tiendaSel & StringTable.DecodeString(1098)
        sSql = sSql & StringTable.DecodeString(139406)
        sSql = sSql & StringTable.DecodeString(7778)
        dbRead = MainDatabase.ConsultaBD(sSql)
        Do While dbRead.Read()
            ' Rows whose field is 3 or -2 are split per entry from a second lookup keyed on the
            ' row's identifier. Every other value yields one main row, plus up to two extra rows
            ' for separate amounts. VB's Or evaluates both comparisons.
            If dbRead(StringTable.DecodeString(8083)) = 3 Or dbRead(StringTable.DecodeString(8083)) = -2 Then
                ' For each outer row, a second reader is opened with the row's identifier appended
                ' to a fixed query prefix. It yields one report row per returned entry, taking the
                ' code and amount from that reader.
                Dim dbReadForma As OleDbDataReader = MainDatabase.ConsultaBD(StringTable.DecodeString(66479) & dbRead(StringTable.DecodeString(8320)))
                While dbReadForma.Read()
                    dbRow = dbTabla.NewRow()
                    dbRow = dbTabla.NewRow()
                    dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                    dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))

                    ' When either FacturasPeruChile or Doblenumeracion is set, a fixed suffix is
                    ' added to the identifier column. This keeps these rows distinguishable from
                    ' those of the second query, which use other suffixes.
                    If FacturasPeruChile Or Doblenumeracion Then dbRow(StringTable.DecodeString(5787)) = dbRow(StringTable.DecodeString(5787)) & StringTable.DecodeString(129113)

                    dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                    dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                    dbRow(StringTable.DecodeString(5881)) = dbReadForma(StringTable.DecodeString(66934))
                    dbRow(StringTable.DecodeString(4360)) = dbReadForma(StringTable.DecodeString(5958))

                    dbTabla.Rows.Add(dbRow)
                End While
                Try
                    Dim no_abon As Double = 0
                    ' A DBNull amount is treated as 0, so no extra row is produced. The > -1 test
                    ' then excludes the -2 case: for example, a row with value -2 and no_abon 15
                    ' gets no extra row, while the same row with value 3 gets one for 15.
                    If Not IsDBNull(dbRead(StringTable.DecodeString(140103))) Then no_abon = dbRead(StringTable.DecodeString(140103))
                    If no_abon > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then

                        Dim dbRow1 As DataRow
                        dbRow1 = dbTabla.NewRow()
                        dbRow1(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow1(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow1(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow1(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        ' The extra row takes its code from DbLookups.GetValueOrEmpty with -4. The
                        ' same code is used wherever the no_abon amount is split out, and -1 is
                        ' used for otro_importe.
                        dbRow1(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -4)
                        dbRow1(StringTable.DecodeString(4360)) = no_abon
                        dbTabla.Rows.Add(dbRow1)
                    End If
                Catch ex As Exception

                End Try

            Else
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                If FacturasPeruChile Or Doblenumeracion Then dbRow(StringTable.DecodeString(5787)) = dbRow(StringTable.DecodeString(5787)) & StringTable.DecodeString(129113)
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                ' Without a split, the row takes its code and amount straight from the outer
                ' query's fields.
                dbRow(StringTable.DecodeString(5881)) = dbRead(StringTable.DecodeString(140138))
                dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(140155))
                Try
                    Dim otro_importe As Double = 0
                    If Not IsDBNull(dbRead(StringTable.DecodeString(66968))) Then otro_importe = dbRead(StringTable.DecodeString(66968))
                    If otro_importe > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then
                        ' The main row's amount becomes the full total minus otro_importe, and a
                        ' separate row carries otro_importe. For example, a total of 100 with
                        ' otro_importe 30 gives a main row of 70 and an extra row of 30.
                        dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(140155)) - otro_importe

                        Dim dbRow1 As DataRow
                        dbRow1 = dbTabla.NewRow()
                        dbRow1(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow1(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow1(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow1(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow1(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -1)
                        dbRow1(StringTable.DecodeString(4360)) = otro_importe
                        dbTabla.Rows.Add(dbRow1)
                    End If

                    Dim no_abon As Double = 0
                    If Not IsDBNull(dbRead(StringTable.DecodeString(140103))) Then no_abon = dbRead(StringTable.DecodeString(140103))
                    If no_abon > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then
                        ' This recomputes the main amount from the full total, not from the value
                        ' set above. With a total of 100, otro_importe 30 and no_abon 20, the main
                        ' row ends at 80, and the two extra rows carry 30 and 20.
                        dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(140155)) - no_abon

                        Dim dbRow2 As DataRow
                        dbRow2 = dbTabla.NewRow()
                        dbRow2(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow2(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow2(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow2(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow2(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -4)
                        dbRow2(StringTable.DecodeString(4360)) = no_abon
                        dbTabla.Rows.Add(dbRow2)
                    End If
                Catch ex As Exception

                End Try
                ' The main row is added after the Try block. It is therefore present even when
                ' reading the optional amounts throws, and in that case it keeps whatever amount
                ' was last assigned to it.
                dbTabla.Rows.Add(dbRow)
            End If
        Loop

        ' The second query repeats the first pass with its own SQL and store-filter fragments. The
        ' per-row handling mirrors the first loop, with the differences noted below.
        sSql = StringTable.DecodeString(140164) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(11626) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(141884) & tiendaSel & StringTable.DecodeString(1098)
        sSql = sSql & StringTable.DecodeString(141963)
        sSql = sSql & StringTable.DecodeString(11772)
        dbRead = MainDatabase.ConsultaBD(sSql)
        Do While dbRead.Read()
            If dbRead(StringTable.DecodeString(8083)) = 3 Or dbRead(StringTable.DecodeString(8083)) = -2 Then
                Dim dbReadForma As OleDbDataReader = MainDatabase.ConsultaBD(StringTable.DecodeString(66479) & dbRead(StringTable.DecodeString(8320)))
                While dbReadForma.Read()
                    dbRow = dbTabla.NewRow()
                    dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                    dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                    ' Here the suffix depends on the flag: FacturasPeruChile picks one fixed
                    ' suffix, Doblenumeracion alone picks the other. IIf evaluates both
                    ' DecodeString calls either way.
                    If FacturasPeruChile Or Doblenumeracion Then dbRow(StringTable.DecodeString(5787)) = dbRow(StringTable.DecodeString(5787)) & IIf(FacturasPeruChile, StringTable.DecodeString(131514), StringTable.DecodeString(131519))
                    dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                    dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                    dbRow(StringTable.DecodeString(5881)) = dbReadForma(StringTable.DecodeString(66934))
                    ' Unlike the first pass, every per-entry row here takes the outer row's total
                    ' rather than the entry's own amount. Two entries for one row therefore both
                    ' show the same total.
                    dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(140155))
                    dbTabla.Rows.Add(dbRow)
                End While
                Try
                    Dim no_abon As Double = 0
                    If Not IsDBNull(dbRead(StringTable.DecodeString(140103))) Then no_abon = dbRead(StringTable.DecodeString(140103))
                    If no_abon > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then

                        Dim dbRow1 As DataRow
                        dbRow1 = dbTabla.NewRow()
                        dbRow1(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow1(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow1(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow1(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow1(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -4)
                        dbRow1(StringTable.DecodeString(4360)) = no_abon
                        dbTabla.Rows.Add(dbRow1)
                    End If
                Catch ex As Exception

                End Try
            Else
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                ' Without a split, a suffix is always appended: one when FacturasPeruChile is set,
                ' the other in every other case, including when neither flag is set.
                If FacturasPeruChile Then
                    dbRow(StringTable.DecodeString(5787)) = dbRow(StringTable.DecodeString(5787)) & StringTable.DecodeString(131514)
                Else
                    dbRow(StringTable.DecodeString(5787)) = dbRow(StringTable.DecodeString(5787)) & StringTable.DecodeString(131519)
                End If
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                dbRow(StringTable.DecodeString(5881)) = dbRead(StringTable.DecodeString(140138))
                dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(140155))
                Try
                    Dim otro_importe As Double = 0
                    If Not IsDBNull(dbRead(StringTable.DecodeString(66968))) Then otro_importe = dbRead(StringTable.DecodeString(66968))
                    If otro_importe > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then
                        ' Here the subtraction starts from a different total field than the one
                        ' assigned to the row just above. The main row therefore switches source
                        ' when otro_importe or no_abon is positive.
                        dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(142687)) - otro_importe

                        Dim dbRow1 As DataRow
                        dbRow1 = dbTabla.NewRow()
                        dbRow1(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow1(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow1(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow1(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow1(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -1)
                        dbRow1(StringTable.DecodeString(4360)) = otro_importe
                        dbTabla.Rows.Add(dbRow1)
                    End If

                    Dim no_abon As Double = 0
                    If Not IsDBNull(dbRead(StringTable.DecodeString(140103))) Then no_abon = dbRead(StringTable.DecodeString(140103))
                    If no_abon > 0 And (dbRead(StringTable.DecodeString(8083)) > -1) Then
                        dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(142687)) - no_abon

                        Dim dbRow2 As DataRow
                        dbRow2 = dbTabla.NewRow()
                        dbRow2(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow2(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow2(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow2(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow2(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, -4)
                        dbRow2(StringTable.DecodeString(4360)) = no_abon
                        dbTabla.Rows.Add(dbRow2)
                    End If
                Catch ex As Exception

                End Try
                ' As in the first pass, the main row is added after the Try block, whether or not
                ' the optional lookups succeeded.
                dbTabla.Rows.Add(dbRow)
            End If
        Loop

        ' The third query runs only when List_Completo is set. In it, only the value 3 is split
        ' per entry; -2 falls to the single-row branch, which takes its amount from yet another
        ' field.
        If List_Completo Then
            sSql = StringTable.DecodeString(142708) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(144722) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(144819) & tiendaSel & StringTable.DecodeString(1098)
            sSql = sSql & StringTable.DecodeString(144918)
            dbRead = MainDatabase.ConsultaBD(sSql)

            Do While dbRead.Read()
                If dbRead(StringTable.DecodeString(8083)) = 3 Then
                    Dim dbReadForma As OleDbDataReader = MainDatabase.ConsultaBD(StringTable.DecodeString(66479) & dbRead(StringTable.DecodeString(8320)))

                    While dbReadForma.Read()

                        dbRow = dbTabla.NewRow()
                        dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                        dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                        dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                        dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                        dbRow(StringTable.DecodeString(5881)) = dbReadForma(StringTable.DecodeString(66934))
                        dbRow(StringTable.DecodeString(4360)) = dbReadForma(StringTable.DecodeString(5958))

                        dbTabla.Rows.Add(dbRow)
                    End While
                Else
                    dbRow = dbTabla.NewRow()
                    dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                    dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                    dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                    dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                    dbRow(StringTable.DecodeString(5881)) = dbRead(StringTable.DecodeString(140138))
                    dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(145670))
                    dbTabla.Rows.Add(dbRow)
                End If

            Loop
        End If

        sSql = StringTable.DecodeString(145695) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(147295) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(147362) & tiendaSel & StringTable.DecodeString(147425) & tiendaSel & StringTable.DecodeString(1098)
        sSql = sSql & StringTable.DecodeString(147494)
        dbRead = MainDatabase.ConsultaBD(sSql)
        Do While dbRead.Read()
            ' For the value 3, this fourth query produces two rows from one source row. They are
            ' labelled by GetValueOrEmpty with 1 and 2 and take two different amount fields. All
            ' other values give one row.
            If dbRead(StringTable.DecodeString(8083)) = 3 Then
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                dbRow(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, 1)
                dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(147565))
                dbTabla.Rows.Add(dbRow)
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                dbRow(StringTable.DecodeString(5881)) = DbLookups.GetValueOrEmpty(MainDatabase, 2)
                dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(147606))
                dbTabla.Rows.Add(dbRow)
            Else
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(8320))
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                dbRow(StringTable.DecodeString(5881)) = dbRead(StringTable.DecodeString(140138))
                dbRow(StringTable.DecodeString(4360)) = dbRead(StringTable.DecodeString(145670))
                dbTabla.Rows.Add(dbRow)
            End If
        Loop

        ' In the fifth query, rows with the value 3 are skipped entirely by the empty If branch.
        ' Only the remaining rows are added, with their amounts negated.
        sSql = StringTable.DecodeString(147645) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(67535)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(120984) & tiendaSel & StringTable.DecodeString(121045) & tiendaSel & StringTable.DecodeString(149151) & tiendaSel & StringTable.DecodeString(1098)
        sSql = sSql & StringTable.DecodeString(149222)
        dbRead = MainDatabase.ConsultaBD(sSql)
        Do While dbRead.Read()
            If dbRead(StringTable.DecodeString(8083)) = 3 Then
            Else
                dbRow = dbTabla.NewRow()
                dbRow(StringTable.DecodeString(140090)) = dbRead(StringTable.DecodeString(7878))
                ' The identifier here is built from two fields joined by a fixed separator, not
                ' from the single identifier field used in the earlier passes.
                dbRow(StringTable.DecodeString(5787)) = dbRead(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & dbRead(StringTable.DecodeString(18604))
                dbRow(StringTable.DecodeString(5802)) = dbRead(StringTable.DecodeString(17215))
                dbRow(StringTable.DecodeString(5868)) = DbLookups.FormatNameParts(dbRead(StringTable.DecodeString(15390)))
                ' When impuestoincluido is set, the amount is only negated. Otherwise the tax
                ' field is subtracted as well: a base of 50 with tax 10 gives -60 instead of -50.
                If impuestoincluido Then
                    dbRow(StringTable.DecodeString(4360)) = -dbRead(StringTable.DecodeString(145670))
                Else
                    dbRow(StringTable.DecodeString(4360)) = -dbRead(StringTable.DecodeString(145670)) - dbRead(StringTable.DecodeString(8151))
                End If
                Dim codigo As String = ""
                ' The value -1 always gets a fixed code. Any other value takes the row's own code
                ' when it is non-empty, and otherwise keeps the empty string.
                If dbRead(StringTable.DecodeString(8083)) = -1 Then
                    codigo = StringTable.DecodeString(20695)
                Else
                    If dbRead(StringTable.DecodeString(66934)).ToString.Length > 0 Then
                        codigo = dbRead(StringTable.DecodeString(66934))
                    End If
                End If
                dbRow(StringTable.DecodeString(5881)) = codigo
                dbTabla.Rows.Add(dbRow)
            End If

        Loop

        ' All rows added in the five passes are still in the Added state. This single Update sends
        ' them through the generated INSERT, so nothing is written to the report table before this
        ' point.
        dbAdapter.Update(dbTabla)

        sSql = StringTable.DecodeString(61315) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(40327) & tiendaSel & StringTable.DecodeString(16924) & tiendaSel & StringTable.DecodeString(1098)
        dbRead = MainDatabase.ConsultaBD(sSql)
        If dbRead.Read Then
            ' DBNull becomes 0. IIf evaluates both branches, so the field is read twice, but
            ' reading a null value this way does not throw because only the chosen result is
            ' converted to Double.
            comision_cargo = IIf(IsDBNull(dbRead(StringTable.DecodeString(61776))), 0, dbRead(StringTable.DecodeString(61776)))
        End If

        sSql = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(94815) & tiendaSel & StringTable.DecodeString(1098)
        dbRead = MainDatabase.ConsultaBD(sSql)
        If dbRead.Read Then
            cargos = IIf(IsDBNull(dbRead(StringTable.DecodeString(62499))), 0, dbRead(StringTable.DecodeString(62499)))
        End If

        ' Both helpers receive the same range and store, with -1 passed as text. Their results are
        ' subtracted from the final total and are also shown separately when positive.
        sumaPeriodo = DbLookups.GetSumBetweenDates(MainDatabase, Desde, Hasta, CStr(-1), tiendaSel)
        totalPeriodo = DbLookups.GetTotalBetweenDates(MainDatabase, Desde, Hasta, CStr(-1), tiendaSel)

        sSql = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(72229) & tiendaSel & StringTable.DecodeString(1098)
        dbRead = MainDatabase.ConsultaBD(sSql)
        If dbRead.Read Then
            donativos = IIf(IsDBNull(dbRead(StringTable.DecodeString(62499))), 0, dbRead(StringTable.DecodeString(62499)))
        End If

        ' Like the return base at the start, desglose_IVA is read only for a single-day period and
        ' stays 0 otherwise.
        If Desde = Hasta Then
            sSql = StringTable.DecodeString(71985) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then sSql = sSql & StringTable.DecodeString(69762) & tiendaSel & StringTable.DecodeString(1098)
            dbRead = MainDatabase.ConsultaBD(sSql)
            If dbRead.Read Then
                desglose_IVA = IIf(IsDBNull(dbRead(StringTable.DecodeString(62499))), 0, dbRead(StringTable.DecodeString(62499)))
            End If
        End If

        ' Each number is converted to text implicitly using the current culture, and one character
        ' sequence is replaced before the text is concatenated into the statement.
        ' numticketsDevolucion is written as 0 because nothing in this method changes it.
        Dim w3 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(baseImponibleDevolucion, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(numticketsDevolucion, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim w4 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(donativos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim w5 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(comision_cargo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' The header line uses ToShortDateString, which follows the current culture. The queries
        ' instead use Format with DateFormat, so the two date texts can differ.
        Dim w6 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Emp_Nombre & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & Desde.ToShortDateString & StringTable.DecodeString(22313) & Hasta.ToShortDateString & StringTable.DecodeString(7637))

        If migracion Then
            Dim w7 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(2282) & tiendaSel & StringTable.DecodeString(1098))
        End If

        Dim w2 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(96030))
        ' Hacer un Informe con Valores para En partida 
        Dim total_informe As Double
        ' For example, comision_cargo 5, donativos 2, baseImponibleDevolucion 10, desglose_RE 0
        ' and desglose_IVA 3 give 0. Then, with sumaPeriodo 20 and totalPeriodo 100, the total
        ' becomes 0 - 20 - 100 = -120.
        total_informe = -comision_cargo - donativos + baseImponibleDevolucion + desglose_RE - desglose_IVA
        total_informe = total_informe - sumaPeriodo - totalPeriodo
        ' Each component gets its own summary line only when it is positive. Zero or negative
        ' components are not written, but they are still included in total_informe.
        If sumaPeriodo > 0 Then
            Dim w22 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(sumaPeriodo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        End If
        If totalPeriodo > 0 Then
            Dim w22 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(totalPeriodo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(149816))
        End If
        If desglose_RE > 0 Then
            Dim w22 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(desglose_RE, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        End If
        If comision_cargo > 0 Then
            Dim w22 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(comision_cargo, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        End If
        If donativos > 0 Then
            Dim w22 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(donativos, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        End If
        If baseImponibleDevolucion > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63458) & Replace(baseImponibleDevolucion, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        If desglose_IVA > 0 Then bdInformes.GrabacionBD(StringTable.DecodeString(63149) & Replace(desglose_IVA, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))

        ' The total is written last, after all component lines, using the same number-to-text
        ' conversion.
        Dim w23 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(63755) & Replace(total_informe, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))

        ' When idiomaTrad differs from a fixed value, a series of label statements is written,
        ' each using a value from DbLookups.GetOrCreateValue for a fixed key.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            bdInformes.GrabacionBD(StringTable.DecodeString(31808) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            Dim w24 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            Dim w25 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            Dim w26 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            Dim w27 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            Dim w28 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            Dim w29 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            Dim w30 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            Dim w31 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(149879)) & StringTable.DecodeString(1098))

            ' These two label lines also append the period's start and end dates in the current
            ' culture's short date format.
            Dim w37 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            Dim w36 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            Dim w33 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(119085)) & StringTable.DecodeString(1098))
            Dim w34 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(149936)) & StringTable.DecodeString(1098))
        End If

        'Fin Hacer un Informe con Valores para En partida 
    End Sub
End Class
