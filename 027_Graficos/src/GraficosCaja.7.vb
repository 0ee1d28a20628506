' Builds a print table for a cash-box chart or report by copying rows from several queries into
' one DataTable, then inserting them through an OleDb adapter. If UseExternalFile is set and the
' external cash-box database exists as a file under the startup folder, that database is read
' first. The main DbConnection is then read with the same pattern plus one extra query. Every row
' gets the same three columns: a rounded amount, a value copied from the reader, and BoxNumber.
' RecordingDb is written to once before the table is filled and twice after the insert, the last
' two times using Description, the date range and Observations.
Imports System.Data.OleDb
Imports App.Resources

Partial Public Class GraficosCaja

    Private Sub FillCashBoxReport()

        Dim consulta As String = ""
        Dim ok As Integer
        Dim Reader As DataTableReader

        ' This runs before the adapter is created, so its effect on the target is already in place
        ' when Fill reads it. Its return value goes into ok, which later calls overwrite.
        ok = RecordingDb.GrabacionBD(StringTable.GetString(487))

        Dim tablaImprimir As New DataTable

        Dim jgComandoDatos As OleDbDataAdapter
        Dim jgConstructorOrdenes As OleDbCommandBuilder

        'el comando Select de la conexión se construye automaticamente
        jgComandoDatos = New OleDbDataAdapter(StringTable.GetString(532), AppConfig.ConnectionString)

        ' The command builder derives the INSERT from the adapter's select text, and passing True
        ' names its parameters after the columns. Only an insert command is set up, so the Update
        ' call at the end can only send new rows.
        jgConstructorOrdenes = New OleDbCommandBuilder(jgComandoDatos)
        jgComandoDatos.InsertCommand =
                        jgConstructorOrdenes.GetInsertCommand(True)

        'Creamos la tabla con la estructura DataTable por defecto
        ok = jgComandoDatos.Fill(tablaImprimir)

        ' At this point tablaImprimir holds the schema from Fill plus any rows that Fill returned.
        ' Those rows arrive Unchanged, so the final Update does not send them again.
        Dim claveTransaccion As String
        Dim conexioncaja As Utilidades.ConexionBD
        Dim BDCaja As OleDbConnection
        Dim conStrCaja As String
        Dim filaCaja1 As DataRow
        Dim filaCaja2 As DataRow
        Dim filaCaja3 As DataRow
        Dim filaCaja4 As DataRow

        ' When UseExternalFile is False or the file is missing, this block is skipped with no
        ' message, and only the main connection contributes rows.
        If UseExternalFile Then

            ' Conexión con la CAJA
            '---------------------------------------
            claveTransaccion = StringTable.GetString(577)

            If IO.File.Exists(Application.StartupPath &
                               StringTable.GetString(592) & claveTransaccion) Then

                ' Se crea la conexión
                '-------------------------------
                conStrCaja = String.Concat(
                                StringTable.GetString(607),
                                Application.StartupPath,
                                StringTable.GetString(592), claveTransaccion,
                                StringTable.GetString(700))

                ' A newly created OleDbConnection starts Closed, so the State check leads to Open
                ' here.
                BDCaja = New OleDbConnection(conStrCaja)
                If BDCaja.State = ConnectionState.Closed Then
                    Call BDCaja.Open()
                End If

                conexioncaja = New Utilidades.ConexionBD(BDCaja)

                consulta = StringTable.GetString(64846)
                Reader = conexioncaja.ConsultaBD_DataTableReader(consulta)

                While Reader.Read
                    filaCaja1 = tablaImprimir.NewRow
                    ' FormatNumber rounds to AppConfig.DecimalPlaces and returns a string, so
                    ' 12.345 with 2 places gives "12.35". The outer call formats that same string
                    ' again. The column therefore receives text, which the DataRow converts to the
                    ' column's type on assignment.
                    filaCaja1(StringTable.GetString(1760)) = FormatNumber(FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces), AppConfig.DecimalPlaces)
                    filaCaja1(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
                    filaCaja1(StringTable.GetString(1844)) = BoxNumber
                    tablaImprimir.Rows.Add(filaCaja1)
                End While

                ' When IncludeAll is False, these rows are left out for both the external source
                ' and the main source.
                If IncludeAll Then
                    consulta = StringTable.GetString(65301)
                    Reader = conexioncaja.ConsultaBD_DataTableReader(consulta)

                    While Reader.Read
                        filaCaja2 = tablaImprimir.NewRow
                        filaCaja2(StringTable.GetString(1760)) = FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces)
                        filaCaja2(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
                        filaCaja2(StringTable.GetString(1844)) = BoxNumber
                        tablaImprimir.Rows.Add(filaCaja2)
                    End While
                End If

                consulta = StringTable.GetString(66043)
                Reader = conexioncaja.ConsultaBD_DataTableReader(consulta)

                While Reader.Read
                    filaCaja3 = tablaImprimir.NewRow
                    ' This query's amounts are stored negated: CDbl turns "12.35" into 12.35, and
                    ' -12.35 is written. They therefore subtract when the amount column is summed.
                    filaCaja3(StringTable.GetString(1760)) = -CDbl(FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces))
                    filaCaja3(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
                    filaCaja3(StringTable.GetString(1844)) = BoxNumber
                    tablaImprimir.Rows.Add(filaCaja3)
                End While

                consulta = StringTable.GetString(66453)
                Reader = conexioncaja.ConsultaBD_DataTableReader(consulta)

                While Reader.Read
                    filaCaja4 = tablaImprimir.NewRow
                    ' Unlike the other queries, this one takes its amount from a different reader
                    ' column.
                    filaCaja4(StringTable.GetString(1760)) = FormatNumber(Reader(StringTable.GetString(31949)), AppConfig.DecimalPlaces)
                    filaCaja4(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
                    filaCaja4(StringTable.GetString(1844)) = BoxNumber
                    tablaImprimir.Rows.Add(filaCaja4)
                End While

                BDCaja.Close()

            End If

        End If

        ' The main connection repeats the external pattern, so rows from both sources end up in
        ' one table with the same BoxNumber.
        consulta = StringTable.GetString(64846)
        Reader = DbConnection.ConsultaBD_DataTableReader(consulta)

        Dim fila1 As DataRow
        While Reader.Read
            fila1 = tablaImprimir.NewRow
            fila1(StringTable.GetString(1760)) = FormatNumber(FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces), AppConfig.DecimalPlaces)
            fila1(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
            fila1(StringTable.GetString(1844)) = BoxNumber
            tablaImprimir.Rows.Add(fila1)
        End While

        ' This extra query is read only from the main connection and is formatted the same way as
        ' the first one.
        consulta = StringTable.GetString(66643)
        Reader = DbConnection.ConsultaBD_DataTableReader(consulta)

        Dim fila2 As DataRow
        While Reader.Read
            fila2 = tablaImprimir.NewRow
            fila2(StringTable.GetString(1760)) = FormatNumber(FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces), AppConfig.DecimalPlaces)
            fila2(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
            fila2(StringTable.GetString(1844)) = BoxNumber
            tablaImprimir.Rows.Add(fila2)
        End While

        Dim fila3 As DataRow
        If IncludeAll Then
            consulta = StringTable.GetString(65301)
            Reader = DbConnection.ConsultaBD_DataTableReader(consulta)

            While Reader.Read
                fila3 = tablaImprimir.NewRow
                fila3(StringTable.GetString(1760)) = FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces)
                fila3(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
                fila3(StringTable.GetString(1844)) = BoxNumber
                tablaImprimir.Rows.Add(fila3)
            End While
        End If

        consulta = StringTable.GetString(66043)
        Reader = DbConnection.ConsultaBD_DataTableReader(consulta)

        Dim fila4 As DataRow
        While Reader.Read
            fila4 = tablaImprimir.NewRow
            fila4(StringTable.GetString(1760)) = -CDbl(FormatNumber(Reader(StringTable.GetString(1779)), AppConfig.DecimalPlaces))
            fila4(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
            fila4(StringTable.GetString(1844)) = BoxNumber
            tablaImprimir.Rows.Add(fila4)
        End While

        consulta = StringTable.GetString(66453)
        Reader = DbConnection.ConsultaBD_DataTableReader(consulta)

        Dim fila5 As DataRow
        While Reader.Read
            fila5 = tablaImprimir.NewRow
            fila5(StringTable.GetString(1760)) = FormatNumber(Reader(StringTable.GetString(31949)), AppConfig.DecimalPlaces)
            fila5(StringTable.GetString(1802)) = Reader(StringTable.GetString(65282))
            fila5(StringTable.GetString(1844)) = BoxNumber
            tablaImprimir.Rows.Add(fila5)
        End While

        ' Sends every row added above through the generated INSERT, and ok receives the number of
        ' rows written.
        ok = jgComandoDatos.Update(tablaImprimir)

        ' Single quotes in Description are doubled, so "it's" becomes "it''s" inside the SQL text.
        ' The from and to dates each appear twice, formatted with the current culture's short date
        ' pattern.
        Dim miConstr As String = String.Concat(
                    StringTable.GetString(6165),
                    Replace(Description, "'", "''"),
                    StringTable.GetString(6226), _fromDate.ToShortDateString,
                    StringTable.GetString(6291), _toDate.ToShortDateString,
                    StringTable.GetString(53734), _fromDate.ToShortDateString,
                    StringTable.GetString(53801), _toDate.ToShortDateString,
                    StringTable.GetString(39354))

        ok = RecordingDb.GrabacionBD(miConstr)

        ' Observations is escaped the same way before it is joined into the last statement.
        ok = RecordingDb.GrabacionBD(StringTable.GetString(6359) & Replace(Observations, "'", "''") & StringTable.GetString(58232))

    End Sub

End Class
