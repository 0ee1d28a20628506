' Stand-in for the MS Access database engine: turns Access SQL (and the T-SQL sent through SQLNCLI11) into SQLite's,
' only where the two differ: #date# literals, "text", &, / (floating point), True/False/Yes/No, TOP n, DISTINCTROW,
' Mod, @@IDENTITY, + between texts, a text compared with a Date/Time column, DELETE * FROM, UPDATE t SET t.col,
' base.dbo.Function(...), the functions SQLite can't parse under their own name (ISNULL, LEFT, RIGHT, CONVERT), and
' ? / @name parameters, which become @p0, @p1... in order of appearance.
Imports System.Text.RegularExpressions

Namespace System.Data.OleDb
    Friend Module AccessSql
        Private ReadOnly TokenAccess As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[[^\]]*\]|`[^`]*`|#[^#\r\n]*#|@@?\w+|\d+(?:\.\d+)?(?:[eE][+-]?\d+)?|\w+|\s+|<>|<=|>=|\|\||.", RegexOptions.Singleline)
        Private ReadOnly TokenTSql As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[[^\]]*\]|@@?\w+|\d+(?:\.\d+)?(?:[eE][+-]?\d+)?|\w+|\s+|<>|<=|>=|\|\||.", RegexOptions.Singleline)
        Private ReadOnly TextFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "TRIM", "LTRIM", "RTRIM", "STR", "MID", "ACC_LEFT", "ACC_RIGHT", "LEFT", "RIGHT", "UCASE", "LCASE", "UPPER", "LOWER",
            "FORMAT", "CSTR", "SPACE", "REPLACE", "SUBSTRING", "SUBSTR", "CONVERT", "TSQL_CONVERT", "CONCAT"}

        Private ReadOnly Comparisons As New HashSet(Of String) From {"=", "<>", "<", ">", "<=", ">="}

        Friend Function Rewrite(sql As String, tsql As Boolean, dateColumns As HashSet(Of String), ByRef paramCount As Integer) As String
            Dim t As List(Of String) = (If(tsql, TokenTSql, TokenAccess)).Matches(If(sql, "")).Cast(Of Match)().Select(Function(m) m.Value).ToList()
            paramCount = 0
            Dim tops As New List(Of Integer)
            For i As Integer = 0 To t.Count - 1
                Dim s As String = t(i), u As String = s.ToUpperInvariant()
                If s = "?" OrElse (s.StartsWith("@") AndAlso Not s.StartsWith("@@")) Then
                    t(i) = "@p" & paramCount : paramCount += 1
                ElseIf u = "@@IDENTITY" Then
                    t(i) = "last_insert_rowid()"
                ElseIf u = "SCOPE_IDENTITY" Then
                    t(i) = "last_insert_rowid"
                ElseIf Not tsql AndAlso s.Length > 1 AndAlso s.StartsWith("#") AndAlso s.EndsWith("#") Then
                    Dim d = AccessValues.ToDate(s.Trim("#"c), monthFirst:=True)
                    t(i) = "'" & If(d.HasValue, AccessValues.DateText(d.Value), s.Trim("#"c).Replace("'", "''")) & "'"
                ElseIf Not tsql AndAlso s.Length > 1 AndAlso s.StartsWith("""") Then
                    t(i) = "'" & s.Substring(1, s.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
                ElseIf Not tsql AndAlso s = "&" Then
                    t(i) = "||"
                ElseIf Not tsql AndAlso s = "/" Then
                    t(i) = "* 1.0 /" ' Access divides as floating point, SQLite divides integers as integers
                ElseIf Not tsql AndAlso (u = "TRUE" OrElse u = "YES") Then
                    t(i) = "-1"
                ElseIf Not tsql AndAlso (u = "FALSE" OrElse u = "NO") Then
                    t(i) = "0"
                ElseIf u = "DBO" AndAlso i >= 2 AndAlso i + 1 < t.Count AndAlso t(i - 1) = "." AndAlso t(i + 1) = "." Then
                    ' A function of another database (base.dbo.Function): served here under its own name.
                    t(i - 2) = "" : t(i - 1) = "" : t(i) = "" : t(i + 1) = ""
                ElseIf u = "DISTINCTROW" Then
                    t(i) = "DISTINCT"
                ElseIf u = "MOD" Then
                    t(i) = "%"
                ElseIf (u = "ISNULL" OrElse u = "LEFT" OrElse u = "RIGHT") AndAlso NextToken(t, i) = "(" Then
                    t(i) = "acc_" & s
                ElseIf u = "CONVERT" AndAlso NextToken(t, i) = "(" Then
                    ' CONVERT(type, value[, style]): the type becomes a text argument.
                    t(i) = "tsql_convert"
                    Dim j As Integer = t.IndexOf("(", i) + 1, depth As Integer = 0, typeName As String = ""
                    While j < t.Count AndAlso Not (depth = 0 AndAlso t(j) = ",")
                        If t(j) = "(" Then depth += 1
                        If t(j) = ")" Then depth -= 1
                        typeName &= t(j) : t(j) = ""
                        j += 1
                    End While
                    t(j - 1) = "'" & typeName.Trim().Replace("'", "''") & "'"
                ElseIf u = "TOP" AndAlso IsNumeric(NextToken(t, i)) Then
                    tops.Add(i)
                ElseIf s = "+" AndAlso (Texty(t, i, -1) OrElse Texty(t, i, 1)) Then
                    t(i) = "||"
                ElseIf s.StartsWith("'") AndAlso DateCompared(t, i, dateColumns) Then
                    ' Fecha >= '15/12/2026': Access (and SQL Server) read the text as a date.
                    Dim d = AccessValues.ToDate(s.Substring(1, s.Length - 2).Replace("''", "'"))
                    If d.HasValue Then t(i) = "'" & AccessValues.DateText(d.Value) & "'"
                End If
            Next
            ' UPDATE t SET t.a = ...: SQLite takes no table name before the columns of the table it updates.
            Dim first As Integer = t.FindIndex(Function(x) x.Trim() <> "")
            If first >= 0 AndAlso t(first).ToUpperInvariant() = "DELETE" Then
                ' DELETE * FROM t, DELETE t.* FROM t (Access), DELETE t (T-SQL) -> DELETE FROM t
                Dim from As Integer = t.FindIndex(Function(x) x.ToUpperInvariant() = "FROM")
                If from < 0 Then
                    t(first) &= " FROM"
                Else
                    For i As Integer = first + 1 To from - 1 : t(i) = " " : Next
                End If
            End If
            If first >= 0 AndAlso t(first).ToUpperInvariant() = "UPDATE" Then
                Dim table As String = NextToken(t, first).Trim("[]`".ToCharArray())
                For i As Integer = 0 To t.Count - 2
                    If t(i + 1) = "." AndAlso String.Equals(t(i).Trim("[]`".ToCharArray()), table, StringComparison.OrdinalIgnoreCase) Then t(i) = "" : t(i + 1) = ""
                Next
            End If
            ' SELECT TOP n ... -> SELECT ... LIMIT n, at the end of that SELECT (its closing parenthesis, ; or the end).
            For k As Integer = tops.Count - 1 To 0 Step -1
                Dim i As Integer = tops(k)
                Dim n As Integer = t.FindIndex(i + 1, Function(x) x.Trim() <> "")
                Dim count As String = t(n)
                t(i) = "" : t(n) = ""
                Dim depth As Integer = 0, j As Integer = n + 1
                While j < t.Count
                    If t(j) = "(" Then depth += 1
                    If t(j) = ")" Then depth -= 1
                    If depth < 0 OrElse (depth = 0 AndAlso t(j) = ";") Then Exit While
                    j += 1
                End While
                t.Insert(j, " LIMIT " & count & " ")
            Next
            Return String.Concat(t)
        End Function

        ' Whether the quoted text at i is compared with a Date/Time column: col op 'x', 'x' op col, col BETWEEN 'x' AND 'y'.
        Private Function DateCompared(t As List(Of String), i As Integer, dateColumns As HashSet(Of String)) As Boolean
            Dim near As New List(Of String)
            For j As Integer = i - 1 To 0 Step -1
                If t(j).Trim() <> "" Then near.Add(t(j).Trim("[]`".ToCharArray()).ToUpperInvariant())
                If near.Count = 4 Then Exit For
            Next
            While near.Count < 4 : near.Add("") : End While
            Dim after As String = NextToken(t, i)
            Dim j2 As Integer = t.FindIndex(i + 1, Function(x) x.Trim() <> "")
            Dim afterCol As String = If(j2 >= 0, NextToken(t, j2), "").Trim("[]`".ToCharArray())
            Return (Comparisons.Contains(near(0)) AndAlso dateColumns.Contains(near(1))) OrElse
                   (near(0) = "BETWEEN" AndAlso dateColumns.Contains(near(1))) OrElse
                   (near(0) = "AND" AndAlso near(1).StartsWith("'") AndAlso near(2) = "BETWEEN" AndAlso dateColumns.Contains(near(3))) OrElse
                   (Comparisons.Contains(after) AndAlso dateColumns.Contains(afterCol))
        End Function

        Private Function NextToken(t As List(Of String), i As Integer) As String
            Dim j As Integer = t.FindIndex(i + 1, Function(x) x.Trim() <> "")
            Return If(j < 0, "", t(j))
        End Function

        ' Whether the operand on one side of a + is text: a quoted text, or a call of a function that gives text.
        Private Function Texty(t As List(Of String), i As Integer, side As Integer) As Boolean
            Dim j As Integer = i + side
            While j >= 0 AndAlso j < t.Count AndAlso t(j).Trim() = "" : j += side : End While
            If j < 0 OrElse j >= t.Count Then Return False
            If t(j).StartsWith("'") OrElse t(j).StartsWith("""") Then Return True
            If side > 0 Then Return TextFunctions.Contains(t(j)) AndAlso NextToken(t, j) = "("
            If t(j) <> ")" Then Return False
            Dim depth As Integer = 0
            Do
                If t(j) = ")" Then depth += 1
                If t(j) = "(" Then depth -= 1
                j -= 1
            Loop While j >= 0 AndAlso depth > 0
            While j >= 0 AndAlso t(j).Trim() = "" : j -= 1 : End While
            Return j >= 0 AndAlso TextFunctions.Contains(t(j))
        End Function
    End Module
End Namespace
