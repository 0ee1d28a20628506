' Stand-in for the MS Access database engine: values between SQLite storage and the .NET types Access gives.
' Dates are kept as text 'yyyy-MM-dd HH:mm:ss' (so they compare in order), Yes/No as -1/0.
Imports System.Globalization

Namespace System.Data.OleDb
    Friend Module AccessValues
        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly Iso As String() = {DateFormat, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm"}

        ' The .NET type Access gives for a column of this declared type; Nothing for an expression.
        Friend Function FieldType(declared As String) As Type
            Dim t As String = If(declared, "").ToUpperInvariant()
            If t.Contains("(") Then t = t.Substring(0, t.IndexOf("("c))
            Select Case t.Trim()
                Case "" : Return Nothing
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT", "IDENTITY" : Return GetType(Integer)
                Case "SMALLINT", "SHORT", "INT16" : Return GetType(Short)
                Case "TINYINT", "BYTE" : Return GetType(Byte)
                Case "BIGINT", "INT64" : Return GetType(Long)
                Case "SINGLE" : Return GetType(Single)
                Case "DOUBLE", "FLOAT", "REAL", "NUMBER", "DOUBLE PRECISION" : Return GetType(Double)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : Return GetType(Decimal)
                Case "BIT", "YESNO", "BOOLEAN", "BOOL", "LOGICAL" : Return GetType(Boolean)
                Case "DATETIME", "DATE", "TIME", "SMALLDATETIME", "TIMESTAMP" : Return GetType(Date)
                Case "BLOB", "IMAGE", "LONGBINARY", "OLEOBJECT", "BINARY", "VARBINARY" : Return GetType(Byte())
                Case "GUID", "UNIQUEIDENTIFIER" : Return GetType(Guid)
                Case Else : Return GetType(String)
            End Select
        End Function

        Friend Function FromStorage(v As Object, target As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If target Is Nothing Then
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                Dim d As Date
                If TypeOf v Is String AndAlso DateTime.TryParseExact(CStr(v), Iso, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                Return v
            End If
            If v.GetType() Is target Then Return v
            Try
                If target Is GetType(Date) Then Return If(ToDate(v), DBNull.Value)
                If target Is GetType(Boolean) Then Return Truth(v)
                If target Is GetType(String) Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
                If target Is GetType(Guid) Then Return New Guid(v.ToString())
                Return Convert.ChangeType(v, target, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return v
            End Try
        End Function

        ' A parameter value as SQLite stores it.
        Friend Function ToStorage(v As Object, type As OleDbType) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If type = OleDbType.Date OrElse type = OleDbType.DBDate OrElse type = OleDbType.DBTimeStamp OrElse TypeOf v Is Date Then
                Dim d = ToDate(v)
                If d.HasValue Then Return DateText(d.Value)
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            If TypeOf v Is Char Then Return v.ToString()
            Return v
        End Function

        Friend Function DateText(d As Date) As String
            Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function

        ' A date from a stored or given value: Date, OLE Automation number, or text (stored form, then the machine's
        ' way of writing dates, then month-first and day-first).
        Friend Function ToDate(v As Object, Optional monthFirst As Boolean = False) As Date?
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            If TypeOf v Is String Then
                Dim s As String = CStr(v).Trim()
                Dim d As Date
                If DateTime.TryParseExact(s, Iso, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                Dim cultures = If(monthFirst, {CultureInfo.GetCultureInfo("en-US"), CultureInfo.GetCultureInfo("es-ES")},
                                  {CultureInfo.CurrentCulture, CultureInfo.GetCultureInfo("en-US"), CultureInfo.GetCultureInfo("es-ES")})
                For Each c In cultures
                    If DateTime.TryParse(s, c, DateTimeStyles.NoCurrentDateDefault, d) Then
                        If d.Date = Date.MinValue AndAlso Not s.Contains("/") AndAlso Not s.Contains("-") Then d = New Date(1899, 12, 30) + d.TimeOfDay
                        Return d
                    End If
                Next
                Return Nothing
            End If
            Return Date.FromOADate(Convert.ToDouble(v))
        End Function

        Friend Function Truth(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is String Then
                Dim b As Boolean, n As Double
                If Boolean.TryParse(CStr(v), b) Then Return b
                Return Double.TryParse(CStr(v), NumberStyles.Any, CultureInfo.InvariantCulture, n) AndAlso n <> 0
            End If
            Return Convert.ToDouble(v) <> 0
        End Function
    End Module
End Namespace
