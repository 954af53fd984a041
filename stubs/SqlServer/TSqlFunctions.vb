' Stand-in for SQL Server's built-in functions that DocuPro's SQL calls and SQLite lacks (LEN, LEFT,
' RIGHT, GETDATE, DATEADD, DATEDIFF, DATEPART, YEAR/MONTH/DAY, CONVERT, ISNUMERIC), registered with
' Mono.Data.Sqlite under the names TSqlTranslator gives them. Dates travel as text in DateFormat.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module TSqlFunctions

        Private _registered As Boolean

        ' Called before the first connection opens: Mono.Data.Sqlite binds the registered functions at Open.
        Friend Sub Register()
            If _registered Then Return
            _registered = True
            For Each t As Type In {GetType(FnLen), GetType(FnLeft), GetType(FnRight), GetType(FnGetDate), GetType(FnDateAdd),
                                   GetType(FnDateDiff), GetType(FnDatePart), GetType(FnYear), GetType(FnMonth), GetType(FnDay),
                                   GetType(FnConvert2), GetType(FnConvert3), GetType(FnIsNumeric)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        ' An error raised inside a function while SQLite runs a statement; the command throws it after the step.
        <ThreadStatic> Private _error As String

        Friend Sub SetError(message As String)
            If _error Is Nothing Then _error = message
        End Sub

        Friend Sub ClearError()
            _error = Nothing
        End Sub

        Friend Sub ThrowIfFailed()
            If _error Is Nothing Then Return
            Dim message As String = _error
            _error = Nothing
            Throw New OleDbException(message)
        End Sub

        Friend Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Friend Function Text(v As Object) As String
            If TypeOf v Is Double Then Return CDbl(v).ToString(CultureInfo.InvariantCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        Friend Function DateText(d As DateTime) As String
            Return d.ToString(TSqlTranslator.DateFormat, CultureInfo.InvariantCulture)
        End Function

        ' A value SQL Server would take as a datetime: stored text, yyyyMMdd, m/d/yyyy, or a number of
        ' days since 1900-01-01 (DATEADD(dd, 0, DATEDIFF(dd, 0, x)) relies on that).
        Friend Function ToDate(v As Object) As DateTime?
            If IsNull(v) Then Return Nothing
            If TypeOf v Is DateTime Then Return CDate(v)
            If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double Then Return New DateTime(1900, 1, 1).AddDays(CDbl(v))
            Dim s As String = Text(v).Trim()
            Dim d As DateTime
            If DateTime.TryParseExact(s, {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyyMMdd"},
                                      CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If DateTime.TryParse(s, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Friend Function Part(v As Object) As String
            Select Case Text(v).ToLowerInvariant()
                Case "year", "yy", "yyyy" : Return "year"
                Case "quarter", "qq", "q" : Return "quarter"
                Case "month", "mm", "m" : Return "month"
                Case "dayofyear", "dy", "y" : Return "dayofyear"
                Case "day", "dd", "d" : Return "day"
                Case "week", "wk", "ww" : Return "week"
                Case "weekday", "dw", "w" : Return "weekday"
                Case "hour", "hh" : Return "hour"
                Case "minute", "mi", "n" : Return "minute"
                Case "second", "ss", "s" : Return "second"
                Case "millisecond", "ms" : Return "millisecond"
            End Select
            ' SQL Server also accepts parts such as microsecond, nanosecond and iso_week. Here
            ' they throw, and the calling function turns that into a command error.
            Throw New ArgumentException("Unknown date part " & Text(v))
        End Function

        Friend Function DatePart(p As String, d As DateTime) As Long
            Select Case p
                Case "year" : Return d.Year
                Case "quarter" : Return (d.Month - 1) \ 3 + 1
                Case "month" : Return d.Month
                Case "dayofyear" : Return d.DayOfYear
                Case "day" : Return d.Day
                ' Week and weekday assume a Sunday-first week, as under SQL Server's default US
                ' setting. SET DATEFIRST, which SQL Server follows for both, has no effect here.
                Case "week" : Return (d.DayOfYear + CInt(New DateTime(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
                Case "weekday" : Return CInt(d.DayOfWeek) + 1
                Case "hour" : Return d.Hour
                Case "minute" : Return d.Minute
                Case "second" : Return d.Second
                Case Else : Return d.Millisecond
            End Select
        End Function
    End Module

    ' A function never throws into SQLite: its error is kept and the command raises it.
    Friend MustInherit Class TSqlFunction
        Inherits SqliteFunction
        Public NotOverridable Overrides Function Invoke(args() As Object) As Object
            Try
                Return Compute(args)
            Catch ex As Exception
                SetError(ex.Message)
                Return DBNull.Value
            End Try
        End Function
        Protected MustOverride Function Compute(args() As Object) As Object
    End Class

    <SqliteFunction(Name:="tsql_len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnLen
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Return CLng(Text(args(0)).TrimEnd(" "c).Length)
        End Function
    End Class

    <SqliteFunction(Name:="tsql_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnLeft
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            ' A negative length is clamped to zero and gives an empty string, where SQL Server's
            ' LEFT and RIGHT raise an invalid length error.
            Dim s As String = Text(args(0)), n As Integer = Math.Max(0, CInt(args(1)))
            Return If(n >= s.Length, s, s.Substring(0, n))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnRight
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim s As String = Text(args(0)), n As Integer = Math.Max(0, CInt(args(1)))
            Return If(n >= s.Length, s, s.Substring(s.Length - n))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetDate
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            ' This runs on every call, so rows of one statement can get different times, where SQL
            ' Server evaluates GETDATE once per query.
            Return DateText(DateTime.Now)
        End Function
    End Class

    <SqliteFunction(Name:="tsql_dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateAdd
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim d As DateTime? = ToDate(args(2))
            If d Is Nothing OrElse IsNull(args(1)) Then Return DBNull.Value
            Dim n As Integer = CInt(Math.Truncate(CDbl(args(1))))
            Dim r As DateTime
            Select Case Part(args(0))
                Case "year" : r = d.Value.AddYears(n)
                Case "quarter" : r = d.Value.AddMonths(3 * n)
                Case "month" : r = d.Value.AddMonths(n)
                Case "week" : r = d.Value.AddDays(7 * n)
                Case "hour" : r = d.Value.AddHours(n)
                Case "minute" : r = d.Value.AddMinutes(n)
                Case "second" : r = d.Value.AddSeconds(n)
                Case "millisecond" : r = d.Value.AddMilliseconds(n)
                Case Else : r = d.Value.AddDays(n)
            End Select
            Return DateText(r)
        End Function
    End Class

    ' Counts the boundaries crossed between the two dates, as SQL Server does.
    <SqliteFunction(Name:="tsql_datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateDiff
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim a As DateTime? = ToDate(args(1)), b As DateTime? = ToDate(args(2))
            If a Is Nothing OrElse b Is Nothing Then Return DBNull.Value
            Dim x As DateTime = a.Value, y As DateTime = b.Value
            Select Case Part(args(0))
                Case "year" : Return CLng(y.Year - x.Year)
                Case "quarter" : Return CLng((y.Year - x.Year) * 4 + (y.Month - 1) \ 3 - (x.Month - 1) \ 3)
                Case "month" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
                Case "week" : Return CLng((y.Date.AddDays(-CInt(y.DayOfWeek)) - x.Date.AddDays(-CInt(x.DayOfWeek))).TotalDays / 7)
                Case "hour" : Return CLng((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours)
                Case "minute" : Return CLng((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes)
                Case "second" : Return CLng((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds)
                Case "millisecond" : Return CLng((Trunc(y, TimeSpan.TicksPerMillisecond) - Trunc(x, TimeSpan.TicksPerMillisecond)).TotalMilliseconds)
                Case Else : Return CLng((y.Date - x.Date).TotalDays)
            End Select
        End Function
        Private Shared Function Trunc(d As DateTime, ticks As Long) As DateTime
            Return New DateTime(d.Ticks - d.Ticks Mod ticks)
        End Function
    End Class

    <SqliteFunction(Name:="tsql_datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnDatePart
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim d As DateTime? = ToDate(args(1))
            If d Is Nothing Then Return DBNull.Value
            Return DatePart(Part(args(0)), d.Value)
        End Function
    End Class

    <SqliteFunction(Name:="tsql_year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnYear
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim d As DateTime? = ToDate(args(0))
            Return If(d Is Nothing, CObj(DBNull.Value), CLng(d.Value.Year))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnMonth
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim d As DateTime? = ToDate(args(0))
            Return If(d Is Nothing, CObj(DBNull.Value), CLng(d.Value.Month))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnDay
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Dim d As DateTime? = ToDate(args(0))
            Return If(d Is Nothing, CObj(DBNull.Value), CLng(d.Value.Day))
        End Function
    End Class

    ' CONVERT(type, value[, style]) for the types and date styles the SQL uses.
    <SqliteFunction(Name:="tsql_convert", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnConvert2
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Return ConvertValue(Text(args(0)).ToLowerInvariant(), args(1), -1)
        End Function

        Friend Shared Function ConvertValue(type As String, v As Object, style As Integer) As Object
            If IsNull(v) Then Return DBNull.Value
            Select Case type
                Case "int", "bigint", "smallint", "tinyint"
                    ' Text such as '1.5' is truncated to 1, and int, smallint and tinyint get no
                    ' range check, where SQL Server raises a conversion or overflow error.
                    Return CLng(Math.Truncate(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
                Case "bit"
                    ' Text 'true' or 'false' fails the Double conversion and becomes a command
                    ' error, while SQL Server converts those strings to 1 and 0.
                    Return If(Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0, 1L, 0L)
                Case "decimal", "numeric", "money", "smallmoney", "float", "real"
                    ' This gives a Double with no precision or scale applied, where SQL Server
                    ' returns an exact decimal rounded to the declared scale.
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case "datetime", "smalldatetime", "datetime2", "date"
                    Dim d As DateTime? = ToDate(v)
                    If d Is Nothing Then Throw New FormatException("Conversion failed when converting date and/or time from character string.")
                    Return DateText(If(type = "date", d.Value.Date, d.Value))
                Case Else
                    Dim d As DateTime? = If(style >= 0 AndAlso TypeOf v Is String, ToDate(v), Nothing)
                    If d IsNot Nothing Then
                        ' Any other style returns the value's text unformatted, while SQL Server
                        ' also formats styles such as 104 or 110.
                        Select Case style
                            Case 101 : Return d.Value.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
                            Case 103 : Return d.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                            Case 108 : Return d.Value.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
                            Case 112 : Return d.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
                            Case 120 : Return d.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                        End Select
                    End If
                    Return Text(v)
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="tsql_convert", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnConvert3
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            Return FnConvert2.ConvertValue(Text(args(0)).ToLowerInvariant(), args(1), If(IsNull(args(2)), -1, CInt(args(2))))
        End Function
    End Class

    <SqliteFunction(Name:="tsql_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnIsNumeric
        Inherits TSqlFunction
        Protected Overrides Function Compute(args() As Object) As Object
            If IsNull(args(0)) Then Return 0L
            Dim d As Double
            ' A lone sign or currency character such as '-' or '$' gives 0 here, while SQL
            ' Server's ISNUMERIC gives 1.
            Return If(Double.TryParse(Text(args(0)), NumberStyles.Any, CultureInfo.InvariantCulture, d), 1L, 0L)
        End Function
    End Class

End Namespace
