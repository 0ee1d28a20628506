' Fills the consumption grid with every history record found for the current bono number between
' the two date pickers, drawing on up to two databases. When the form's database name matches a
' set value and a file database sits beside the executable, two queries run over OLE DB first and
' the second's rows are painted yellow. The form's main connection then supplies plain rows,
' yellow rows, fixed-value light-blue rows and, for a set of database names, light-green rows.
' Only that last case sorts the grid, so otherwise rows stay in the order they were added.
Imports System.Data.OleDb
Imports System.IO
Imports Utilidades

Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    Private Sub LoadConsumoGrid()

        ' Only sets the form's auto-refresh flag from a table constant; nothing else in this
        ' method reads it.
        _autoRefresh = App.IntConstants.ResolveInt(5760) <> 0

        Dim Historias As String = ""

        ' Rows are cleared only when the count exceeds a table threshold; otherwise any rows
        ' already present stay and each query below appends after them.
        If gridConsumo.Rows.Count > App.IntConstants.ResolveInt(5764) Then
            gridConsumo.Rows.Clear()
        End If

        gridConsumo.Columns(App.StringTable.ResolveString(25133)).Visible = App.IntConstants.ResolveInt(5768) <> 0

        ' The file-database section runs only on an exact match of the database name, and is
        ' skipped silently when the file below is absent.
        If _databaseName = App.StringTable.ResolveString(25154) Then

            Dim ArchivoBD As String = App.StringTable.ResolveString(25161)

            ' The path is the startup folder, a separator entry and the file name, the same three
            ' parts joined into the connection string below.
            If File.Exists(Application.StartupPath & App.StringTable.ResolveString(21443) & ArchivoBD) Then

                Dim CadenaConexion As String = App.StringTable.ResolveString(197) & Application.StartupPath &
                    App.StringTable.ResolveString(21443) & ArchivoBD & App.StringTable.ResolveString(25176)

                Dim ConexionOle As OleDbConnection = New OleDbConnection(CadenaConexion)

                ' A freshly constructed OleDbConnection starts Closed, so in practice this always
                ' opens it; ConexionBD then receives an already open connection.
                If ConexionOle.State = ConnectionState.Closed Then
                    ConexionOle.Open()
                End If

                Dim Conexion As ConexionBD = New ConexionBD(ConexionOle)

                ' Each query is the bono number and the from/to dates, formatted with the form's
                ' date format, joined between string-table fragments.
                Historias = App.StringTable.ResolveString(25263) & CStr(_bonoNumber) & App.StringTable.ResolveString(26201) &
                            Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                            Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(26313)

                ' DataTableReader reads from an in-memory DataTable, so each row below is copied
                ' from data already fetched.
                Dim Reader As DataTableReader = Conexion.ConsultaBD_DataTableReader(Historias)

                While Reader.Read

                    Dim n As Integer = gridConsumo.Rows.Add

                    ' The consumption id cell is left empty for every row added in this method.
                    gridConsumo.Rows(n).Cells("ConIdConsumo").Value = ""
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22705)).Value = Reader(App.StringTable.ResolveString(22705))
                    ' The display cell and the source column use different table keys, and the
                    ' value passes through Format with a format string from the table.
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
                    ' Here and on the next two lines the grid column and the source column have
                    ' different keys, so the mapping is not one-to-one by name.
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22831)).Value = Reader(App.StringTable.ResolveString(22822))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Reader(App.StringTable.ResolveString(22854))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader(App.StringTable.ResolveString(5832))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22946)).Value = Reader(App.StringTable.ResolveString(22946))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22955)).Value = Reader(App.StringTable.ResolveString(22955))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26471)).Value = Reader(App.StringTable.ResolveString(26471))
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26492)).Value = Reader(App.StringTable.ResolveString(26492))

                End While

                ' Closing before the variable is reused for the next query releases the first
                ' reader.
                Reader.Close()

                ' Same bono and date filter, but built from different fragments; its rows are the
                ' ones marked yellow below.
                Historias = App.StringTable.ResolveString(26509) & CStr(_bonoNumber) & App.StringTable.ResolveString(27623) &
                            Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                            Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(27744)

                Reader = Conexion.ConsultaBD_DataTableReader(Historias)

                While Reader.Read

                    Dim i As Integer = gridConsumo.Rows.Add

                    gridConsumo.Rows(i).Cells("ConIdConsumo").Value = ""
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(22705)).Value = Reader(App.StringTable.ResolveString(22705))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(22831)).Value = Reader(App.StringTable.ResolveString(22822))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(26413)).Value = Reader(App.StringTable.ResolveString(22854))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(26444)).Value = Reader(App.StringTable.ResolveString(5832))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(22946)).Value = Reader(App.StringTable.ResolveString(22946))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(22955)).Value = Reader(App.StringTable.ResolveString(22955))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(26471)).Value = Reader(App.StringTable.ResolveString(26471))
                    gridConsumo.Rows(i).Cells(App.StringTable.ResolveString(26492)).Value = Reader(App.StringTable.ResolveString(26492))

                    ' Yellow tells these rows apart from those of the first query, which keep the
                    ' default colour.
                    gridConsumo.Rows(i).DefaultCellStyle.BackColor = Color.Yellow

                End While

                Reader.Close()

                ' Closed only on the normal path; both readers have been closed by now.
                ConexionOle.Close()

            End If

        End If

        Dim Reader2 As DataTableReader

        Historias = App.StringTable.ResolveString(28140) & CStr(_bonoNumber) & App.StringTable.ResolveString(26201) &
                    Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                    Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(26313)

        ' Everything from here runs on every call, whatever the database name, through the form's
        ' own connection, which must already be usable.
        Reader2 = _dbConnection.ConsultaBD_DataTableReader(Historias)

        While Reader2.Read

            Dim n As Integer = gridConsumo.Rows.Add

            gridConsumo.Rows(n).Cells("ConIdConsumo").Value = ""
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22705)).Value = Reader2(App.StringTable.ResolveString(22705))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader2(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22831)).Value = Reader2(App.StringTable.ResolveString(22822))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Reader2(App.StringTable.ResolveString(22854))

            ' A field is compared with a Boolean drawn from a table constant; on a match the
            ' amount cell is the sum of two fields, with a DBNull second field replaced by a table
            ' constant. For example, 10 and 2.5 give 12.5.
            If Reader2(App.StringTable.ResolveString(29228)) = (App.IntConstants.ResolveInt(5904) <> 0) Then

                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader2(App.StringTable.ResolveString(5832)) +
                    IIf(IsDBNull(Reader2(App.StringTable.ResolveString(29261))), App.IntConstants.ResolveInt(5912), Reader2(App.StringTable.ResolveString(29261)))

            Else
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader2(App.StringTable.ResolveString(5832))
            End If

            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22946)).Value = Reader2(App.StringTable.ResolveString(22946))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22955)).Value = Reader2(App.StringTable.ResolveString(22955))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26471)).Value = Reader2(App.StringTable.ResolveString(26471))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26492)).Value = Reader2(App.StringTable.ResolveString(26492))

            ' Or, not OrElse, so all five Contains checks run; any match enables the
            ' shared-employee lookup for this row.
            If _databaseName.Contains(App.StringTable.ResolveString(29278)) Or _databaseName.Contains(App.StringTable.ResolveString(29295)) Or
               _databaseName.Contains(App.StringTable.ResolveString(29316)) Or _databaseName.Contains(App.StringTable.ResolveString(29323)) Or
               _databaseName.Contains(App.StringTable.ResolveString(29340)) Then

                ' Called once per row with the record id converted to Long, so a non-numeric id
                ' throws here.
                Dim Empleados As String = ObtenerEmpleadosVentasCompartidas(_dbConnection, CLng(Reader2(App.StringTable.ResolveString(22705))), App.IntConstants.ResolveInt(5916) <> 0)

                ' The employee cell is replaced only when the returned text is longer than a table
                ' threshold; otherwise the value read from the query stays.
                If Empleados.Length > App.IntConstants.ResolveInt(5920) Then
                    gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Empleados
                End If

            End If

        End While

        Reader2.Close()

        ' Runs after the main rows and before the light-blue rows, which fixes its place in
        ' insertion order when no sort follows.
        LoadConsumptionRows(App.IntConstants.ResolveInt(5924) <> 0)

        Historias = App.StringTable.ResolveString(29357) & CStr(_bonoNumber) & App.StringTable.ResolveString(30251) &
                    Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                    Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(30336)

        Reader2 = _dbConnection.ConsultaBD_DataTableReader(Historias)

        While Reader2.Read

            Dim n As Integer = gridConsumo.Rows.Add

            gridConsumo.Rows(n).Cells("ConIdConsumo").Value = ""
            ' The id cell is blanked and the record id moves to a separate column; the cells below
            ' use table constants in place of read values.
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22705)).Value = ""
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(30427)).Value = Reader2(App.StringTable.ResolveString(22705))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader2(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22831)).Value = App.StringTable.ResolveString(30448)
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Reader2(App.StringTable.ResolveString(22854))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader2(App.StringTable.ResolveString(5832))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22946)).Value = Reader2(App.StringTable.ResolveString(22946))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26471)).Value = App.StringTable.ResolveString(30477)
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26492)).Value = App.IntConstants.ResolveInt(5960)

            ' Light blue marks the rows from this query, which fill several cells with fixed
            ' values.
            gridConsumo.Rows(n).DefaultCellStyle.BackColor = Color.LightBlue

        End While

        Reader2.Close()

        ' Reuses the fragments of the second file-database query with a different ending, now run
        ' against the main connection; its rows are marked yellow as before.
        Historias = App.StringTable.ResolveString(26509) & CStr(_bonoNumber) & App.StringTable.ResolveString(27623) &
                    Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                    Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(30480)

        Reader2 = _dbConnection.ConsultaBD_DataTableReader(Historias)

        While Reader2.Read

            Dim n As Integer = gridConsumo.Rows.Add

            gridConsumo.Rows(n).Cells("ConIdConsumo").Value = ""
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22705)).Value = Reader2(App.StringTable.ResolveString(22705))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader2(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22831)).Value = Reader2(App.StringTable.ResolveString(22822))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Reader2(App.StringTable.ResolveString(22854))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader2(App.StringTable.ResolveString(5832))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22946)).Value = Reader2(App.StringTable.ResolveString(22946))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26471)).Value = Reader2(App.StringTable.ResolveString(26471))
            gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26492)).Value = Reader2(App.StringTable.ResolveString(26492))

            gridConsumo.Rows(n).DefaultCellStyle.BackColor = Color.Yellow

        End While

        Reader2.Close()

        If _databaseName.Contains(App.StringTable.ResolveString(29278)) Or _databaseName.Contains(App.StringTable.ResolveString(29295)) Or
           _databaseName.Contains(App.StringTable.ResolveString(29316)) Or _databaseName.Contains(App.StringTable.ResolveString(29323)) Or
           _databaseName.Contains(App.StringTable.ResolveString(29340)) Then

            Historias = App.StringTable.ResolveString(30760) & CStr(_bonoNumber) & App.StringTable.ResolveString(32450) &
                        Format(cldDesde.Value, _dateFormat) & App.StringTable.ResolveString(26298) &
                        Format(cldHasta.Value, _dateFormat) & App.StringTable.ResolveString(32545)
            ' An extra fragment is appended to the finished query before it runs.
            Historias = Historias & App.StringTable.ResolveString(32548)

            Reader2 = _dbConnection.ConsultaBD_DataTableReader(Historias)

            While Reader2.Read

                Dim n As Integer = gridConsumo.Rows.Add

                gridConsumo.Rows(n).Cells("ConIdConsumo").Value = ""
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22705)).Value = ""
                ' As in the light-blue rows, the id cell is blanked and the value goes to yet
                ' another column.
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(32625)).Value = Reader2(App.StringTable.ResolveString(5250))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(4834)).Value = Format(Reader2(App.StringTable.ResolveString(4808)), App.StringTable.ResolveString(24082))
                ' The description joins two table fragments with two read fields.
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22831)).Value = App.StringTable.ResolveString(32646) & Reader2(App.StringTable.ResolveString(32669)) &
                    App.StringTable.ResolveString(32686) & Reader2(App.StringTable.ResolveString(22822))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26413)).Value = Reader2(App.StringTable.ResolveString(22854))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26444)).Value = Reader2(App.StringTable.ResolveString(5832))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22946)).Value = Reader2(App.StringTable.ResolveString(22946))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(22955)).Value = ""
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26471)).Value = Reader2(App.StringTable.ResolveString(26471))
                gridConsumo.Rows(n).Cells(App.StringTable.ResolveString(26492)).Value = Reader2(App.StringTable.ResolveString(26492))

                gridConsumo.Rows(n).DefaultCellStyle.BackColor = Color.LightGreen
                ' Runs on each row read, so the column is hidden only when this query returns at
                ' least one row.
                gridConsumo.Columns("ConFichaPendiente").Visible = False

            End While

            Reader2.Close()

            ' DataGridView.Sort with a comparer needs an unbound grid, which holds because every
            ' row came from Rows.Add; RowComparer decides the final order of all rows, including
            ' those added earlier.
            gridConsumo.Sort(New RowComparer(SortOrder.Ascending))

        End If

    End Sub


End Class
