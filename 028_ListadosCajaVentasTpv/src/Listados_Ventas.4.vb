' Builds a sales listing in the report database (bdInformes / conexionInformes) from documents in
' MainDatabase for the date range Desde–Hasta, optionally narrowed to the store in tiendaSel. A
' DataTable is loaded through an OleDb adapter whose insert command comes from a command builder.
' Up to four passes then run a header query, and for each header a line query, adding one detail
' row per line; the returns pass negates its amounts. While the passes run, the method keeps
' running totals, a document count and several single-value lookups in locals, and it writes them
' with GrabacionBD only after the adapter's Update has inserted the detail rows. The table is then
' reset and reused for a second report table, and a final block, run only when idiomaTrad differs
' from one fixed value, writes a series of values fetched through DbLookups.GetOrCreateValue.
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas
    ''' <summary>
    ''' Reads its inputs from class members rather than parameters (Desde, Hasta, tiendaSel,
    ''' impuestoincluido, List_Completo, FacturasPeruChile, migracion, idiomaTrad, Emp_Nombre,
    ''' espacio), so these must be set before it is called.
    ''' </summary>
    Public Sub CrearListadoVentasxPackSpa()
        Dim Sql As String = ""
        Dim MiReader As OleDbDataReader
        Dim MiReader2 As OleDbDataReader
        ' Only filled when the range is a single day (Desde = Hasta); for a longer range it stays
        ' 0.0 and is still written out as 0 at the end.
        Dim ImporteT As Double = 0.0
        ' Counts header rows, not detail rows: it rises once per document in the first three
        ' passes, even for a document whose line query returns nothing, and the returns pass never
        ' touches it.
        Dim NumeroVentas As Long = 0
        ' Both sums rise on sale lines and fall on return lines. In the first two passes only
        ' lines that match one fixed value are counted; in the complete-list pass every line is
        ' counted.
        Dim SumaIvaT As Double = 0.0
        Dim SumaRecT As Double = 0.0
        Dim DevolucionT As Double = 0
        Dim TicketMedioN As Double = 0
        Dim TicketMedio As Double = 0
        ' Doubling each single quote lets the store code sit inside a quoted SQL literal: a code
        ' of O'Brien becomes O''Brien. Every query and statement below that embeds the store uses
        ' this copy, not tiendaSel itself.
        Dim tiendaSelSql As String = Replace(tiendaSel, "'", "''")

        ' This fixed statement runs against the report database before the adapter below loads its
        ' table, so it comes before any detail row is read or inserted.
        bdInformes.GrabacionBD(StringTable.DecodeString(121))
        Dim dt_Datos As New DataTable
        ' The select decides which table the adapter targets and which columns dt_Datos gets, so
        ' every column name used in NewRow below has to exist in that select's result.
        Dim Da_datos As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim Cb_Datos As New OleDbCommandBuilder(Da_datos)
        ' GetInsertCommand(True) names the insert parameters after the table's columns. Update at
        ' the end of the passes relies on this insert command, because every row added here has
        ' the Added state.
        Da_datos.InsertCommand = CType(Cb_Datos.GetInsertCommand(True), OleDbCommand)
        ' Fill loads the existing rows and the schema. Only rows added afterwards are inserted by
        ' Update, so rows already present are not written twice.
        Dim num_regDat As Integer = Da_datos.Fill(dt_Datos)

        ' The total-amount lookup only runs for a single-day report. If the reader returns no row,
        ' ImporteT keeps its 0.0.
        If Desde = Hasta Then
            Sql = StringTable.DecodeString(5224) & Format(Desde, DateFormat) & StringTable.DecodeString(80365) & tiendaSelSql & StringTable.DecodeString(1098)
            MiReader = MainDatabase.ConsultaBD(Sql)
            If MiReader.Read Then
                ImporteT = MiReader.Item(StringTable.DecodeString(5958))
            End If
        End If

        ' First pass: builds the header query from the formatted start and end dates. With a store
        ' selected, a filter embedding the escaped store code three times is appended before the
        ' closing fragment.
        Sql = StringTable.DecodeString(134644) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(7640) & tiendaSelSql & StringTable.DecodeString(120984) & tiendaSelSql & StringTable.DecodeString(121045) & tiendaSelSql & StringTable.DecodeString(40483)
        End If
        Sql &= StringTable.DecodeString(7778)
        MiReader = MainDatabase.ConsultaBD(Sql)
        Dim Linea_Tabla As DataRow
        ' Each header row gets its own line query below, opened while this outer reader is still
        ' open.
        While MiReader.Read
            NumeroVentas += 1
            ' The header's key value is concatenated straight into the SQL text of the line query,
            ' and the store filter is appended again when a store is selected.
            Sql = StringTable.DecodeString(135520) & MiReader.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(135658)
            If tiendaSel <> "" Then
                Sql &= StringTable.DecodeString(129044) & tiendaSelSql & StringTable.DecodeString(1098)
            End If
            MiReader2 = MainDatabase.ConsultaBD(Sql)
            While MiReader2.Read
                ' Header fields (from MiReader) and line fields (from MiReader2) are combined into
                ' one flat row, so every line repeats its document's header data.
                Linea_Tabla = dt_Datos.NewRow
                Linea_Tabla.Item(StringTable.DecodeString(5774)) = MiReader.Item(StringTable.DecodeString(7878))
                Linea_Tabla.Item(StringTable.DecodeString(4360)) = MiReader.Item(StringTable.DecodeString(7899))
                ' The same header field fills two report columns in the sales passes. The returns
                ' pass below puts a combined value in the second column.
                Linea_Tabla.Item(StringTable.DecodeString(5787)) = MiReader.Item(StringTable.DecodeString(7899))
                Linea_Tabla.Item(StringTable.DecodeString(5802)) = MiReader.Item(StringTable.DecodeString(1767))
                Linea_Tabla.Item(StringTable.DecodeString(1835)) = MiReader2.Item(StringTable.DecodeString(15234))
                Linea_Tabla.Item(StringTable.DecodeString(84199)) = MiReader2.Item(StringTable.DecodeString(15158))
                Linea_Tabla.Item(StringTable.DecodeString(5830)) = MiReader2.Item(StringTable.DecodeString(11984))
                Linea_Tabla.Item(StringTable.DecodeString(5868)) = MiReader2.Item(StringTable.DecodeString(15182))
                Linea_Tabla.Item(StringTable.DecodeString(5881)) = MiReader.Item(StringTable.DecodeString(7967))
                Linea_Tabla.Item(StringTable.DecodeString(4456)) = MiReader.Item(StringTable.DecodeString(8083))
                ' All three amounts come from the line amount (a) and the two tax fields (t1, t2).
                ' With tax included, a=121, t1=21, t2=0 gives base 100, tax 21 and total 121.
                ' Without it, a=100 gives base 100, tax 21 and total 121. The reader values are
                ' Object, so this arithmetic is resolved at run time.
                If impuestoincluido Then
                    Linea_Tabla.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138)) - (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                    Linea_Tabla.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                    Linea_Tabla.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138))
                Else
                    Linea_Tabla.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138))
                    Linea_Tabla.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                    Linea_Tabla.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138)) + (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                End If
                If MiReader2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                    SumaIvaT += MiReader2.Item(StringTable.DecodeString(8138))
                    SumaRecT += (1 * MiReader2.Item(StringTable.DecodeString(15158)))
                End If
                ' Fixed label values mark this row's pass. The second pass uses a different second
                ' label, and the complete and returns passes use their own pair.
                Linea_Tabla.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                Linea_Tabla.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(7845)
                ' A line that matches this fixed value gets a prefix in front of its description
                ' column.
                If MiReader2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                    Linea_Tabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29061) & MiReader2.Item(StringTable.DecodeString(11984))
                End If
                ' This check runs after the one above and writes the same column, so when the
                ' header's type field equals 4 its prefix replaces the earlier one instead of
                ' stacking.
                If MiReader.Item(StringTable.DecodeString(8083)) = 4 Then
                    Linea_Tabla.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & MiReader2.Item(StringTable.DecodeString(11984))
                End If
                ' Added rows stay in memory until Da_datos.Update runs after all passes.
                dt_Datos.Rows.Add(Linea_Tabla)
            End While
        End While

        ' Second pass: the same header/line structure and row mapping as the first, with different
        ' query fragments and a different second label. A document found here is counted again in
        ' NumeroVentas.
        Sql = StringTable.DecodeString(135800) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(11626) & tiendaSelSql & StringTable.DecodeString(120984) & tiendaSelSql & StringTable.DecodeString(121045) & tiendaSelSql & StringTable.DecodeString(40483)
        End If
        Sql &= StringTable.DecodeString(11772)
        MiReader = MainDatabase.ConsultaBD(Sql)
        Dim Linea_TablaT1 As DataRow
        While MiReader.Read
            NumeroVentas += 1
            ' The line query again takes the header key by concatenation. Its fragments differ
            ' from the first pass, so the line source can differ as well.
            Sql = StringTable.DecodeString(136708) & MiReader.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(136854)
            If tiendaSel <> "" Then
                Sql &= StringTable.DecodeString(137002) & tiendaSelSql & StringTable.DecodeString(1098)
            End If
            MiReader2 = MainDatabase.ConsultaBD(Sql)
            While MiReader2.Read
                Linea_TablaT1 = dt_Datos.NewRow
                Linea_TablaT1.Item(StringTable.DecodeString(5774)) = MiReader.Item(StringTable.DecodeString(7878))
                Linea_TablaT1.Item(StringTable.DecodeString(4360)) = MiReader.Item(StringTable.DecodeString(7899))
                Linea_TablaT1.Item(StringTable.DecodeString(5787)) = MiReader.Item(StringTable.DecodeString(7899))
                Linea_TablaT1.Item(StringTable.DecodeString(5802)) = MiReader.Item(StringTable.DecodeString(1767))
                Linea_TablaT1.Item(StringTable.DecodeString(1835)) = MiReader2.Item(StringTable.DecodeString(15234))
                Linea_TablaT1.Item(StringTable.DecodeString(84199)) = MiReader2.Item(StringTable.DecodeString(15158))
                Linea_TablaT1.Item(StringTable.DecodeString(5830)) = MiReader2.Item(StringTable.DecodeString(11984))
                Linea_TablaT1.Item(StringTable.DecodeString(5868)) = MiReader2.Item(StringTable.DecodeString(15182))
                Linea_TablaT1.Item(StringTable.DecodeString(5881)) = MiReader.Item(StringTable.DecodeString(7967))
                Linea_TablaT1.Item(StringTable.DecodeString(4456)) = MiReader.Item(StringTable.DecodeString(8083))
                If impuestoincluido Then
                    Linea_TablaT1.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138)) - (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                    Linea_TablaT1.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                    Linea_TablaT1.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138))
                Else
                    Linea_TablaT1.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138))
                    Linea_TablaT1.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                    Linea_TablaT1.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138)) + (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                End If
                If MiReader2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(15337) Then
                    SumaIvaT += MiReader2.Item(StringTable.DecodeString(8138))
                    SumaRecT += (1 * MiReader2.Item(StringTable.DecodeString(15158)))
                End If
                Linea_TablaT1.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(29035)
                ' IIf evaluates both branches before choosing. Both are plain decoded strings, so
                ' only the FacturasPeruChile flag decides which label is stored.
                Linea_TablaT1.Item(StringTable.DecodeString(1912)) = IIf(FacturasPeruChile, StringTable.DecodeString(137075), StringTable.DecodeString(137128))
                If MiReader2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                    Linea_TablaT1.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29061) & MiReader2.Item(StringTable.DecodeString(11984))
                End If
                If MiReader.Item(StringTable.DecodeString(8083)) = 4 Then
                    Linea_TablaT1.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & MiReader2.Item(StringTable.DecodeString(11984))
                End If
                dt_Datos.Rows.Add(Linea_TablaT1)
            End While
        End While

        Dim Linea_TablaT2 As DataRow
        ' Third pass, only when List_Completo is set. It uses its own header and line queries but
        ' fills the same columns.
        If List_Completo Then
            Sql = StringTable.DecodeString(131524) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
            If tiendaSel <> "" Then
                Sql &= StringTable.DecodeString(14844) & tiendaSelSql & StringTable.DecodeString(14941) & tiendaSelSql & StringTable.DecodeString(92826) & tiendaSelSql & StringTable.DecodeString(1098)
            End If
            Sql &= StringTable.DecodeString(15000)
            MiReader = MainDatabase.ConsultaBD(Sql)
            While MiReader.Read
                ' These headers also add to NumeroVentas, so the count depends on List_Completo.
                NumeroVentas += 1
                Sql = StringTable.DecodeString(137181) & MiReader.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(137367)
                If tiendaSel <> "" Then
                    Sql &= StringTable.DecodeString(134123) & tiendaSelSql & StringTable.DecodeString(1098)
                End If
                MiReader2 = MainDatabase.ConsultaBD(Sql)
                While MiReader2.Read
                    Linea_TablaT2 = dt_Datos.NewRow
                    Linea_TablaT2.Item(StringTable.DecodeString(5774)) = MiReader.Item(StringTable.DecodeString(7878))
                    Linea_TablaT2.Item(StringTable.DecodeString(4360)) = MiReader.Item(StringTable.DecodeString(7899))
                    Linea_TablaT2.Item(StringTable.DecodeString(5787)) = MiReader.Item(StringTable.DecodeString(7899))
                    Linea_TablaT2.Item(StringTable.DecodeString(5802)) = MiReader.Item(StringTable.DecodeString(1767))
                    Linea_TablaT2.Item(StringTable.DecodeString(1835)) = MiReader2.Item(StringTable.DecodeString(15234))
                    Linea_TablaT2.Item(StringTable.DecodeString(84199)) = MiReader2.Item(StringTable.DecodeString(15158))
                    Linea_TablaT2.Item(StringTable.DecodeString(5830)) = MiReader2.Item(StringTable.DecodeString(11984))
                    Linea_TablaT2.Item(StringTable.DecodeString(5868)) = MiReader2.Item(StringTable.DecodeString(15182))
                    Linea_TablaT2.Item(StringTable.DecodeString(5881)) = MiReader.Item(StringTable.DecodeString(7967))
                    Linea_TablaT2.Item(StringTable.DecodeString(4456)) = MiReader.Item(StringTable.DecodeString(8083))
                    If impuestoincluido Then
                        Linea_TablaT2.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138)) - (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                        Linea_TablaT2.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                        Linea_TablaT2.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138))
                    Else
                        Linea_TablaT2.Item(StringTable.DecodeString(4404)) = MiReader2.Item(StringTable.DecodeString(8138))
                        Linea_TablaT2.Item(StringTable.DecodeString(5894)) = MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))
                        Linea_TablaT2.Item(StringTable.DecodeString(37425)) = MiReader2.Item(StringTable.DecodeString(8138)) + (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                    End If
                    ' Unlike the first two passes, every line here adds to both sums without the
                    ' fixed-value check.
                    SumaIvaT += MiReader2.Item(StringTable.DecodeString(8138))
                    SumaRecT += (1 * MiReader2.Item(StringTable.DecodeString(15158)))
                    If MiReader2.Item(StringTable.DecodeString(15247)) = StringTable.DecodeString(29012) Then
                        Linea_TablaT2.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(29061) & MiReader2.Item(StringTable.DecodeString(11984))
                    End If
                    If MiReader.Item(StringTable.DecodeString(8083)) = 4 Then
                        Linea_TablaT2.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(11953) & MiReader2.Item(StringTable.DecodeString(11984))
                    End If
                    ' The labels are set after the prefix overrides. This is harmless because they
                    ' write different columns from the description column.
                    Linea_TablaT2.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(15346)
                    Linea_TablaT2.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(15349)
                    dt_Datos.Rows.Add(Linea_TablaT2)
                End While
            End While
        End If

        ' A single aggregate for returns over the range. A missing row leaves 0, and a DBNull
        ' aggregate also becomes 0.
        Sql = StringTable.DecodeString(94675) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(94815) & tiendaSelSql & StringTable.DecodeString(1098)
        End If
        MiReader = MainDatabase.ConsultaBD(Sql)
        If MiReader.Read Then
            ' IsDBNull guards the case where the aggregate has no rows to sum, which would
            ' otherwise fail the conversion to Double.
            DevolucionT = IIf(IsDBNull(MiReader(StringTable.DecodeString(62499))), 0, MiReader(StringTable.DecodeString(62499)))
        End If

        ' Fourth pass: returns. These header rows do not change NumeroVentas, and every amount
        ' they produce is stored with its sign flipped.
        Sql = StringTable.DecodeString(94878) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(1036)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(67732) & tiendaSelSql & StringTable.DecodeString(14941) & tiendaSelSql & StringTable.DecodeString(92826) & tiendaSelSql & StringTable.DecodeString(1098)
        End If
        Sql &= StringTable.DecodeString(15000)
        MiReader = MainDatabase.ConsultaBD(Sql)
        Dim Linea_TablaDev As DataRow
        While MiReader.Read
            ' The line query for each returned document is keyed by the header value, with the
            ' same optional store filter.
            Sql = StringTable.DecodeString(95792) & MiReader.Item(StringTable.DecodeString(8320)) & StringTable.DecodeString(137513)
            If tiendaSel <> "" Then
                Sql &= StringTable.DecodeString(95917) & tiendaSelSql & StringTable.DecodeString(1098)
            End If
            MiReader2 = MainDatabase.ConsultaBD(Sql)
            While MiReader2.Read
                Linea_TablaDev = dt_Datos.NewRow
                Linea_TablaDev.Item(StringTable.DecodeString(5774)) = MiReader.Item(StringTable.DecodeString(7878))
                Linea_TablaDev.Item(StringTable.DecodeString(4360)) = MiReader.Item(StringTable.DecodeString(7899))
                ' This column joins the header field with a separator and a second header field,
                ' so return rows carry an extra reference that sale rows do not.
                Linea_TablaDev.Item(StringTable.DecodeString(5787)) = MiReader.Item(StringTable.DecodeString(7899)) & StringTable.DecodeString(18597) & MiReader.Item(StringTable.DecodeString(18604))
                Linea_TablaDev.Item(StringTable.DecodeString(5802)) = MiReader.Item(StringTable.DecodeString(1767))
                Linea_TablaDev.Item(StringTable.DecodeString(1835)) = MiReader2.Item(StringTable.DecodeString(15234))
                ' The negated quantity-style value lets a report summing this column net returns
                ' against sales.
                Linea_TablaDev.Item(StringTable.DecodeString(84199)) = -MiReader2.Item(StringTable.DecodeString(15158))
                ' Every return description gets a fixed prefix. The sale passes' conditional
                ' prefixes are not applied here.
                Linea_TablaDev.Item(StringTable.DecodeString(5830)) = StringTable.DecodeString(18627) & MiReader2.Item(StringTable.DecodeString(11984))
                Linea_TablaDev.Item(StringTable.DecodeString(5868)) = MiReader2.Item(StringTable.DecodeString(15182))
                Linea_TablaDev.Item(StringTable.DecodeString(5881)) = MiReader.Item(StringTable.DecodeString(7967))
                Linea_TablaDev.Item(StringTable.DecodeString(4456)) = MiReader.Item(StringTable.DecodeString(8083))
                ' This is the same split as the sale passes, with each result negated. With tax
                ' included, a=121 and t1=21 give base -100, tax -21 and total -121.
                If impuestoincluido Then
                    Linea_TablaDev.Item(StringTable.DecodeString(4404)) = -(MiReader2.Item(StringTable.DecodeString(8138)) - (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))))
                    Linea_TablaDev.Item(StringTable.DecodeString(5894)) = -(MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                    Linea_TablaDev.Item(StringTable.DecodeString(37425)) = -MiReader2.Item(StringTable.DecodeString(8138))
                Else
                    Linea_TablaDev.Item(StringTable.DecodeString(4404)) = -MiReader2.Item(StringTable.DecodeString(8138))
                    Linea_TablaDev.Item(StringTable.DecodeString(5894)) = -(MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168)))
                    Linea_TablaDev.Item(StringTable.DecodeString(37425)) = -(MiReader2.Item(StringTable.DecodeString(8138)) + (MiReader2.Item(StringTable.DecodeString(8151)) + MiReader2.Item(StringTable.DecodeString(8168))))
                End If
                ' Return lines are taken off both running sums unconditionally, mirroring the
                ' complete-list pass's additions.
                SumaIvaT -= MiReader2.Item(StringTable.DecodeString(8138))
                SumaRecT -= (1 * MiReader2.Item(StringTable.DecodeString(15158)))
                Linea_TablaDev.Item(StringTable.DecodeString(1884)) = StringTable.DecodeString(18735)
                Linea_TablaDev.Item(StringTable.DecodeString(1912)) = StringTable.DecodeString(95987)
                dt_Datos.Rows.Add(Linea_TablaDev)
            End While
        End While

        ' Another single-value aggregate over the whole range. DBNull or no row leaves it at 0.
        Sql = StringTable.DecodeString(72104) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(72229) & tiendaSelSql & StringTable.DecodeString(1098)
        End If
        MiReader = MainDatabase.ConsultaBD(Sql)
        If MiReader.Read Then
            TicketMedioN = IIf(IsDBNull(MiReader(StringTable.DecodeString(62499))), 0, MiReader(StringTable.DecodeString(62499)))
        End If

        ' A further lookup that runs only for a single-day report. For a range of several days
        ' TicketMedio stays 0.
        If Desde = Hasta Then
            Sql = StringTable.DecodeString(71985) & Format(Desde, DateFormat) & StringTable.DecodeString(7637)
            If tiendaSel <> "" Then
                Sql &= StringTable.DecodeString(69762) & tiendaSelSql & StringTable.DecodeString(1098)
            End If
            MiReader = MainDatabase.ConsultaBD(Sql)
            If MiReader.Read Then
                TicketMedio = IIf(IsDBNull(MiReader(StringTable.DecodeString(62499))), 0, MiReader(StringTable.DecodeString(62499)))
            End If
        End If
        ' Inserts every row added in the four passes through the generated insert command. It has
        ' to run before dt_Datos.Reset below, which would otherwise discard the pending rows.
        Dim num_regDa As Integer = Da_datos.Update(dt_Datos)

        ' Replace takes a string, so the Double is first converted to text with the current
        ' culture. One fixed substring is then swapped for another before the value is
        ' concatenated into the statement.
        bdInformes.GrabacionBD(StringTable.DecodeString(21725) & Replace(SumaIvaT, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(21925) & Replace(SumaRecT, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(21988) & Replace(ImporteT, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' The Long count goes through the same string conversion and substitution as the Double
        ' totals.
        bdInformes.GrabacionBD(StringTable.DecodeString(22053) & Replace(NumeroVentas, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(22118) & Replace(TicketMedioN, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        bdInformes.GrabacionBD(StringTable.DecodeString(22183) & Replace(DevolucionT, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        ' The company name is quote-escaped like the store code. The dates use ToShortDateString,
        ' so their format follows the current culture, not DateFormat.
        bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Replace(Emp_Nombre, "'", "''") & StringTable.DecodeString(2031) & espacio & StringTable.DecodeString(22248) & Desde.ToShortDateString & StringTable.DecodeString(22313) & Hasta.ToShortDateString & StringTable.DecodeString(7637))

        ' With migracion set, an extra statement that embeds the escaped store code is written.
        If migracion Then
            bdInformes.GrabacionBD(StringTable.DecodeString(2282) & tiendaSelSql & StringTable.DecodeString(1098))
        End If
        bdInformes.GrabacionBD(StringTable.DecodeString(22378))

        ' Reset removes both the rows and the columns, so the following Fill rebuilds the schema
        ' from the new select instead of mixing it with the first table's layout.
        dt_Datos.Reset()
        ' A new adapter and command builder are needed because the insert command is tied to the
        ' adapter's select; reusing the old one would insert into the first table.
        Da_datos = New OleDbDataAdapter(StringTable.DecodeString(22429), conexionInformes)
        Cb_Datos = New OleDbCommandBuilder(Da_datos)
        Da_datos.InsertCommand = CType(Cb_Datos.GetInsertCommand(True), OleDbCommand)
        num_regDat = Da_datos.Fill(dt_Datos)
        ' This query covers the same date range and optional store filter. Each result row maps
        ' four source fields onto four report columns, with no per-document inner query.
        Sql = StringTable.DecodeString(22480) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(7637)
        If tiendaSel <> "" Then
            Sql &= StringTable.DecodeString(22991) & tiendaSelSql & StringTable.DecodeString(1098)
        End If
        MiReader = MainDatabase.ConsultaBD(Sql)
        Dim linea_TablaDD As DataRow
        While MiReader.Read
            linea_TablaDD = dt_Datos.NewRow
            linea_TablaDD.Item(StringTable.DecodeString(1944)) = MiReader(StringTable.DecodeString(1726))
            linea_TablaDD.Item(StringTable.DecodeString(1957)) = MiReader(StringTable.DecodeString(23030))
            linea_TablaDD.Item(StringTable.DecodeString(1754)) = MiReader(StringTable.DecodeString(23039))
            linea_TablaDD.Item(StringTable.DecodeString(5802)) = MiReader(StringTable.DecodeString(23052))
            ' Rows are added as Added, so the Update below inserts all of them.
            dt_Datos.Rows.Add(linea_TablaDD)
        End While
        ' The returned count is stored but not used afterwards.
        num_regDa = Da_datos.Update(dt_Datos)
        ' The block of label statements runs only when idiomaTrad differs from this one fixed
        ' value. Otherwise none of these report values are written.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            ' Each statement embeds the value that DbLookups.GetOrCreateValue returns from
            ' MainDatabase for a fixed key, closed with the same trailing fragment used after
            ' quoted values elsewhere.
            bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7899)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32205)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32812) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32440) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31878) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32579)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(31937) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32673)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32011) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32761)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32087) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32871)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32146) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33077)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32220) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33299)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32294) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33397)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32370) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(82141)) & StringTable.DecodeString(1098))
            ' These two labels also append a date, the start and then the end of the range, in
            ' ToShortDateString format.
            bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(82168) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(126934)) & StringTable.DecodeString(1098))
        End If

    End Sub
End Class
