Imports Clientes
Imports System.Data.OleDb
Imports Utilidades

Namespace Global.App
Module QueryHelpers
    ''' <summary>
    ''' Works out the next client code and a phone-box value in three steps: the first query sets
    ''' clientCode (returned ByRef), the second query fills phoneTextBox, then GetRecordCount is
    ''' asked about the box text and code. If its answer passes the threshold, the box takes that
    ''' value and is probed again. While probes still pass, a candidate is stepped upward until one
    ''' fails. The caller's textbox is both output and the input to each probe, so its text ends as
    ''' the last value tried.
    ''' </summary>
    Public Sub LoadNextNumber(connectionDb As ConexionBD, ByRef clientCode As Long, phoneTextBox As System.Windows.Forms.TextBox)
        Dim sql As String
        Dim foundCode As Long

        sql = StringTable.ResolveString(70580)

        Dim reader = connectionDb.ConsultaBD_DataTableReader(sql)

        If reader.Read Then
            ' IIf evaluates both of its branches before choosing, so the column is read twice
            ' whether or not it is DBNull. A null falls back to a resolved default, and that value
            ' decides below whether clientCode is derived from the row.
            Dim phone As Integer = IIf(IsDBNull(reader.Item(StringTable.ResolveString(70703))), IntConstants.ResolveInt(27588), reader.Item(StringTable.ResolveString(70703)))

            If phone > IntConstants.ResolveInt(27592) Then
                ' clientCode is parsed from a second column of the same row and shifted by a
                ' resolved increment. The other two paths below set it to fixed resolved values
                ' instead.
                clientCode = IIf(IsDBNull(Long.Parse(reader(StringTable.ResolveString(70720)))), IntConstants.ResolveInt(27596), Long.Parse(reader(StringTable.ResolveString(70720))) + IntConstants.ResolveInt(27600))
            Else
                clientCode = IntConstants.ResolveInt(27604)
            End If
        Else
            ' With no row at all, clientCode still gets a value, so the caller never keeps a stale
            ' code.
            clientCode = IntConstants.ResolveInt(27608)
        End If

        ' The reader is closed before the variable is reused for the second query.
        reader.Close()

        sql = StringTable.ResolveString(70727)

        ' The lowercased connection string is searched for either of two resolved markers to pick
        ' a backend-specific query. FillReportGrid runs the same test to choose its date syntax,
        ' so both stay in step with one backend check.
        If (LCase(connectionDb._conexion.ConnectionString).Contains(StringTable.ResolveString(324))) Or (LCase(connectionDb._conexion.ConnectionString).Contains(StringTable.ResolveString(333))) Then
            sql = StringTable.ResolveString(70933)
        End If

        reader = connectionDb.ConsultaBD_DataTableReader(sql)

        If reader.Read Then
            ' The field is tested for DBNull first and then for being numeric. The box is cleared,
            ' given the field plus a resolved offset, or given a fallback text. An empty result
            ' set also gets that fallback text.
            If (If(IsDBNull(reader.Item(StringTable.ResolveString(71163))), 1, 0)) = IntConstants.ResolveInt(27612) Then
                If (If(IsNumeric(reader.Item(StringTable.ResolveString(71163))), 1, 0)) = IntConstants.ResolveInt(27616) Then
                    phoneTextBox.Text = ""
                Else
                    ' Adding an Integer to the Object returned by Item is late-bound, so the text
                    ' shown is that sum converted back to a string.
                    phoneTextBox.Text = reader.Item(StringTable.ResolveString(71163)) + IntConstants.ResolveInt(27620)
                End If
            Else
                phoneTextBox.Text = StringTable.ResolveString(37300)
            End If
        Else
            phoneTextBox.Text = StringTable.ResolveString(37300)
        End If

        ' This reader must be closed before GetRecordCount opens its own query on the same
        ' ConexionBD.
        reader.Close()

        ' The probe uses the box text just set above, so the order of these steps matters.
        foundCode = GetRecordCount(connectionDb, phoneTextBox.Text, clientCode)

        ' Above the threshold, the returned value replaces the box text and is checked once more
        ' before any stepping starts.
        If foundCode > IntConstants.ResolveInt(27624) Then
            phoneTextBox.Text = foundCode
            If GetRecordCount(connectionDb, phoneTextBox.Text, clientCode) > IntConstants.ResolveInt(27628) Then
                Dim candidate As Long = foundCode + IntConstants.ResolveInt(27632)
                phoneTextBox.Text = candidate
                ' Each pass runs a fresh query with the new candidate text. The loop ends only
                ' when a candidate's probe no longer passes the threshold, so it may issue many
                ' queries.
                Do While GetRecordCount(connectionDb, phoneTextBox.Text, clientCode) > IntConstants.ResolveInt(27640)
                    candidate = candidate + IntConstants.ResolveInt(27636)
                    phoneTextBox.Text = candidate
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins phoneText and clientCode directly into the query text between three resolved
    ''' fragments. Returns one field of the first row, or a resolved default when no row comes back,
    ''' so callers cannot tell "no row" from a row holding that default.
    ''' </summary>
    Public Function GetRecordCount(connectionDb As ConexionBD, phoneText As String, clientCode As Long) As Long
        Dim reader As DataTableReader = connectionDb.ConsultaBD_DataTableReader(StringTable.ResolveString(71172) & phoneText & StringTable.ResolveString(71275) & clientCode & StringTable.ResolveString(71308))
        Dim foundCode As Long = IntConstants.ResolveInt(27668)

        If reader.Read Then
            foundCode = reader.Item(StringTable.ResolveString(21501))
        End If

        reader.Close()

        Return foundCode
    End Function

    ''' <summary>
    ''' Returns an empty string when the code matches no row, otherwise the named field of the first
    ''' row.
    ''' </summary>
    Public Function GetNameById(connectionDb As ConexionBD, code As Long) As String
        Dim name As String = ""
        Dim reader = connectionDb.ConsultaBD_DataTableReader(StringTable.ResolveString(71347) & code)
        If (reader.Read) Then
            name = reader.Item(StringTable.ResolveString(71485))
        End If

        Return name
    End Function

    ''' <summary>
    ''' Reads the client row for clientCode and then a single settings row, and does nothing unless
    ''' both exist. Reads go through connectionDb, while the two writes go through a new ConexionBD
    ''' built on the passed OleDbConnection. The first write runs before the main statement, which
    ''' is built from client and settings fields.
    ''' </summary>
    Public Sub SaveRecord(connectionDb As ConexionBD, connection As OleDbConnection, clientCode As Long)
        Dim kind As String = StringTable.ResolveString(71492)
        Dim sql As String = StringTable.ResolveString(71509) & clientCode
        Dim clientReader As DataTableReader
        Dim settingsReader As DataTableReader

        clientReader = connectionDb.ConsultaBD_DataTableReader(sql)
        If clientReader.Read Then
            ' A null name becomes an empty string, so the concatenation below never meets DBNull
            ' for this value.
            Dim clientName As String = IIf(IsDBNull(clientReader.Item(StringTable.ResolveString(36569))), "", clientReader.Item(StringTable.ResolveString(36569)))
            settingsReader = connectionDb.ConsultaBD_DataTableReader(StringTable.ResolveString(71586))

            If settingsReader.Read Then
                ' The connection is opened only when its current State matches the resolved value.
                ' OleDbConnection.Open throws if the connection is already open, so this check is
                ' what lets an open connection be reused.
                If (If(CInt(connection.State) = IntConstants.ResolveInt(27672), 1, 0)) = IntConstants.ResolveInt(27676) Then connection.Open()

                Dim saveDb As New ConexionBD(connection)
                ' This first statement always runs before the composed one, including when the
                ' optional part below stays empty.
                saveDb.GrabacionBD(StringTable.ResolveString(71750))

                Dim mobilePrefix As String = ""
                Dim mobileText As String = ""

                ' The optional part is filled only when the settings field is non-null and its
                ' text is longer than the threshold. Otherwise mobilePrefix and mobileText stay
                ' empty and drop out of the statement unchanged.
                If (If(IsDBNull(settingsReader.Item(StringTable.ResolveString(71795))), 1, 0)) = IntConstants.ResolveInt(27680) Then

                    If settingsReader.Item(StringTable.ResolveString(71795)).ToString.Length > IntConstants.ResolveInt(27684) Then
                        mobilePrefix = StringTable.ResolveString(71826)
                        ' The settings value is wrapped between two resolved fragments, so it
                        ' enters the statement already delimited.
                        mobileText = StringTable.ResolveString(37471) & settingsReader.Item(StringTable.ResolveString(71795)) & StringTable.ResolveString(2909)
                        kind = StringTable.ResolveString(71839)
                    End If

                End If

                ' Client fields, clientName and settings fields are spliced in order between
                ' resolved separators. mobilePrefix and mobileText sit in fixed slots, so their
                ' presence or absence changes the statement's shape consistently.
                sql = StringTable.ResolveString(71854) & mobilePrefix & StringTable.ResolveString(71961) & clientReader.Item(StringTable.ResolveString(21469)) & StringTable.ResolveString(3076) & clientReader.Item(StringTable.ResolveString(21482)) & StringTable.ResolveString(71986) & StringTable.ResolveString(2909) & clientName & StringTable.ResolveString(71986) & StringTable.ResolveString(2909) & settingsReader.Item(StringTable.ResolveString(21469)) & StringTable.ResolveString(71986) & StringTable.ResolveString(2909) & settingsReader.Item(StringTable.ResolveString(1779)) & StringTable.ResolveString(3076) & settingsReader.Item(StringTable.ResolveString(36545)) & StringTable.ResolveString(3076) & settingsReader.Item(StringTable.ResolveString(36507)) & StringTable.ResolveString(3076) & settingsReader.Item(StringTable.ResolveString(36526)) & StringTable.ResolveString(71993) & mobileText & StringTable.ResolveString(71998)
                saveDb.GrabacionBD(sql)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a report query, fills a DataSet and rebuilds the grid. Consecutive rows that share
    ''' name and pet are merged into one group, their codes are joined into codeList, and each
    ''' finished group is handed to AddGridRows.
    ''' </summary>
    Public Sub FillReportGrid(connection As OleDbConnection, code As Long, grid As System.Windows.Forms.DataGridView, filterText As String, useFilter As Boolean, Optional fromDate As Date = #1/1/1900#, Optional toDate As Date = #1/1/1900#)

        Dim index As Long = IntConstants.ResolveInt(27688)
        Dim adapter As OleDbDataAdapter
        Dim data As New DataSet
        Dim sql As String
        Dim lastName As String = ""
        Dim lastPet As String = ""
        Dim codeList As String = ""
        Dim ownerName As String = ""
        Dim petLabel As String = ""
        Dim name, pet As String
        Dim dateFormat As String = StringTable.ResolveString(20932)
        Dim useDateTime As Boolean = IntConstants.ResolveInt(27692) <> 0

        ' This is the same backend test as in LoadNextNumber; it switches both the date clause
        ' form and the date format string.
        If LCase(connection.ConnectionString).Contains(StringTable.ResolveString(324)) Or LCase(connection.ConnectionString).Contains(StringTable.ResolveString(333)) Then
            useDateTime = IntConstants.ResolveInt(27696) <> 0
            dateFormat = StringTable.ResolveString(20953)
        End If
        codeList = ""
        ' With useFilter, filterText goes straight into the query text after the code; otherwise a
        ' fixed tail follows the code.
        If useFilter = True Then
            sql = StringTable.ResolveString(72001) & code & StringTable.ResolveString(72515) & filterText & StringTable.ResolveString(2909)
        Else
            sql = StringTable.ResolveString(72584) & code & StringTable.ResolveString(73100)
        End If
        ' A date range is added only when both dates differ from dates built from resolved tick
        ' counts. If just one date differs, no range is applied.
        If (fromDate <> New Date(IntConstants.ResolveLong(27724))) And (toDate <> New Date(IntConstants.ResolveLong(27736))) Then

            If useDateTime = True Then
                sql = sql & StringTable.ResolveString(73105) & Format(fromDate, dateFormat) & StringTable.ResolveString(73148) & Format(toDate, dateFormat) & StringTable.ResolveString(73163)
            Else
                sql = sql & StringTable.ResolveString(73168) & Format(fromDate, dateFormat) & StringTable.ResolveString(26298) & Format(toDate, dateFormat) & StringTable.ResolveString(73211)
            End If
        End If
        ' This fragment is appended after any date clause, so it must stay last.
        sql = sql & StringTable.ResolveString(73216)

        adapter = New OleDbDataAdapter(sql, connection)
        data.Reset()

        adapter.Fill(data, StringTable.ResolveString(73446))
        ' The grid is cleared even when the query returns no rows, so rows from an earlier call
        ' never survive.
        grid.Rows.Clear()
        If data.Tables(StringTable.ResolveString(73446)).Rows.Count > IntConstants.ResolveInt(27804) Then
            With grid
                ' ColumnCount is set first because the Columns(...) lookups that follow need those
                ' columns to exist.
                .ColumnCount = IntConstants.ResolveInt(27808)
                .Columns(IntConstants.ResolveInt(27812)).Visible = IntConstants.ResolveInt(27816) <> 0
                .Columns(IntConstants.ResolveInt(27820)).Visible = IntConstants.ResolveInt(27824) <> 0
                .Columns(IntConstants.ResolveInt(27828)).Visible = IntConstants.ResolveInt(27832) <> 0
                .ColumnHeadersVisible = IntConstants.ResolveInt(27836) <> 0
                .RowHeadersVisible = IntConstants.ResolveInt(27840) <> 0
                .Columns(IntConstants.ResolveInt(27844)).AutoSizeMode = CType(IntConstants.ResolveInt(27848), DataGridViewAutoSizeColumnMode)
                .Columns(IntConstants.ResolveInt(27852)).FillWeight = IntConstants.ResolveSingle(27856)
                .Columns(IntConstants.ResolveInt(27860)).AutoSizeMode = CType(IntConstants.ResolveInt(27864), DataGridViewAutoSizeColumnMode)

                While index < data.Tables(StringTable.ResolveString(73446)).Rows.Count
                    name = IIf(IsDBNull(data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(40387))), "", data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(40387)))
                    pet = IIf(IsDBNull(data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469))), "", data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469)))

                    ' Only adjacent rows merge, so the query's row order decides the grouping.
                    ' Within a group, a row whose field equals the resolved value first adds the
                    ' group separator, then every row's code is appended.
                    If (lastName = name) And (lastPet = pet) Then

                        If data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(4795)) = IntConstants.ResolveInt(27884) Then
                            codeList = codeList & StringTable.ResolveString(23794)
                        End If

                        codeList = codeList & data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(73473))

                    Else

                        ' A change of name or pet flushes the previous group. On the first row
                        ' codeList is still empty, so AddGridRows adds nothing.
                        AddGridRows(codeList, lastName, ownerName, grid, petLabel)

                        ownerName = data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(2912))
                        lastName = data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(40387))
                        lastPet = IIf(IsDBNull(data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469))), "", data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469)))
                        ' The label is the pet (or a fallback) plus a separator plus a Mid slice
                        ' of another field (or a fallback text).
                        petLabel = IIf(IsDBNull(data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469))), StringTable.ResolveString(4778), data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21469))) & StringTable.ResolveString(3076) & Mid(IIf(IsDBNull(data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21482))), StringTable.ResolveString(73496), data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(21482))), IntConstants.ResolveInt(27892), IntConstants.ResolveInt(27896))
                        codeList = data.Tables(StringTable.ResolveString(73446)).Rows(index).Item(StringTable.ResolveString(73473))
                    End If

                    index = index + IntConstants.ResolveInt(27900)

                End While

                ' The last group is never flushed inside the loop, because flushing happens only
                ' on a change, so it is flushed here.
                AddGridRows(codeList, lastName, ownerName, grid, petLabel)

            End With

        End If

    End Sub

    ''' <summary>
    ''' Turns one group into one or more grid rows. Every row carries the normalized full code text
    ''' in allCodes, and only the first chunk's row gets the name in the extra cell.
    ''' </summary>
    Public Sub AddGridRows(ByVal codes As String, name As String, owner As String, ByVal grid As System.Windows.Forms.DataGridView, petLabel As String)

        Dim position, length As Integer
        Dim fullText As String = ""
        Dim piece As String = ""
        Dim allCodes As String = ""

        ' The first replacement's result is stored as allCodes. The second turns the group
        ' separator used in FillReportGrid into the marker that the split loop searches for.
        codes = Replace(codes, StringTable.ResolveString(23996), StringTable.ResolveString(23993), IntConstants.ResolveInt(27904), IntConstants.ResolveInt(27908), CType(IntConstants.ResolveInt(27912), CompareMethod))
        allCodes = codes

        codes = Replace(codes, StringTable.ResolveString(23794), StringTable.ResolveString(73513), IntConstants.ResolveInt(27916), IntConstants.ResolveInt(27920), CType(IntConstants.ResolveInt(27924), CompareMethod))

        ' An empty group adds no rows.
        If codes <> "" Then

            fullText = petLabel & StringTable.ResolveString(73518) & codes

            length = IntConstants.ResolveInt(27936)
            position = IntConstants.ResolveInt(27940)
            ' Each pass takes a fixed-length window starting at position. If the marker appears
            ' inside it, the piece is cut before the marker and length grows to step past the
            ' marker. Otherwise the whole window is consumed.
            Do While position < Len(fullText)
                length = IntConstants.ResolveInt(27944)
                piece = Mid(fullText, position, length)
                If InStr(piece, StringTable.ResolveString(73513), CType(IntConstants.ResolveInt(27948), CompareMethod)) > IntConstants.ResolveInt(27952) Then
                    length = InStr(piece, StringTable.ResolveString(73513), CType(IntConstants.ResolveInt(27956), CompareMethod)) - IntConstants.ResolveInt(27960)
                    piece = Mid(piece, IntConstants.ResolveInt(27964), length)
                    length = length + IntConstants.ResolveInt(27968)
                End If

                ' A resolved fragment is stripped from every piece before display.
                piece = Replace(piece, StringTable.ResolveString(73523), "", IntConstants.ResolveInt(27972), IntConstants.ResolveInt(27976), CType(IntConstants.ResolveInt(27980), CompareMethod))

                ' When the reference check and the length threshold both pass, a leading fragment
                ' matching the resolved text is removed with Mid.
                If (If(piece Is StringHolder.Text, 1, 0)) = IntConstants.ResolveInt(27984) Then
                    If piece.Length > IntConstants.ResolveInt(27988) Then
                        If piece.Substring(IntConstants.ResolveInt(27992), IntConstants.ResolveInt(27996)) = StringTable.ResolveString(73526) Then
                            piece = Mid(piece, IntConstants.ResolveInt(28008))
                        End If
                    End If
                End If

                With grid
                    Dim r As New DataGridViewRow
                    r.CreateCells(grid)
                    r.Cells(IntConstants.ResolveInt(28012)).Value = ""
                    r.Cells(IntConstants.ResolveInt(28016)).Value = piece
                    r.Cells(IntConstants.ResolveInt(28020)).Value = owner
                    r.Cells(IntConstants.ResolveInt(28024)).Value = allCodes
                    r.Cells(IntConstants.ResolveInt(28028)).Value = name
                    ' Only the piece starting at the first position also gets the name in this
                    ' cell.
                    If position = IntConstants.ResolveInt(28032) Then
                        r.Cells(IntConstants.ResolveInt(28036)).Value = name
                    End If

                    ' The insert index counts back from the grid's end, so new rows go before the
                    ' trailing rows and keep their order among themselves.
                    grid.Rows.Insert(grid.Rows.Count - IntConstants.ResolveInt(28040), r)
                End With
                ' length already includes the marker skip when a marker was found, so the next
                ' window begins just after it.
                position = length + position
            Loop
        End If
    End Sub


    ''' <summary>
    ''' Only changes the panel when permissions contain the resolved fragment. Otherwise the panel
    ''' keeps whatever visibility it had.
    ''' </summary>
    Public Sub SetPanelVisibility(permissions As String, panel As System.Windows.Forms.Panel)
        If permissions.Contains(StringTable.ResolveString(25154)) = True Then
            panel.Visible = IntConstants.ResolveInt(28044) <> 0
        End If
    End Sub

End Module
End Namespace
