Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient
Imports BarcodeApp

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the code in _lastScannedCode and appends one grid_productos row per product found,
    ''' trying up to three queries in turn and stopping at the first that returns a row. Every row
    ''' written fills six cells in the same layout: cell 0 is the second name if it is non-empty,
    ''' otherwise the first name; then reference, order, detail, status and the key value held in
    ''' _printedCount. Rows are only added, and the grid is not cleared here, so successive scans
    ''' pile up in the grid.
    ''' </summary>
    Public Sub Buscarproductoporcodigo()
        Dim glsnombre, glsnombre2, glsreferencia, glsdetalle, glsorden, gbsestatus As String
        Dim glsnombretmpunido As String = ""
        ' Resetting first means _printedCount stays 0 when no stage finds a row, and otherwise
        ' holds the key read from the last row processed.
        _printedCount = 0
        ' buscar records a hit in the first stage and buscar2 a hit in the second; the third stage
        ' runs only when both stay False.
        Dim buscar As Boolean = False
        Dim buscar2 As Boolean = False
        Dim k As Integer
        If buscar = False Then
            ' Stage one runs only when _databaseName contains one of these four StringTable
            ' markers. The same four-marker test reappears in all three stages to pick the query
            ' family and the detail path.
            If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                ' The first query text embeds _lastScannedCode three times between fixed
                ' StringTable fragments; the scanned code is inserted exactly as read.
                Dim gsh As String = StringTable.ReadString(37041) & _lastScannedCode & StringTable.ReadString(37803) & _lastScannedCode & StringTable.ReadString(37876) & _lastScannedCode & StringTable.ReadString(37955)
                Dim dr As DataTableReader = _database.ConsultaBD_DataTableReader(gsh)
                ' An If rather than a While, so only the first matching row is used in this stage
                ' even when the query returns several.
                If dr.Read Then
                    ' The key read from this column is kept in the form-level field, so later
                    ' steps, ProductExists and the detail query, all work from this same value.
                    _printedCount = dr(StringTable.ReadString(27771))
                    ' A non-empty value here later replaces the name taken from each detail row,
                    ' so every row added for this key shows the same name.
                    glsnombretmpunido = IIf(IsDBNull(dr(StringTable.ReadString(38016))), "", dr(StringTable.ReadString(38016)))
                    buscar = True
                    If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                        ' ProductExists decides the shape of the output: True expands the key into
                        ' its detail rows, and False adds a single row built from the lookup row
                        ' itself, with empty order and detail cells.
                        If ProductExists(_printedCount) Then
                            ' The detail query embeds the key twice; the loop below adds one grid
                            ' row per detail row returned, and each of those rows carries the same
                            ' key in cell 5.
                            Dim gshsqlejecutar As String = StringTable.ReadString(38057) & _printedCount & StringTable.ReadString(39055) & _printedCount & StringTable.ReadString(39130)
                            Dim dr2 As DataTableReader = _database.ConsultaBD_DataTableReader(gshsqlejecutar)
                            While dr2.Read
                                glsreferencia = dr2(StringTable.ReadString(36982))
                                glsdetalle = dr2(StringTable.ReadString(19597))
                                glsorden = dr2(StringTable.ReadString(19545))
                                gbsestatus = dr2(StringTable.ReadString(36997))
                                ' Example: when glsnombretmpunido is "A" and the detail row's name
                                ' is "B", glsnombre becomes "A"; when glsnombretmpunido is "", it
                                ' becomes "B".
                                If glsnombretmpunido <> "" Then
                                    glsnombre = glsnombretmpunido
                                Else
                                    glsnombre = dr2(StringTable.ReadString(37012))
                                End If
                                ' A DBNull second name becomes "", which makes the check below
                                ' fall back to glsnombre for cell 0.
                                glsnombre2 = IIf(IsDBNull(dr2(StringTable.ReadString(39139))), "", dr2(StringTable.ReadString(39139)))
                                ' k is read before Add so it indexes the appended row; this relies
                                ' on Add putting the row at the end of the grid.
                                k = grid_productos.RowCount
                                grid_productos.Rows.Add()
                                If glsnombre2 <> "" Then
                                    grid_productos.Rows(k).Cells(0).Value = glsnombre2
                                Else
                                    grid_productos.Rows(k).Cells(0).Value = glsnombre
                                End If
                                grid_productos.Rows(k).Cells(1).Value = glsreferencia
                                grid_productos.Rows(k).Cells(2).Value = glsorden
                                grid_productos.Rows(k).Cells(3).Value = glsdetalle
                                grid_productos.Rows(k).Cells(4).Value = gbsestatus
                                grid_productos.Rows(k).Cells(5).Value = _printedCount
                            End While
                            ' The detail reader is closed inside the loop over the outer lookup,
                            ' so each key's reader is released before the next step runs.
                            dr2.Close()
                        Else
                            ' Fallback row for a key ProductExists rejected: name, second name and
                            ' status come from the lookup row, and a null status is shown as "".
                            glsreferencia = dr(StringTable.ReadString(29763))
                            glsnombre = dr(StringTable.ReadString(29792))
                            glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                            gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), "", dr(StringTable.ReadString(29819)))
                            k = grid_productos.RowCount
                            Dim codigo As Integer = grid_productos.Rows.Add()
                            If glsnombre2 <> "" Then
                                grid_productos.Rows(k).Cells(0).Value = glsnombre2
                            Else
                                grid_productos.Rows(k).Cells(0).Value = glsnombre
                            End If
                            grid_productos.Rows(k).Cells(1).Value = glsreferencia
                            grid_productos.Rows(k).Cells(2).Value = ""
                            grid_productos.Rows(k).Cells(3).Value = ""
                            grid_productos.Rows(k).Cells(4).Value = gbsestatus
                            grid_productos.Rows(k).Cells(5).Value = _printedCount
                        End If
                    Else
                        glsreferencia = dr(StringTable.ReadString(29763))
                        glsnombre = dr(StringTable.ReadString(29792))
                        glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                        gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), "", dr(StringTable.ReadString(29819)))
                        k = grid_productos.RowCount
                        Dim codigo As Integer = grid_productos.Rows.Add()
                        If glsnombre2 <> "" Then
                            grid_productos.Rows(k).Cells(0).Value = glsnombre2
                        Else
                            grid_productos.Rows(k).Cells(0).Value = glsnombre
                        End If
                        grid_productos.Rows(k).Cells(1).Value = glsreferencia
                        grid_productos.Rows(k).Cells(2).Value = ""
                        grid_productos.Rows(k).Cells(3).Value = ""
                        grid_productos.Rows(k).Cells(4).Value = gbsestatus
                        grid_productos.Rows(k).Cells(5).Value = _printedCount
                    End If
                End If
                ' Closed only after the detail reader, because the fallback branches still read
                ' columns from dr.
                dr.Close()
            End If
        End If
        ' Stage two runs only when stage one found no row; it uses the same four-marker test, but
        ' a query that embeds the scanned code twice.
        If buscar = False Then
            If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                Dim gsh As String = StringTable.ReadString(39166) & _lastScannedCode & StringTable.ReadString(39948) & _lastScannedCode & StringTable.ReadString(40045)
                Dim dr As DataTableReader = _database.ConsultaBD_DataTableReader(gsh)
                ' As in stage one, only the first returned row is used, and the ProductExists
                ' split and cell layout below match stage one.
                If dr.Read Then
                    _printedCount = dr(StringTable.ReadString(27771))
                    glsnombretmpunido = IIf(IsDBNull(dr(StringTable.ReadString(38016))), "", dr(StringTable.ReadString(38016)))
                    ' Setting buscar2 skips stage three. For example, a miss in stage one followed
                    ' by a hit here gives buscar False and buscar2 True, so the final block does
                    ' not run.
                    buscar2 = True
                    If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                        ' Same detail query and ProductExists split as stage one, keyed on the
                        ' value just read from this stage's lookup row.
                        If ProductExists(_printedCount) Then
                            Dim gshsqlejecutar As String = StringTable.ReadString(38057) & _printedCount & StringTable.ReadString(39055) & _printedCount & StringTable.ReadString(39130)
                            Dim dr2 As DataTableReader = _database.ConsultaBD_DataTableReader(gshsqlejecutar)
                            While dr2.Read
                                glsreferencia = dr2(StringTable.ReadString(36982))
                                glsdetalle = dr2(StringTable.ReadString(19597))
                                glsorden = dr2(StringTable.ReadString(19545))
                                gbsestatus = dr2(StringTable.ReadString(36997))
                                ' The shared name from the lookup row overrides each detail row's
                                ' own name here, as in stage one.
                                If glsnombretmpunido <> "" Then
                                    glsnombre = glsnombretmpunido
                                Else
                                    glsnombre = dr2(StringTable.ReadString(37012))
                                End If
                                glsnombre2 = IIf(IsDBNull(dr2(StringTable.ReadString(39139))), "", dr2(StringTable.ReadString(39139)))
                                k = grid_productos.RowCount
                                Dim codigo As Integer = grid_productos.Rows.Add()
                                If glsnombre2 <> "" Then
                                    grid_productos.Rows(k).Cells(0).Value = glsnombre2
                                Else
                                    grid_productos.Rows(k).Cells(0).Value = glsnombre
                                End If
                                grid_productos.Rows(k).Cells(1).Value = glsreferencia
                                grid_productos.Rows(k).Cells(2).Value = glsorden
                                grid_productos.Rows(k).Cells(3).Value = glsdetalle
                                grid_productos.Rows(k).Cells(4).Value = gbsestatus
                                grid_productos.Rows(k).Cells(5).Value = _printedCount
                            End While
                            dr2.Close()
                        Else
                            ' Lookup-row fallback for this stage: order and detail stay empty, and
                            ' a null status becomes "".
                            glsreferencia = dr(StringTable.ReadString(29763))
                            glsnombre = dr(StringTable.ReadString(29792))
                            glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                            gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), "", dr(StringTable.ReadString(29819)))
                            k = grid_productos.RowCount
                            Dim codigo As Integer = grid_productos.Rows.Add()
                            If glsnombre2 <> "" Then
                                grid_productos.Rows(k).Cells(0).Value = glsnombre2
                            Else
                                grid_productos.Rows(k).Cells(0).Value = glsnombre
                            End If
                            grid_productos.Rows(k).Cells(1).Value = glsreferencia
                            grid_productos.Rows(k).Cells(2).Value = ""
                            grid_productos.Rows(k).Cells(3).Value = ""
                            grid_productos.Rows(k).Cells(4).Value = gbsestatus
                            grid_productos.Rows(k).Cells(5).Value = _printedCount
                        End If
                    Else
                        glsreferencia = dr(StringTable.ReadString(29763))
                        glsnombre = dr(StringTable.ReadString(29792))
                        glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                        gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), "", dr(StringTable.ReadString(29819)))
                        k = grid_productos.RowCount
                        Dim codigo As Integer = grid_productos.Rows.Add()
                        If glsnombre2 <> "" Then
                            grid_productos.Rows(k).Cells(0).Value = glsnombre2
                        Else
                            grid_productos.Rows(k).Cells(0).Value = glsnombre
                        End If
                        grid_productos.Rows(k).Cells(1).Value = glsreferencia
                        grid_productos.Rows(k).Cells(2).Value = ""
                        grid_productos.Rows(k).Cells(3).Value = ""
                        grid_productos.Rows(k).Cells(4).Value = gbsestatus
                        grid_productos.Rows(k).Cells(5).Value = _printedCount
                    End If
                End If
                ' Closing the lookup reader is the last step of stage two, whether or not a row
                ' matched.
                dr.Close()
            End If
        End If
        ' Last resort, used only when neither earlier stage matched. Unlike the first two stages,
        ' every returned row is processed, so one scan can add several grid rows.
        If buscar = False And buscar2 = False Then
            Dim gshsqlejecutar2 As String
            ' The query text depends on which family of markers _databaseName contains: the
            ' four-marker family, two other three-marker families, or a default that reuses the
            ' first family's query.
            If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                gshsqlejecutar2 = StringTable.ReadString(40108) & _lastScannedCode & StringTable.ReadString(37803) & _lastScannedCode & StringTable.ReadString(39948) & _lastScannedCode & StringTable.ReadString(37955)
            ElseIf _databaseName.Contains(StringTable.ReadString(28713)) Or _databaseName.Contains(StringTable.ReadString(28728)) Or _databaseName.Contains(StringTable.ReadString(28741)) Then
                ' The second family's query embeds the scanned code twice, with its own closing
                ' fragment.
                gshsqlejecutar2 = StringTable.ReadString(40890) & _lastScannedCode & StringTable.ReadString(39948) & _lastScannedCode & StringTable.ReadString(41614)
            ElseIf _databaseName.Contains(StringTable.ReadString(29252)) Or _databaseName.Contains(StringTable.ReadString(29273)) Or _databaseName.Contains(StringTable.ReadString(29290)) Then
                ' The third family's query also embeds the code twice, but it shares the closing
                ' fragment used by the first and default queries.
                gshsqlejecutar2 = StringTable.ReadString(41673) & _lastScannedCode & StringTable.ReadString(39948) & _lastScannedCode & StringTable.ReadString(37955)
            Else
                ' A database name that matches no marker gets the same query text as the
                ' four-marker family, with the code embedded three times.
                gshsqlejecutar2 = StringTable.ReadString(40108) & _lastScannedCode & StringTable.ReadString(37803) & _lastScannedCode & StringTable.ReadString(39948) & _lastScannedCode & StringTable.ReadString(37955)
            End If
            Dim dr As DataTableReader = _database.ConsultaBD_DataTableReader(gshsqlejecutar2)
            ' _printedCount is overwritten on each row, so after the loop it holds the key of the
            ' last row read.
            While dr.Read
                _printedCount = dr(StringTable.ReadString(27771))
                glsnombre2 = True
                ' Only the four-marker family expands rows through ProductExists and the detail
                ' query; the other families always take the lookup-row branch below.
                If _databaseName.Contains(StringTable.ReadString(4532)) Or _databaseName.Contains(StringTable.ReadString(4560)) Or _databaseName.Contains(StringTable.ReadString(12728)) Or _databaseName.Contains(StringTable.ReadString(4579)) Then
                    If ProductExists(_printedCount) Then
                        ' This detail query uses different middle and closing fragments from the
                        ' one in stages one and two, although it still embeds the key twice.
                        Dim gshsqlejecutar As String = StringTable.ReadString(38057) & _printedCount & StringTable.ReadString(42371) & _printedCount & StringTable.ReadString(42440)
                        Dim dr2 As DataTableReader = _database.ConsultaBD_DataTableReader(gshsqlejecutar)
                        While dr2.Read
                            glsreferencia = dr2(StringTable.ReadString(36982))
                            glsdetalle = dr2(StringTable.ReadString(19597))
                            glsorden = dr2(StringTable.ReadString(19545))
                            gbsestatus = dr2(StringTable.ReadString(36997))
                            ' No shared-name override applies in this stage; each detail row
                            ' supplies its own name.
                            glsnombre = dr2(StringTable.ReadString(37012))
                            glsnombre2 = IIf(IsDBNull(dr2(StringTable.ReadString(39139))), "", dr2(StringTable.ReadString(39139)))
                            k = grid_productos.RowCount
                            Dim codigo As Integer = grid_productos.Rows.Add()
                            If glsnombre2 <> "" Then
                                grid_productos.Rows(k).Cells(0).Value = glsnombre2
                            Else
                                grid_productos.Rows(k).Cells(0).Value = glsnombre
                            End If
                            grid_productos.Rows(k).Cells(1).Value = glsreferencia
                            grid_productos.Rows(k).Cells(2).Value = glsorden
                            grid_productos.Rows(k).Cells(3).Value = glsdetalle
                            grid_productos.Rows(k).Cells(4).Value = gbsestatus
                            grid_productos.Rows(k).Cells(5).Value = _printedCount
                        End While
                        dr2.Close()
                    Else
                        ' A null reference becomes "" here, and a missing second name falls back
                        ' to another column before cell 0 falls back to glsnombre.
                        glsreferencia = IIf(IsDBNull(dr(StringTable.ReadString(29763))), "", dr(StringTable.ReadString(29763)))
                        glsnombre = dr(StringTable.ReadString(29792))
                        glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                        ' Example: second-name column null and alternate column "C" gives cell 0 =
                        ' "C"; when both are null, cell 0 shows glsnombre.
                        If glsnombre2 = "" Then
                            glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(42445))), "", dr(StringTable.ReadString(42445)))
                        End If
                        ' A null status is replaced by the StringTable default rather than "",
                        ' unlike in the first two stages.
                        gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), StringTable.ReadString(3437), dr(StringTable.ReadString(29819)))
                        k = grid_productos.RowCount
                        Dim codigo As Integer = grid_productos.Rows.Add()
                        If glsnombre2 <> "" Then
                            grid_productos.Rows(k).Cells(0).Value = glsnombre2
                        Else
                            grid_productos.Rows(k).Cells(0).Value = glsnombre
                        End If
                        grid_productos.Rows(k).Cells(1).Value = glsreferencia
                        grid_productos.Rows(k).Cells(2).Value = ""
                        grid_productos.Rows(k).Cells(3).Value = ""
                        grid_productos.Rows(k).Cells(4).Value = gbsestatus
                        grid_productos.Rows(k).Cells(5).Value = _printedCount
                    End If
                Else
                    ' Used for every row when the database name is outside the four-marker family,
                    ' which includes the default query case.
                    glsreferencia = IIf(IsDBNull(dr(StringTable.ReadString(29763))), "", dr(StringTable.ReadString(29763)))
                    ' For the second and third families, the first name is forced to "", so cell 0
                    ' shows only the second or alternate name and is empty when both are missing.
                    If _databaseName.Contains(StringTable.ReadString(28713)) Or _databaseName.Contains(StringTable.ReadString(28728)) Or _databaseName.Contains(StringTable.ReadString(28741)) Or _databaseName.Contains(StringTable.ReadString(29252)) Or _databaseName.Contains(StringTable.ReadString(29273)) Or _databaseName.Contains(StringTable.ReadString(29290)) Then
                        glsnombre = ""
                    Else
                        glsnombre = dr(StringTable.ReadString(29792))
                    End If
                    ' Same two-step name fallback as the branch above: the second-name column
                    ' first, then the alternate column when the first yields "".
                    glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(19665))), "", dr(StringTable.ReadString(19665)))
                    If glsnombre2 = "" Then
                        glsnombre2 = IIf(IsDBNull(dr(StringTable.ReadString(42445))), "", dr(StringTable.ReadString(42445)))
                    End If
                    ' The status default comes from the same StringTable entry as in the
                    ' ProductExists-false branch, so the families show the same placeholder for a
                    ' missing status.
                    gbsestatus = IIf(IsDBNull(dr(StringTable.ReadString(29819))), StringTable.ReadString(3437), dr(StringTable.ReadString(29819)))
                    k = grid_productos.RowCount
                    Dim codigo As Integer = grid_productos.Rows.Add()
                    If glsnombre2 <> "" Then
                        grid_productos.Rows(k).Cells(0).Value = glsnombre2
                    Else
                        grid_productos.Rows(k).Cells(0).Value = glsnombre
                    End If
                    grid_productos.Rows(k).Cells(1).Value = glsreferencia
                    grid_productos.Rows(k).Cells(2).Value = ""
                    grid_productos.Rows(k).Cells(3).Value = ""
                    grid_productos.Rows(k).Cells(4).Value = gbsestatus
                    ' Cell 5 receives the key of this lookup row, so each row added in this loop
                    ' carries its own key.
                    grid_productos.Rows(k).Cells(5).Value = _printedCount
                End If
            End While
            ' Closed after the loop, so the reader stays open while any detail readers for its
            ' rows are opened and closed.
            dr.Close()
        End If
    End Sub
End Class
