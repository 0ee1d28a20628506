' Stand-in for the MS Access database engine: the Access (and T-SQL) functions the code's SQL calls, registered with
' SQLite. Dates go in and out in the stored form 'yyyy-MM-dd HH:mm:ss'; True is -1 as in Access; Null in gives Null out.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports VBA = Microsoft.VisualBasic

Namespace System.Data.OleDb
    Friend MustInherit Class AccessFunction
        Inherits SqliteFunction
        Private Shared _registered As Boolean

        Friend Shared Sub Register()
            If _registered Then Return
            _registered = True
            For Each t In GetType(AccessFunction).Assembly.GetTypes()
                If t.IsSubclassOf(GetType(AccessFunction)) Then SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        Public Overrides Function Invoke(args As Object()) As Object
            Try
                Dim r As Object = Calc(args)
                If TypeOf r Is Boolean Then Return If(CBool(r), -1L, 0L)
                If TypeOf r Is Date Then Return AccessValues.DateText(CDate(r))
                If TypeOf r Is Decimal OrElse TypeOf r Is Single Then Return Convert.ToDouble(r)
                If TypeOf r Is Integer OrElse TypeOf r Is Short OrElse TypeOf r Is Byte Then Return Convert.ToInt64(r)
                Return r
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function
        Protected MustOverride Function Calc(a As Object()) As Object

        Protected Shared Function D(v As Object) As Date
            Return AccessValues.ToDate(v).Value
        End Function
        Protected Shared Function S(v As Object) As String
            If TypeOf v Is DBNull Then Throw New InvalidCastException()
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
        Protected Shared Function N(v As Object) As Double
            If TypeOf v Is String Then Return VBA.Val(v)
            Return Convert.ToDouble(v)
        End Function
        Protected Shared Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function
    End Class

    Friend Module AccessFunctions
        Friend Sub Register()
            AccessFunction.Register()
        End Sub
    End Module

    <SqliteFunction(Name:="iif", Arguments:=3)> Friend Class FIIf : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return If(AccessValues.Truth(a(0)), a(1), a(2))
        End Function
    End Class
    <SqliteFunction(Name:="nz", Arguments:=-1)> Friend Class FNz : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return If(IsNull(a(0)), If(a.Length > 1, a(1), ""), a(0))
        End Function
    End Class
    <SqliteFunction(Name:="acc_isnull", Arguments:=-1)> Friend Class FIsNull : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            If a.Length = 1 Then Return IsNull(a(0))
            Return If(IsNull(a(0)), a(1), a(0))
        End Function
    End Class
    <SqliteFunction(Name:="concat", Arguments:=-1)> Friend Class FConcat : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return String.Concat(a.Where(Function(x) Not IsNull(x)).Select(Function(x) S(x)))
        End Function
    End Class
    <SqliteFunction(Name:="val", Arguments:=1)> Friend Class FVal : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.Val(S(a(0)))
        End Function
    End Class
    <SqliteFunction(Name:="str", Arguments:=1)> Friend Class FStr : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return If(IsNull(a(0)), DBNull.Value, VBA.Str(a(0)))
        End Function
    End Class
    <SqliteFunction(Name:="mid", Arguments:=-1)> Friend Class FMid : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return If(a.Length > 2, VBA.Mid(S(a(0)), CInt(N(a(1))), CInt(N(a(2)))), VBA.Mid(S(a(0)), CInt(N(a(1)))))
        End Function
    End Class
    <SqliteFunction(Name:="acc_left", Arguments:=2)> Friend Class FLeft : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.Left(S(a(0)), CInt(N(a(1))))
        End Function
    End Class
    <SqliteFunction(Name:="acc_right", Arguments:=2)> Friend Class FRight : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.Right(S(a(0)), CInt(N(a(1))))
        End Function
    End Class
    <SqliteFunction(Name:="len", Arguments:=1)> Friend Class FLen : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return S(a(0)).Length
        End Function
    End Class
    <SqliteFunction(Name:="ucase", Arguments:=1)> Friend Class FUCase : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return S(a(0)).ToUpper()
        End Function
    End Class
    <SqliteFunction(Name:="lcase", Arguments:=1)> Friend Class FLCase : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return S(a(0)).ToLower()
        End Function
    End Class
    <SqliteFunction(Name:="space", Arguments:=1)> Friend Class FSpace : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.Space(CInt(N(a(0))))
        End Function
    End Class
    <SqliteFunction(Name:="instr", Arguments:=-1)> Friend Class FInStr : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            If a.Length = 2 Then Return VBA.InStr(S(a(0)), S(a(1)), CompareMethod.Text)
            Return VBA.InStr(CInt(N(a(0))), S(a(1)), S(a(2)), CompareMethod.Text)
        End Function
    End Class
    <SqliteFunction(Name:="format", Arguments:=-1)> Friend Class FFormat : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            If IsNull(a(0)) Then Return ""
            Dim f As String = If(a.Length > 1 AndAlso Not IsNull(a(1)), S(a(1)), "")
            Dim v As Object = a(0)
            Dim dt As Date
            If TypeOf v Is String AndAlso Date.TryParseExact(CStr(v), AccessValues.DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dt) Then
                If f = "" Then Return If(dt.TimeOfDay.Ticks = 0, dt.ToShortDateString(), dt.ToString())
                If Not f.Contains(" ") Then ' Access: m month, n minute, mm after h minute, h 24-hour unless AM/PM
                    f = Regex.Replace(f.Replace("m", "M").Replace("n", "m"), "(h+\W*)M+", Function(m) m.Value.ToLower())
                    f = If(f.ToUpper().Contains("AM/PM"), f.Replace("AM/PM", "tt").Replace("am/pm", "tt"), f.Replace("h", "H"))
                End If
                Return VBA.Format(dt, f)
            End If
            If TypeOf v Is String AndAlso VBA.IsNumeric(v) AndAlso f <> "" Then v = N(v)
            Return VBA.Format(v, f)
        End Function
    End Class
    <SqliteFunction(Name:="tsql_convert", Arguments:=-1)> Friend Class FConvert : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Dim dt = If(TypeOf a(1) Is String, AccessValues.ToDate(a(1)), Nothing)
            If dt.HasValue AndAlso a.Length > 2 Then
                Select Case CInt(N(a(2)))
                    Case 103 : Return dt.Value.ToString("dd/MM/yyyy")
                    Case 101 : Return dt.Value.ToString("MM/dd/yyyy")
                    Case 112 : Return dt.Value.ToString("yyyyMMdd")
                    Case 108 : Return dt.Value.ToString("HH:mm:ss")
                End Select
            End If
            Dim type As String = S(a(0)).ToUpperInvariant()
            If type.Contains("INT") Then Return CLng(N(a(1)))
            If type.Contains("DATE") Then Return D(a(1))
            If type.Contains("FLOAT") OrElse type.Contains("DECIMAL") OrElse type.Contains("MONEY") Then Return N(a(1))
            Return S(a(1))
        End Function
    End Class
    <SqliteFunction(Name:="year", Arguments:=1)> Friend Class FYear : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Year
        End Function
    End Class
    <SqliteFunction(Name:="month", Arguments:=1)> Friend Class FMonth : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Month
        End Function
    End Class
    <SqliteFunction(Name:="day", Arguments:=1)> Friend Class FDay : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Day
        End Function
    End Class
    <SqliteFunction(Name:="hour", Arguments:=1)> Friend Class FHour : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Hour
        End Function
    End Class
    <SqliteFunction(Name:="minute", Arguments:=1)> Friend Class FMinute : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Minute
        End Function
    End Class
    <SqliteFunction(Name:="second", Arguments:=1)> Friend Class FSecond : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Second
        End Function
    End Class
    <SqliteFunction(Name:="weekday", Arguments:=1)> Friend Class FWeekday : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.Weekday(D(a(0)))
        End Function
    End Class
    <SqliteFunction(Name:="now", Arguments:=0)> Friend Class FNow : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Date.Now
        End Function
    End Class
    <SqliteFunction(Name:="getdate", Arguments:=0)> Friend Class FGetDate : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Date.Now
        End Function
    End Class
    <SqliteFunction(Name:="date", Arguments:=0)> Friend Class FDate : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Date.Today
        End Function
    End Class
    <SqliteFunction(Name:="time", Arguments:=0)> Friend Class FTime : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return New Date(1899, 12, 30) + Date.Now.TimeOfDay
        End Function
    End Class
    <SqliteFunction(Name:="dateadd", Arguments:=3)> Friend Class FDateAdd : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.DateAdd(S(a(0)), N(a(1)), D(a(2)))
        End Function
    End Class
    <SqliteFunction(Name:="datediff", Arguments:=-1)> Friend Class FDateDiff : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.DateDiff(S(a(0)), D(a(1)), D(a(2)))
        End Function
    End Class
    <SqliteFunction(Name:="datepart", Arguments:=-1)> Friend Class FDatePart : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.DatePart(S(a(0)), D(a(1)))
        End Function
    End Class
    <SqliteFunction(Name:="dateserial", Arguments:=3)> Friend Class FDateSerial : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return VBA.DateSerial(CInt(N(a(0))), CInt(N(a(1))), CInt(N(a(2))))
        End Function
    End Class
    <SqliteFunction(Name:="cdate", Arguments:=1)> Friend Class FCDate : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0))
        End Function
    End Class
    <SqliteFunction(Name:="datevalue", Arguments:=1)> Friend Class FDateValue : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return D(a(0)).Date
        End Function
    End Class
    <SqliteFunction(Name:="acc_normdate", Arguments:=1)> Friend Class FNormDate : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            If IsNull(a(0)) Then Return DBNull.Value
            Dim dt = AccessValues.ToDate(a(0))
            Return If(dt.HasValue, CObj(dt.Value), a(0))
        End Function
    End Class
    <SqliteFunction(Name:="acc_normbool", Arguments:=1)> Friend Class FNormBool : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return If(IsNull(a(0)), DBNull.Value, CObj(AccessValues.Truth(a(0))))
        End Function
    End Class
    <SqliteFunction(Name:="cdbl", Arguments:=1)> Friend Class FCDbl : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return N(a(0))
        End Function
    End Class
    <SqliteFunction(Name:="csng", Arguments:=1)> Friend Class FCSng : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return N(a(0))
        End Function
    End Class
    <SqliteFunction(Name:="ccur", Arguments:=1)> Friend Class FCCur : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Math.Round(N(a(0)), 4)
        End Function
    End Class
    <SqliteFunction(Name:="cint", Arguments:=1)> Friend Class FCInt : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return CLng(Math.Round(N(a(0)), MidpointRounding.ToEven))
        End Function
    End Class
    <SqliteFunction(Name:="clng", Arguments:=1)> Friend Class FCLng : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return CLng(Math.Round(N(a(0)), MidpointRounding.ToEven))
        End Function
    End Class
    <SqliteFunction(Name:="cstr", Arguments:=1)> Friend Class FCStr : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return S(a(0))
        End Function
    End Class
    <SqliteFunction(Name:="cbool", Arguments:=1)> Friend Class FCBool : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return AccessValues.Truth(a(0))
        End Function
    End Class
    <SqliteFunction(Name:="int", Arguments:=1)> Friend Class FInt : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Math.Floor(N(a(0)))
        End Function
    End Class
    <SqliteFunction(Name:="fix", Arguments:=1)> Friend Class FFix : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Math.Truncate(N(a(0)))
        End Function
    End Class
    <SqliteFunction(Name:="sgn", Arguments:=1)> Friend Class FSgn : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return Math.Sign(N(a(0)))
        End Function
    End Class
    ' The reporting server's function that gives an incident's text (019 Incidencias); the texts this program records
    ' are plain, so it gives them back as they are.
    <SqliteFunction(Name:="DecodificaContenidoIncidencia", Arguments:=1)> Friend Class FDecodificaContenidoIncidencia : Inherits AccessFunction
        Protected Overrides Function Calc(a As Object()) As Object
            Return a(0)
        End Function
    End Class
End Namespace
