' Stand-in for the MS Access database engine: where a connection string's data lives and how a new data file is made.
' Jet/ACE: the Data Source path (backslashes, |DataDirectory|, any letter case) is a SQLite file; a drive letter, \x or a
' \\server\share path is taken under the folder of OleDb.dll (drives/C/..., unc/server/...), so nothing leaves this machine.
' SQLNCLI11: the server name is looked up in the environment variable OLEDB_SQLSERVER (one file for every server) or in
' OleDb.ini beside OleDb.dll (lines "server=file"); else it is the file datos/<server>.sqlite beside OleDb.dll.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Friend Module DataFiles
        Friend ReadOnly Home As String = Path.GetDirectoryName(New Uri(GetType(DataFiles).Assembly.CodeBase).LocalPath) ' CodeBase: the folder it was loaded from, also when a test runner shadow-copies it

        Friend Function Setting(connectionString As String, key As String) As String
            For Each part In If(connectionString, "").Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso String.Equals(part.Substring(0, i).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return part.Substring(i + 1).Trim().Trim(""""c, "'"c)
                End If
            Next
            Return ""
        End Function

        Friend Function Resolve(connectionString As String, ByRef isTSql As Boolean) As String
            Dim provider As String = Setting(connectionString, "Provider").ToUpperInvariant()
            Dim source As String = Setting(connectionString, "Data Source")
            If source = "" Then source = Setting(connectionString, "Server")
            isTSql = provider.StartsWith("SQLNCLI") OrElse provider.StartsWith("SQLOLEDB") OrElse provider.StartsWith("MSOLEDBSQL")
            If isTSql Then Return ServerFile(source)
            If source = "" Then Throw New OleDbException("No Data Source in the connection string.", Nothing)
            Dim dataDir = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
            source = source.Replace("|DataDirectory|", If(dataDir, AppDomain.CurrentDomain.BaseDirectory))
            If source.StartsWith("\") AndAlso Not source.StartsWith("\\") Then source = "C:" & source ' the root of the current drive
            source = source.Replace("\"c, "/"c)
            If source.StartsWith("//") Then
                source = Path.Combine(Home, "unc", source.TrimStart("/"c))
            ElseIf Regex.IsMatch(source, "^[A-Za-z]:") Then
                source = Path.Combine(Home, "drives", source.Substring(0, 1).ToUpperInvariant(), source.Substring(2).TrimStart("/"c))
            End If
            Return MatchCase(Path.GetFullPath(source))
        End Function

        Private Function ServerFile(server As String) As String
            Dim file As String = Environment.GetEnvironmentVariable("OLEDB_SQLSERVER")
            Dim ini As String = Path.Combine(Home, "OleDb.ini")
            If String.IsNullOrEmpty(file) AndAlso IO.File.Exists(ini) Then
                For Each line In IO.File.ReadAllLines(ini)
                    Dim i As Integer = line.IndexOf("="c)
                    If i > 0 AndAlso String.Equals(line.Substring(0, i).Trim(), server, StringComparison.OrdinalIgnoreCase) Then file = line.Substring(i + 1).Trim()
                Next
            End If
            If String.IsNullOrEmpty(file) Then file = Path.Combine("datos", Regex.Replace(server, "[^\w.-]", "_") & ".sqlite")
            Return MatchCase(Path.GetFullPath(Path.Combine(Home, file.Replace("\"c, "/"c))))
        End Function

        ' The path with each part spelt as it is on disk, as Windows finds files whatever their letter case.
        Private Function MatchCase(full As String) As String
            Dim current As String = Path.GetPathRoot(full)
            For Each part In full.Substring(current.Length).Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim exact As String = Path.Combine(current, part)
                If Directory.Exists(current) AndAlso Not IO.File.Exists(exact) AndAlso Not Directory.Exists(exact) Then
                    Dim found = Directory.GetFileSystemEntries(current).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase))
                    If found IsNot Nothing Then exact = found
                End If
                current = exact
            Next
            Return current
        End Function

        ' A data file that does not exist yet is made with every part's schema (schema/*.sql beside OleDb.dll); a file made
        ' before a schema changed gets the tables and columns it lacks (the schema's hash is kept in PRAGMA user_version).
        Private _statements As List(Of String)
        Private _version As Integer
        Private ReadOnly _seen As New HashSet(Of String) ' the files looked at in this run
        Friend Sub EnsureCreated(file As String)
            If _statements Is Nothing Then
                Dim dir As String = Path.Combine(Home, "schema"), all As String = ""
                If Directory.Exists(dir) Then
                    For Each f In Directory.GetFiles(dir, "*.sql").OrderBy(Function(x) x)
                        all &= Regex.Replace(IO.File.ReadAllText(f), "--[^\n]*", "") & vbLf
                    Next
                End If
                ' A table that several parts declare is made from a declaration with a key, where one has it (Apply).
                _statements = Regex.Split(all, ";\s*(?:\r?\n|$|(?=(?:CREATE|INSERT)\b))", RegexOptions.IgnoreCase).Where(Function(x) x.Trim() <> "") _
                    .OrderBy(Function(x) If(Regex.IsMatch(x, "^\s*CREATE\s+TABLE\b[^(]*\([\s\S]*\bPRIMARY\s+KEY\b", RegexOptions.IgnoreCase), 0, 1)).ToList()
                _version = all.GetHashCode() Or 1
            End If
            If IO.File.Exists(file) Then
                If Not _seen.Add(file) Then Return
                Using c As New SqliteConnection("Data Source=" & file & ";Version=3")
                    c.Open()
                    Using cmd = c.CreateCommand()
                        cmd.CommandText = "PRAGMA user_version"
                        If CInt(cmd.ExecuteScalar()) <> _version Then ApplySchema(c, existing:=True)
                    End Using
                End Using
                Return
            End If
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            Dim made As String = file & ".new" ' made aside and moved in whole, so a failure leaves no half-made file
            IO.File.Delete(made)
            SqliteConnection.CreateFile(made)
            Using c As New SqliteConnection("Data Source=" & made & ";Version=3")
                c.Open()
                Run(c, "PRAGMA journal_mode=WAL") ' readers and a writer on other connections do not lock each other out, as in Access
                ApplySchema(c, existing:=False)
            End Using
            IO.File.Move(made, file)
            _seen.Add(file)
        End Sub

        Private Sub ApplySchema(c As SqliteConnection, existing As Boolean)
            ' An existing file keeps its rows: only the CREATE statements are run on it.
            Dim pending As List(Of String) = _statements.Where(Function(x) Not existing OrElse x.TrimStart().StartsWith("CREATE", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim errors As New List(Of String)
            Using t = c.BeginTransaction()
                ' A statement that fails (a view over a table of a later file...) is tried again after the others.
                Do
                    Dim count As Integer = pending.Count
                    errors.Clear()
                    For Each stmt In pending.ToList()
                        Try
                            Apply(c, stmt) : pending.Remove(stmt)
                        Catch ex As SqliteException
                            errors.Add(ex.Message.Replace(vbLf, " ") & ": " & stmt.Trim())
                        End Try
                    Next
                    If pending.Count = 0 OrElse pending.Count = count Then Exit Do
                Loop
                AddNormalizingTriggers(c)
                Run(c, "PRAGMA user_version = " & _version)
                t.Commit()
            End Using
            For Each e In errors.Where(Function(x) Not x.Contains("already exists")) : Console.Error.WriteLine("OleDb stand-in, schema: " & e) : Next
        End Sub

        Private Function Run(c As SqliteConnection, sql As String) As Integer
            Using cmd = c.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' Two parts may both declare a table: the second one adds the columns the first one lacks.
        Private Sub Apply(c As SqliteConnection, stmt As String)
            Dim m = Regex.Match(stmt, "^\s*CREATE\s+TABLE\s+(?:IF\s+NOT\s+EXISTS\s+)?([\[""`]?[\w ]+?[\]""`]?)\s*\(", RegexOptions.IgnoreCase)
            If Not m.Success OrElse Not Columns(c, m.Groups(1).Value.Trim("[]""`".ToCharArray())).Any() Then
                Run(c, stmt) : Return
            End If
            Dim table As String = m.Groups(1).Value.Trim("[]""`".ToCharArray())
            Dim have = Columns(c, table)
            Dim body As String = stmt.Substring(m.Length, stmt.LastIndexOf(")"c) - m.Length)
            For Each def In Regex.Split(body, ",(?![^(]*\))")
                Dim name As String = def.Trim().Split({" "c, vbTab(0), vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
                If name Is Nothing Then Continue For
                name = name.Trim("[]""`".ToCharArray())
                If Regex.IsMatch(name, "^(PRIMARY|UNIQUE|CONSTRAINT|FOREIGN|CHECK)$", RegexOptions.IgnoreCase) OrElse have.Contains(name, StringComparer.OrdinalIgnoreCase) Then Continue For
                Run(c, "ALTER TABLE [" & table & "] ADD COLUMN " & Regex.Replace(def, "\b(PRIMARY\s+KEY|AUTOINCREMENT|UNIQUE)\b", "", RegexOptions.IgnoreCase))
            Next
        End Sub

        Private Function Columns(c As SqliteConnection, table As String) As List(Of String)
            Dim names As New List(Of String)
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA table_info([" & table & "])"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        names.Add(r.GetString(1))
                    End While
                End Using
            End Using
            Return names
        End Function

        ' Access turns any text or number written into a Date/Time column into a date, and into a Yes/No column into -1/0:
        ' these triggers keep such values in the stored form ('yyyy-MM-dd HH:mm:ss', -1/0), so that they compare as in Access.
        Private Sub AddNormalizingTriggers(c As SqliteConnection)
            Dim tables As New List(Of String)
            Using cmd = c.CreateCommand()
                cmd.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%'"
                Using r = cmd.ExecuteReader()
                    While r.Read() : tables.Add(r.GetString(0)) : End While
                End Using
            End Using
            For Each table In tables
                Dim norms As New List(Of String)
                Using cmd = c.CreateCommand()
                    cmd.CommandText = "PRAGMA table_info([" & table & "])"
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim type As Type = AccessValues.FieldType(r.GetString(2))
                            If type Is GetType(Date) Then norms.Add("[" & r.GetString(1) & "] = acc_normdate([" & r.GetString(1) & "])")
                            If type Is GetType(Boolean) Then norms.Add("[" & r.GetString(1) & "] = acc_normbool([" & r.GetString(1) & "])")
                        End While
                    End Using
                End Using
                If norms.Count = 0 Then Continue For
                Dim sets As String = String.Join(", ", norms)
                For Each ev In {"INSERT", "UPDATE"}
                    Run(c, "CREATE TRIGGER IF NOT EXISTS [acc_norm_" & ev & "_" & table & "] AFTER " & ev & " ON [" & table & "] BEGIN UPDATE [" & table &
                        "] SET " & sets & " WHERE rowid = NEW.rowid; END")
                Next
            Next
        End Sub
    End Module
End Namespace
