' Fills a table of amounts per period by running pairs of queries, one for SelectedYear and one
' for ComparisonYear, and appending one row per result record. Rows are built in memory and
' written in one batch through an OleDb adapter. When HasParsedDate is set and a database file
' exists beside the executable, most of the query families also run against that file before the
' same families run through PrimaryConnection. Return queries store negated amounts, so they
' subtract when amounts are summed. After the adapter's Update, two closing statements go through
' SecondaryConnection with the employee name, date range and title.
Imports App.Resources
Imports Utilidades

Partial Public Class GraficosVentasEmpleados


    ''' <summary>
    ''' All rows are added to one DataTable and inserted together at the end. Rows from the optional
    ''' extra database come first, then rows from PrimaryConnection. Each query family runs twice in
    ''' a fixed order, first for SelectedYear and then for ComparisonYear, with the same
    ''' SelectedMonth filter both times so the two periods cover matching spans.
    ''' </summary>
    Private Sub RefreshEmployeeSalesTable()

        '/////////////////////////////////////////////////////////////////
        '    PREPARA LA CONSULTA Y EL TABLA DE DATOS PARA LA INSERCION
        '/////////////////////////////////////////////////////////////////
        Dim consultaSQL As String = ""

        ' Statement 487 is sent through SecondaryConnection before the adapter fills. Any change
        ' it makes to the data the adapter reads is therefore already in place when Fill runs.
        SecondaryConnection.GrabacionBD(StringTable.GetStr(487))

        ' A single reader variable is reused. Each query replaces it, and each While loop reads
        ' the current reader to the end before the next query is built.
        Dim dr As DataTableReader
        Dim tablaVentasEmpelados As New DataTable
        ' The adapter gets AppConfig.ConnectionString rather than either shared connection object,
        ' so Fill and Update run on a connection the adapter manages itself.
        Dim adaptador As New OleDb.OleDbDataAdapter(StringTable.GetStr(532), AppConfig.ConnectionString)
        Dim constructor As New OleDb.OleDbCommandBuilder(adaptador)
        ' The command builder derives the INSERT from the adapter's select text and the schema it
        ' returns. The Boolean argument, True when the EmbeddedData value is nonzero, chooses
        ' whether parameter names follow column names.
        adaptador.InsertCommand = constructor.GetInsertCommand(EmbeddedData.ReadInt32At(936) <> 0)
        ' Fill loads the existing rows and the column layout that NewRow relies on below. Filled
        ' rows stay Unchanged, so the later Update inserts only the rows this method adds.
        adaptador.Fill(tablaVentasEmpelados)


        ' The extra database is queried only when HasParsedDate is True. Otherwise control goes
        ' straight to the PrimaryConnection queries further down.
        If HasParsedDate Then
            '/////////////////////////////////////////////////////////////////
            '                       VENTA NORMAL
            '/////////////////////////////////////////////////////////////////


            Dim BDCPd As String = StringTable.GetStr(577)
            ' The tested path is StartupPath, then folder text 592, then the file name in BDCPd.
            ' If no file is there, this whole block is skipped without error and only the main
            ' database contributes rows.
            If IO.File.Exists(Application.StartupPath & StringTable.GetStr(592) & BDCPd) Then
                '/// CREA UNA CADENA DE CONEXION

                Dim VectorCadena As String() = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(940))
                VectorCadena(EmbeddedData.ReadInt32At(944)) = StringTable.GetStr(607)
                ' The startup path, folder text 592 and BDCPd repeat the pieces of the existence
                ' check above, so the connection points at the file just tested.
                VectorCadena(EmbeddedData.ReadInt32At(948)) = Application.StartupPath
                VectorCadena(EmbeddedData.ReadInt32At(952)) = StringTable.GetStr(592)
                VectorCadena(EmbeddedData.ReadInt32At(956)) = BDCPd
                VectorCadena(EmbeddedData.ReadInt32At(960)) = StringTable.GetStr(700)
                Dim cadenaConexion As String = String.Concat(VectorCadena)
                ' Using closes and disposes the connection at End Using, including when a query or
                ' conversion inside throws. A throw here also skips the adapter Update.
                Using conexionACPD As New OleDb.OleDbConnection(cadenaConexion)
                ' Open is called only when State equals the value read from EmbeddedData. In any
                ' other state the connection is handed to ConexionBD as it is.
                If conexionACPD.State = EmbeddedData.ReadInt32At(964) Then conexionACPD.Open()
                ' Every query in this block goes through conBDCPd, which wraps the connection
                ' opened here. Its use therefore ends with the Using block.
                Dim conBDCPd As New ConexionBD(conexionACPD)

                ' Each query is built as prefix, year digits, an optional month clause and a
                ' suffix. With SelectedMonth = 3 passing the test below, the text is string 787,
                ' the year, string 11717, "3", then string 1608. Without the month clause the
                ' query spans the whole year.
                consultaSQL = StringTable.GetStr(787) & CStr(SelectedYear)
                If SelectedMonth > EmbeddedData.ReadInt32At(968) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
                End If
                consultaSQL = consultaSQL & StringTable.GetStr(1608)

                ' The query runs on the extra database through the wrapper created above, not
                ' through PrimaryConnection.
                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                ' Each reader record gives one new row. An empty result adds nothing and raises no
                ' error.
                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    ' FormatNumber rounds the amount in column 1779 to AppConfig.DecimalPlaces and
                    ' returns text. Its three TriState arguments (leading digit, parentheses for
                    ' negatives, digit grouping) come from EmbeddedData. With 2 places, 1234.567
                    ' becomes the text for 1234.57, and the DataRow converts that text to the
                    ' target column's type on assignment.
                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(972), TriState), CType(EmbeddedData.ReadInt32At(976), TriState), CType(EmbeddedData.ReadInt32At(980), TriState))
                    ' The value in reader column 1815 is copied unchanged into column 1802.
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    ' The period label defaults to the bare year. The next line replaces it when a
                    ' month is selected.
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
                    ' With a month selected, the label is the month name, separator 6425 and the
                    ' year. For SelectedMonth = 3 that is GetMonthName(3), then text 6425, then
                    ' the year digits, so rows from different years stay apart even for the same
                    ' month.
                    If SelectedMonth > EmbeddedData.ReadInt32At(984) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While

                ' This is the same query family for ComparisonYear. It keeps SelectedMonth, so
                ' both periods cover the same month or the whole year.
                consultaSQL = StringTable.GetStr(787) & CStr(ComparisonYear)
                If SelectedMonth > EmbeddedData.ReadInt32At(988) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
                End If

                consultaSQL = consultaSQL & StringTable.GetStr(1608)

                ' The reader for the SelectedYear query is replaced here, and its rows have
                ' already been added.
                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(992), TriState), CType(EmbeddedData.ReadInt32At(996), TriState), CType(EmbeddedData.ReadInt32At(1000), TriState))
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    ' Rows from this query are labelled with ComparisonYear, which is the only
                    ' thing separating them from the SelectedYear rows in the shared table.
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
                    If SelectedMonth > EmbeddedData.ReadInt32At(1004) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While

                ' ShowFullList adds query family 1878, which uses month clause 2994 and suffix
                ' 3103 instead of 11717 and 1608. Its rows get the same label scheme, so they fall
                ' under the same periods as the other rows.
                If ShowFullList Then

                    consultaSQL = StringTable.GetStr(1878) & CStr(SelectedYear)
                    If SelectedMonth > EmbeddedData.ReadInt32At(1008) Then
                        consultaSQL = consultaSQL & StringTable.GetStr(2994) & CStr(SelectedMonth)
                    End If

                    consultaSQL = consultaSQL & StringTable.GetStr(3103)

                    ' This is the third query on the extra database when ShowFullList is on, still
                    ' for SelectedYear.
                    dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                    While dr.Read
                        Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                        drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1012), TriState), CType(EmbeddedData.ReadInt32At(1016), TriState), CType(EmbeddedData.ReadInt32At(1020), TriState))
                        drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                        drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
                        If SelectedMonth > EmbeddedData.ReadInt32At(1024) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

                        tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                    End While

                    ' This is the ComparisonYear counterpart of the full-list query, with the same
                    ' month clause 2994.
                    consultaSQL = StringTable.GetStr(1878) & CStr(ComparisonYear)
                    If SelectedMonth > EmbeddedData.ReadInt32At(1028) Then
                        consultaSQL = consultaSQL & StringTable.GetStr(2994) & CStr(SelectedMonth)
                    End If

                    consultaSQL = consultaSQL & StringTable.GetStr(3103)

                    ' It runs on the same open connection and before any return query, so
                    ' full-list rows precede return rows in the table.
                    dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                    While dr.Read
                        Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                        drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1032), TriState), CType(EmbeddedData.ReadInt32At(1036), TriState), CType(EmbeddedData.ReadInt32At(1040), TriState))
                        drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                        drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
                        If SelectedMonth > EmbeddedData.ReadInt32At(1044) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

                        tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                    End While
                End If
                '/////////////////////////////////////////////////////////////////
                '                       DEVOLUCIONES
                '/////////////////////////////////////////////////////////////////

                consultaSQL = StringTable.GetStr(3279) & CStr(SelectedYear)
                ' Return queries use family 3279 with month clause 3981 and suffix 4062, and are
                ' filtered by the same SelectedMonth test as the other families.
                If SelectedMonth > EmbeddedData.ReadInt32At(1048) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(3981) & CStr(SelectedMonth)
                End If

                consultaSQL = consultaSQL & StringTable.GetStr(4062)

                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    ' The formatted text is parsed back with CDbl and its sign is flipped, so
                    ' return amounts subtract when amounts are summed per period. With 2 places,
                    ' 250.4 is stored as -250.4.
                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = -CDbl(FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1052), TriState), CType(EmbeddedData.ReadInt32At(1056), TriState), CType(EmbeddedData.ReadInt32At(1060), TriState)))
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
                    If SelectedMonth > EmbeddedData.ReadInt32At(1064) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While

                ' This is the ComparisonYear return query, with the same negation applied below.
                consultaSQL = StringTable.GetStr(3279) & CStr(ComparisonYear)
                If SelectedMonth > EmbeddedData.ReadInt32At(1068) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(3981) & CStr(SelectedMonth)
                End If

                consultaSQL = consultaSQL & StringTable.GetStr(4062)

                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    ' These amounts are negated just as in the SelectedYear return loop, so both
                    ' periods treat returns the same way.
                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = -CDbl(FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1072), TriState), CType(EmbeddedData.ReadInt32At(1076), TriState), CType(EmbeddedData.ReadInt32At(1080), TriState)))
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
                    If SelectedMonth > EmbeddedData.ReadInt32At(1084) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While

                ' Family 4208 uses month clause 11717 and suffix 4994. Its amounts keep their
                ' sign, unlike the two return queries before it.
                consultaSQL = StringTable.GetStr(4208) & CStr(SelectedYear)
                If SelectedMonth > EmbeddedData.ReadInt32At(1088) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
                End If

                consultaSQL = consultaSQL & StringTable.GetStr(4994)

                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    ' There is no minus sign here. These rows add to the period total even though
                    ' they sit under the returns header.
                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1092), TriState), CType(EmbeddedData.ReadInt32At(1096), TriState), CType(EmbeddedData.ReadInt32At(1100), TriState))
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
                    If SelectedMonth > EmbeddedData.ReadInt32At(1104) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While

                ' This is the ComparisonYear counterpart. It is the last query on the extra
                ' database, and the connection closes after its loop.
                consultaSQL = StringTable.GetStr(4208) & CStr(ComparisonYear)
                If SelectedMonth > EmbeddedData.ReadInt32At(1108) Then
                    consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
                End If

                consultaSQL = consultaSQL & StringTable.GetStr(4994)

                dr = conBDCPd.ConsultaBD_DataTableReader(consultaSQL)

                While dr.Read
                    Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                    drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1112), TriState), CType(EmbeddedData.ReadInt32At(1116), TriState), CType(EmbeddedData.ReadInt32At(1120), TriState))
                    drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                    drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
                    If SelectedMonth > EmbeddedData.ReadInt32At(1124) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

                    tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

                End While
                End Using
            End If

        End If

        '/////////////////////////////////////////////////////////////////
        '                       NORMAL
        '/////////////////////////////////////////////////////////////////

        consultaSQL = StringTable.GetStr(787) & CStr(SelectedYear)
        ' From here on the queries run whether or not the extra database block ran. Their rows
        ' follow any rows it added.
        If SelectedMonth > EmbeddedData.ReadInt32At(1128) Then
            consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(1608)

        ' The method neither opens nor closes PrimaryConnection. Every query from here on goes
        ' through it.
        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1132), TriState), CType(EmbeddedData.ReadInt32At(1136), TriState), CType(EmbeddedData.ReadInt32At(1140), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1144) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' The same family runs again for ComparisonYear on the main database, with the same month
        ' filter.
        consultaSQL = StringTable.GetStr(787) & CStr(ComparisonYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1148) Then
            consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(1608)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1152), TriState), CType(EmbeddedData.ReadInt32At(1156), TriState), CType(EmbeddedData.ReadInt32At(1160), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1164) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' Family 5152, with clause 5920 and suffix 6009, runs only against the main database. The
        ' extra database block has no matching query.
        consultaSQL = StringTable.GetStr(5152) & CStr(SelectedYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1168) Then
            consultaSQL = consultaSQL & StringTable.GetStr(5920) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(6009)

        ' It uses PrimaryConnection, and its amounts keep their sign.
        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1172), TriState), CType(EmbeddedData.ReadInt32At(1176), TriState), CType(EmbeddedData.ReadInt32At(1180), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1184) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' This is the ComparisonYear counterpart of family 5152. Its rows are labelled with
        ' ComparisonYear.
        consultaSQL = StringTable.GetStr(5152) & CStr(ComparisonYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1188) Then
            consultaSQL = consultaSQL & StringTable.GetStr(5920) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(6009)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1192), TriState), CType(EmbeddedData.ReadInt32At(1196), TriState), CType(EmbeddedData.ReadInt32At(1200), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1204) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' This is the full-list family again, this time on the main database. It is gated by the
        ' same ShowFullList flag as the earlier block.
        If ShowFullList Then

            consultaSQL = StringTable.GetStr(1878) & CStr(SelectedYear)
            If SelectedMonth > EmbeddedData.ReadInt32At(1208) Then
                consultaSQL = consultaSQL & StringTable.GetStr(2994) & CStr(SelectedMonth)
            End If

            consultaSQL = consultaSQL & StringTable.GetStr(3103)

            ' These are SelectedYear full-list rows from the main database.
            dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

            While dr.Read
                Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1212), TriState), CType(EmbeddedData.ReadInt32At(1216), TriState), CType(EmbeddedData.ReadInt32At(1220), TriState))
                drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
                If SelectedMonth > EmbeddedData.ReadInt32At(1224) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

                tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

            End While

            ' The ComparisonYear full-list query keeps month clause 2994 and suffix 3103.
            consultaSQL = StringTable.GetStr(1878) & CStr(ComparisonYear)
            If SelectedMonth > EmbeddedData.ReadInt32At(1228) Then
                consultaSQL = consultaSQL & StringTable.GetStr(2994) & CStr(SelectedMonth)
            End If

            consultaSQL = consultaSQL & StringTable.GetStr(3103)

            dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

            While dr.Read
                Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

                drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1232), TriState), CType(EmbeddedData.ReadInt32At(1236), TriState), CType(EmbeddedData.ReadInt32At(1240), TriState))
                drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
                drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
                If SelectedMonth > EmbeddedData.ReadInt32At(1244) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

                tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

            End While
        End If

        '/////////////////////////////////////////////////////////////////
        '                       DEVOLUCIONES
        '/////////////////////////////////////////////////////////////////

        consultaSQL = StringTable.GetStr(3279) & CStr(SelectedYear)
        ' These are return queries on the main database. They are built exactly like the earlier
        ' return pair, but read through PrimaryConnection.
        If SelectedMonth > EmbeddedData.ReadInt32At(1248) Then
            consultaSQL = consultaSQL & StringTable.GetStr(3981) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(4062)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            ' The amount is negated after formatting, so a stored value of 80 appears as -80 under
            ' the SelectedYear label.
            drVentasEmpleados.Item(StringTable.GetStr(1760)) = -CDbl(FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1252), TriState), CType(EmbeddedData.ReadInt32At(1256), TriState), CType(EmbeddedData.ReadInt32At(1260), TriState)))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1264) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' This is the ComparisonYear return query. Its amounts are negated below as well.
        consultaSQL = StringTable.GetStr(3279) & CStr(ComparisonYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1268) Then
            consultaSQL = consultaSQL & StringTable.GetStr(3981) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(4062)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = -CDbl(FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1272), TriState), CType(EmbeddedData.ReadInt32At(1276), TriState), CType(EmbeddedData.ReadInt32At(1280), TriState)))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1284) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' Family 4208 runs on the main database with a positive amount, matching its counterpart
        ' on the extra database.
        consultaSQL = StringTable.GetStr(4208) & CStr(SelectedYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1288) Then
            consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(4994)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1292), TriState), CType(EmbeddedData.ReadInt32At(1296), TriState), CType(EmbeddedData.ReadInt32At(1300), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = SelectedYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1304) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(SelectedYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' This is the last query. After its loop the table holds every row to be inserted.
        consultaSQL = StringTable.GetStr(4208) & CStr(ComparisonYear)
        If SelectedMonth > EmbeddedData.ReadInt32At(1308) Then
            consultaSQL = consultaSQL & StringTable.GetStr(11717) & CStr(SelectedMonth)
        End If

        consultaSQL = consultaSQL & StringTable.GetStr(4994)

        dr = PrimaryConnection.ConsultaBD_DataTableReader(consultaSQL)

        While dr.Read
            Dim drVentasEmpleados As DataRow = tablaVentasEmpelados.NewRow

            drVentasEmpleados.Item(StringTable.GetStr(1760)) = FormatNumber(dr.Item(StringTable.GetStr(1779)), AppConfig.DecimalPlaces, CType(EmbeddedData.ReadInt32At(1312), TriState), CType(EmbeddedData.ReadInt32At(1316), TriState), CType(EmbeddedData.ReadInt32At(1320), TriState))
            drVentasEmpleados.Item(StringTable.GetStr(1802)) = dr.Item(StringTable.GetStr(1815))
            drVentasEmpleados.Item(StringTable.GetStr(1844)) = ComparisonYear
            If SelectedMonth > EmbeddedData.ReadInt32At(1324) Then drVentasEmpleados.Item(StringTable.GetStr(1844)) = AppConfig.GetMonthName(SelectedMonth) & StringTable.GetStr(6425) & CStr(ComparisonYear)

            tablaVentasEmpelados.Rows.Add(drVentasEmpleados)

        End While

        ' Update sends one INSERT per row in the Added state through the generated InsertCommand.
        ' If an insert throws, the method stops before the closing statements below, so those run
        ' only after every insert has succeeded.
        adaptador.Update(tablaVentasEmpelados)

        '/////////////////////////////////////////////////////////////////
        '                      ACTUALIZAR DATOS FINALES PROCESO
        '/////////////////////////////////////////////////////////////////
        Dim VectorFinal As String() = StringArrayFactory.CreateArray(EmbeddedData.ReadInt32At(1328))
        VectorFinal(EmbeddedData.ReadInt32At(1332)) = StringTable.GetStr(6165)
        ' Apostrophes are doubled so that the name stays inside a quoted SQL literal. A name with
        ' one apostrophe is sent with two.
        VectorFinal(EmbeddedData.ReadInt32At(1336)) = Replace(EmployeeName, "'", "''")
        VectorFinal(EmbeddedData.ReadInt32At(1340)) = StringTable.GetStr(6226)
        ' ToShortDateString follows the current culture's short date pattern. The date text sent
        ' therefore depends on the machine's regional settings.
        VectorFinal(EmbeddedData.ReadInt32At(1344)) = StartDate.ToShortDateString
        VectorFinal(EmbeddedData.ReadInt32At(1348)) = StringTable.GetStr(6291)
        VectorFinal(EmbeddedData.ReadInt32At(1352)) = EndDate.ToShortDateString
        VectorFinal(EmbeddedData.ReadInt32At(1356)) = StringTable.GetStr(6356)
        ' This statement runs only after Update has finished.
        SecondaryConnection.GrabacionBD(String.Concat(VectorFinal))

        ' The second closing statement embeds Title with its apostrophes doubled, then closing
        ' text 11630.
        SecondaryConnection.GrabacionBD(StringTable.GetStr(6359) _
                                                            & Replace(Title, "'", "''") _
                                                            & StringTable.GetStr(11630))

    End Sub

End Class
