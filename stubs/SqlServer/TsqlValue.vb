' Stand-in for Microsoft SQL Server: T-SQL value conversions and the built-in functions
' (GETDATE, DATEADD, CONVERT styles, LEN, LEFT, ...) registered on each SQLite connection.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class TsqlError
    Inherits Exception
    Public Number As Integer
    Public Severity As Integer
    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub
End Class

Public Module TsqlValue
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly DtPattern As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$", RegexOptions.Compiled)
    Private ReadOnly Months As String() = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
    Public ReadOnly BaseDate As New Date(1900, 1, 1)

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function DateText(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function

    Public Function IsDateText(v As Object) As Boolean
        Return TypeOf v Is String AndAlso DtPattern.IsMatch(CStr(v))
    End Function

    Public Function ToStr(v As Object) As String
        If IsNull(v) Then Return Nothing
        If TypeOf v Is String Then Return CStr(v)
        If TypeOf v Is Double Then Return FloatText(CDbl(v))
        If TypeOf v Is Date Then Return DateText(CDate(v))
        If TypeOf v Is Byte() Then Return "0x" & BitConverter.ToString(CType(v, Byte())).Replace("-", "")
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Inv)
    End Function

    Public Function FloatText(d As Double) As String
        If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return CLng(d).ToString(Inv)
        Return d.ToString("R", Inv)
    End Function

    Public Function TryNumber(v As Object, ByRef d As Double) As Boolean
        If IsNull(v) Then Return False
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
            d = Convert.ToDouble(v) : Return True
        End If
        If TypeOf v Is Boolean Then d = If(CBool(v), 1, 0) : Return True
        Dim s = ToStr(v).Trim()
        If s = "" Then d = 0 : Return True
        Return Double.TryParse(s, NumberStyles.Float, Inv, d)
    End Function

    Public Function ToDouble(v As Object) As Double
        Dim d As Double
        If TypeOf v Is String AndAlso IsDateText(v) Then Return (ToDate(v) - BaseDate).TotalDays
        If TryNumber(v, d) Then Return d
        Throw New TsqlError(8114, "Error converting data type varchar to numeric: '" & ToStr(v) & "'.")
    End Function

    ' Number with SQL Server's conversion of a string operand (integer when it has no fraction).
    Public Function ToNumber(v As Object) As Object
        If IsNull(v) Then Return Nothing
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return v
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Decimal Then Return CDbl(v)
        Dim s = ToStr(v).Trim()
        If s = "" Then Return 0L
        Dim l As Long
        If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
        Dim d As Double
        ' A string with a fraction such as '1.5' comes back as the Double 1.5, so '1.5' + 1 gives
        ' 2.5 through Add; SQL Server converts such a string operand to int and fails with error
        ' 245 instead.
        If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return d
        Throw New TsqlError(245, "Conversion failed when converting the varchar value '" & s & "' to data type int.")
    End Function

    Private ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss",
        "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm:ss.fff", "yyyy.MM.dd", "yyyy-M-d", "yyyy/M/d", "yyyy-MM-ddTHH:mm:ss",
        "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.ff", "yyyy-MM-dd HH:mm:ss.f", "yyyyMM", "MMM d yyyy h:mmtt", "MMM dd yyyy h:mmtt",
        "MMM d yyyy  h:mmtt", "MM/dd/yyyy", "M/d/yyyy", "MM/dd/yyyy HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fffffff", "HH:mm:ss", "HH:mm"}

    Public Function TryDate(v As Object, ByRef d As Date) As Boolean
        If IsNull(v) Then Return False
        If TypeOf v Is Date Then d = CDate(v) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer Then
            d = BaseDate.AddDays(Convert.ToDouble(v)) : Return True
        End If
        Dim s = ToStr(v).Trim()
        If s = "" Then d = BaseDate : Return True
        s = Regex.Replace(s, "\s+", " ")
        If Date.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
            If s.Length <= 8 AndAlso s.Contains(":") Then d = BaseDate + d.TimeOfDay
            Return True
        End If
        Return Date.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function ToDate(v As Object) As Date
        Dim d As Date
        If TryDate(v, d) Then Return d
        Throw New TsqlError(241, "Conversion failed when converting date and/or time from character string.")
    End Function

    Public Function ToDateText(v As Object) As Object
        If IsNull(v) Then Return Nothing
        If IsDateText(v) Then Return v
        Return DateText(ToDate(v))
    End Function

    Public Function ToBit(v As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim s = ToStr(v).Trim()
        If String.Equals(s, "true", StringComparison.OrdinalIgnoreCase) Then Return 1L
        If String.Equals(s, "false", StringComparison.OrdinalIgnoreCase) Then Return 0L
        Dim d As Double
        If TryNumber(v, d) Then Return If(d <> 0, 1L, 0L)
        Throw New TsqlError(245, "Conversion failed when converting the varchar value '" & s & "' to data type bit.")
    End Function

    ' Value as SQLite stores it (Long, Double, String, Byte(), Nothing).
    Public Function ForSqlite(v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Date Then Return DateText(CDate(v))
        Return v
    End Function

    Public Function FormatDate(d As Date, style As Integer) As String
        Dim h12 = d.ToString("h:mmtt", Inv)
        Select Case style
            Case 1 : Return d.ToString("MM/dd/yy", Inv)
            Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
            Case 2 : Return d.ToString("yy.MM.dd", Inv)
            Case 102 : Return d.ToString("yyyy.MM.dd", Inv)
            Case 3 : Return d.ToString("dd/MM/yy", Inv)
            Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
            Case 4 : Return d.ToString("dd.MM.yy", Inv)
            Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
            Case 5 : Return d.ToString("dd-MM-yy", Inv)
            Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
            Case 6 : Return d.ToString("dd ", Inv) & Months(d.Month - 1) & d.ToString(" yy", Inv)
            Case 106 : Return d.ToString("dd ", Inv) & Months(d.Month - 1) & d.ToString(" yyyy", Inv)
            Case 7 : Return Months(d.Month - 1) & d.ToString(" dd, yy", Inv)
            Case 107 : Return Months(d.Month - 1) & d.ToString(" dd, yyyy", Inv)
            Case 8, 108, 24 : Return d.ToString("HH:mm:ss", Inv)
            Case 10 : Return d.ToString("MM-dd-yy", Inv)
            Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
            Case 11 : Return d.ToString("yy/MM/dd", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 12 : Return d.ToString("yyMMdd", Inv)
            Case 112 : Return d.ToString("yyyyMMdd", Inv)
            Case 20, 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case 21, 25, 121 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
            Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
            Case 9, 109 : Return Months(d.Month - 1) & " " & d.Day.ToString(Inv).PadLeft(2) & d.ToString(" yyyy h:mm:ss:ffftt", Inv)
            Case 13, 113 : Return d.ToString("dd ", Inv) & Months(d.Month - 1) & d.ToString(" yyyy HH:mm:ss:fff", Inv)
            Case 14, 114 : Return d.ToString("HH:mm:ss:fff", Inv)
            Case Else
                Return Months(d.Month - 1) & " " & d.Day.ToString(Inv).PadLeft(2) & " " & d.Year.ToString(Inv) & " " & h12.PadLeft(7)
        End Select
    End Function

    Public Function ParseStyled(s As String, style As Integer) As Date
        s = s.Trim()
        Dim fmt As String = Nothing
        Select Case style
            Case 101 : fmt = "MM/dd/yyyy"
            Case 103 : fmt = "dd/MM/yyyy"
            Case 104 : fmt = "dd.MM.yyyy"
            Case 105 : fmt = "dd-MM-yyyy"
            Case 111 : fmt = "yyyy/MM/dd"
            Case 112 : fmt = "yyyyMMdd"
        End Select
        Dim d As Date
        If fmt IsNot Nothing AndAlso Date.TryParseExact(s, fmt, Inv, DateTimeStyles.None, d) Then Return d
        Return ToDate(s)
    End Function

    ' CAST / CONVERT. srcDt: 1 = the value is a datetime, 0 = it is not, 2 = unknown (judge by the value).
    Public Function ConvertTo(v As Object, typeName As String, len As Long, style As Long, srcDt As Long) As Object
        If IsNull(v) Then Return Nothing
        Dim t = typeName.ToLowerInvariant()
        Select Case t
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname", "xml", "uniqueidentifier"
                Dim s As String
                Dim isDt = srcDt = 1 OrElse (srcDt = 2 AndAlso IsDateText(v))
                If isDt Then
                    s = FormatDate(ToDate(v), If(style < 0, 0, CInt(style)))
                ElseIf TypeOf v Is Double Then
                    s = FloatText(CDbl(v))
                Else
                    s = ToStr(v)
                End If
                Dim n = If(len = 0, 30, len)
                If n > 0 AndAlso s.Length > n Then s = s.Substring(0, CInt(n))
                If (t = "char" OrElse t = "nchar") AndAlso n > 0 AndAlso s.Length < n Then s = s.PadRight(CInt(n))
                Return s
            Case "int", "bigint", "smallint", "tinyint"
                If srcDt = 1 OrElse IsDateText(v) Then Return CLng(Math.Round((ToDate(v) - BaseDate).TotalDays))
                Dim n = ToNumber(v)
                If TypeOf n Is Double Then
                    If TypeOf v Is String Then Throw New TsqlError(245, "Conversion failed when converting the varchar value '" & CStr(v) & "' to data type int.")
                    Return CLng(Math.Truncate(CDbl(n)))
                End If
                Return n
            Case "float", "real"
                Return ToDouble(v)
            Case "decimal", "numeric", "money", "smallmoney"
                Dim scale = If(t.EndsWith("money"), 4, CInt(Math.Max(0, len)))  ' len carries the scale for decimal
                Dim d = ToDouble(v)
                d = Math.Round(d, scale, MidpointRounding.AwayFromZero)
                If scale = 0 Then Return CLng(d)
                Return d
            Case "datetime", "smalldatetime", "datetime2", "date", "time", "datetimeoffset"
                Dim d As Date
                If TypeOf v Is String AndAlso style >= 0 Then d = ParseStyled(CStr(v), CInt(style)) Else d = ToDate(v)
                If t = "date" Then d = d.Date
                If t = "smalldatetime" Then d = d.Date.AddMinutes(Math.Round(d.TimeOfDay.TotalMinutes))
                Return DateText(d)
            Case "bit"
                Return ToBit(v)
            Case Else
                Return v
        End Select
    End Function

    Public Function PartName(p As Object) As String
        Dim s = ToStr(p).Trim().ToLowerInvariant()
        Select Case s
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
        ' Only the names listed above are accepted. SQL Server's date functions also take
        ' microsecond (mcs), nanosecond (ns), iso_week and tzoffset, which fall through to error
        ' 155 here.
        Throw New TsqlError(155, "'" & s & "' is not a recognized datepart option.")
    End Function

    Public DateFirst As Integer = 7

    Private Function WeekdayOf(d As Date) As Integer
        ' 1-based with SET DATEFIRST (7 = Sunday first)
        Dim dow = CInt(d.DayOfWeek) ' Sunday = 0
        Dim iso = If(dow = 0, 7, dow) ' Monday = 1 .. Sunday = 7
        Return ((iso - DateFirst + 7) Mod 7) + 1
    End Function

    Public Function DatePart(part As Object, v As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim d = ToDate(v)
        Select Case PartName(part)
            Case "year" : Return CLng(d.Year)
            Case "quarter" : Return CLng((d.Month - 1) \ 3 + 1)
            Case "month" : Return CLng(d.Month)
            Case "dayofyear" : Return CLng(d.DayOfYear)
            Case "day" : Return CLng(d.Day)
            Case "week"
                Dim jan1 = New Date(d.Year, 1, 1)
                Return CLng((d.DayOfYear - 1 + WeekdayOf(jan1) - 1) \ 7 + 1)
            Case "weekday" : Return CLng(WeekdayOf(d))
            Case "hour" : Return CLng(d.Hour)
            Case "minute" : Return CLng(d.Minute)
            Case "second" : Return CLng(d.Second)
            Case Else : Return CLng(d.Millisecond)
        End Select
    End Function

    Public Function DateAdd(part As Object, n As Object, v As Object) As Object
        If IsNull(v) OrElse IsNull(n) Then Return Nothing
        Dim d = ToDate(v)
        Dim k = CLng(Math.Truncate(ToDouble(n)))
        Select Case PartName(part)
            Case "year" : d = d.AddYears(CInt(k))
            Case "quarter" : d = d.AddMonths(CInt(k * 3))
            Case "month" : d = d.AddMonths(CInt(k))
            Case "dayofyear", "day", "weekday" : d = d.AddDays(k)
            Case "week" : d = d.AddDays(k * 7)
            Case "hour" : d = d.AddHours(k)
            Case "minute" : d = d.AddMinutes(k)
            Case "second" : d = d.AddSeconds(k)
            Case Else : d = d.AddMilliseconds(k)
        End Select
        Return DateText(d)
    End Function

    Public Function DateDiff(part As Object, a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim x = ToDate(a), y = ToDate(b)
        Select Case PartName(part)
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year * 4 + (y.Month - 1) \ 3) - (x.Year * 4 + (x.Month - 1) \ 3))
            Case "month" : Return CLng((y.Year * 12 + y.Month) - (x.Year * 12 + x.Month))
            Case "dayofyear", "day", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week"
                Dim sx = x.Date.AddDays(-CInt(x.DayOfWeek)), sy = y.Date.AddDays(-CInt(y.DayOfWeek))
                Return CLng((sy - sx).TotalDays / 7)
            Case "hour" : Return CLng(Math.Floor((y - x.Date).TotalHours) - Math.Floor((x - x.Date).TotalHours))
            Case "minute" : Return CLng(Math.Floor((y - New Date(2000, 1, 1)).TotalMinutes) - Math.Floor((x - New Date(2000, 1, 1)).TotalMinutes))
            Case "second" : Return CLng(Math.Floor((y - New Date(2000, 1, 1)).TotalSeconds) - Math.Floor((x - New Date(2000, 1, 1)).TotalSeconds))
            Case Else : Return CLng((y - x).TotalMilliseconds)
        End Select
    End Function

    Public Function DateName(part As Object, v As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim d = ToDate(v)
        Select Case PartName(part)
            Case "month" : Return d.ToString("MMMM", Inv)
            Case "weekday" : Return d.ToString("dddd", Inv)
            Case Else : Return ToStr(DatePart(part, v))
        End Select
    End Function

    ' string + string concatenates, otherwise numbers add (a datetime text adds days).
    Public Function Add(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim aText = TypeOf a Is String, bText = TypeOf b Is String
        If aText AndAlso bText Then Return CStr(a) & CStr(b)
        If TypeOf a Is Byte() OrElse TypeOf b Is Byte() Then Return ToStr(a) & ToStr(b)
        If (aText AndAlso IsDateText(a)) OrElse (bText AndAlso IsDateText(b)) Then Return DateAddDays(a, b)
        Return Arith(ToNumber(a), ToNumber(b), "+"c)
    End Function

    Public Function Arith(a As Object, b As Object, op As Char) As Object
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then
            Select Case op
                Case "+"c : Return CLng(a) + CLng(b)
                Case Else : Return CLng(a) - CLng(b)
            End Select
        End If
        Select Case op
            Case "+"c : Return ToDouble(a) + ToDouble(b)
            Case Else : Return ToDouble(a) - ToDouble(b)
        End Select
    End Function

    ' datetime arithmetic: values count as days since 1900-01-01.
    Public Function DateAddDays(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Return DateText(BaseDate.AddDays(DayValue(a) + DayValue(b)))
    End Function

    Public Function DateSubDays(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Return DateText(BaseDate.AddDays(DayValue(a) - DayValue(b)))
    End Function

    Private Function DayValue(v As Object) As Double
        If TypeOf v Is String Then Return (ToDate(v) - BaseDate).TotalDays
        Return ToDouble(v)
    End Function

    Public Function Compare(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function Arg(args As Object(), i As Integer) As Object
        If i >= args.Length Then Return Nothing
        Dim v = args(i)
        If TypeOf v Is DBNull Then Return Nothing
        Return v
    End Function

    Private Function StrArg(args As Object(), i As Integer) As String
        Return ToStr(Arg(args, i))
    End Function

    Private Function Count(args As Object(), i As Integer) As Integer
        Return CInt(Math.Truncate(ToDouble(Arg(args, i))))
    End Function

    Private Function AnyNull(args As Object()) As Boolean
        For Each v In args
            If IsNull(v) Then Return True
        Next
        Return False
    End Function

    Private Function Ret(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        Return v
    End Function

    ' The last T-SQL error raised inside a function, so that its number survives SQLite's wrapping.
    <ThreadStatic> Public LastFunctionError As TsqlError

    Private Sub Fn(c As SqliteConnection, name As String, f As Func(Of Object(), Object))
        c.CreateFunction(Of Object)(name, Function(args As Object())
                                              Try
                                                  Return Ret(f(args))
                                              Catch ex As TsqlError
                                                  LastFunctionError = ex
                                                  Throw
                                              End Try
                                          End Function, False)
    End Sub

    ' Registers the T-SQL built-ins that SQLite lacks or does otherwise.
    Public Sub Register(c As SqliteConnection, ses As Session)
        c.CreateCollation("TSQL", Function(x As String, y As String) Compare(x, y))
        ' The milliseconds are taken straight from the clock. SQL Server's datetime rounds them to
        ' steps of .000, .003 or .007 seconds.
        Fn(c, "tsql_getdate", Function(a) DateText(Date.Now))
        Fn(c, "tsql_getutcdate", Function(a) DateText(Date.UtcNow))
        Fn(c, "tsql_dateadd", Function(a) DateAdd(Arg(a, 0), Arg(a, 1), Arg(a, 2)))
        Fn(c, "tsql_datediff", Function(a) DateDiff(Arg(a, 0), Arg(a, 1), Arg(a, 2)))
        Fn(c, "tsql_datepart", Function(a) DatePart(Arg(a, 0), Arg(a, 1)))
        Fn(c, "tsql_datename", Function(a) DateName(Arg(a, 0), Arg(a, 1)))
        Fn(c, "tsql_eomonth", Function(a)
                                  If IsNull(Arg(a, 0)) Then Return Nothing
                                  Dim d = ToDate(Arg(a, 0)).Date
                                  If a.Length > 1 Then d = d.AddMonths(Count(a, 1))
                                  Return DateText(New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month)))
                              End Function)
        Fn(c, "tsql_isdate", Function(a)
                                 Dim d As Date
                                 Return If(Not IsNull(Arg(a, 0)) AndAlso ToStr(Arg(a, 0)).Trim() <> "" AndAlso TryDate(Arg(a, 0), d), 1L, 0L)
                             End Function)
        Fn(c, "tsql_convert", Function(a) ConvertTo(Arg(a, 0), StrArg(a, 1), CLng(ToDouble(Arg(a, 2))), CLng(ToDouble(Arg(a, 3))), CLng(ToDouble(Arg(a, 4)))))
        Fn(c, "tsql_todt", Function(a) ToDateText(Arg(a, 0)))
        Fn(c, "tsql_num", Function(a) ToNumber(Arg(a, 0)))
        Fn(c, "tsql_tobit", Function(a) ToBit(Arg(a, 0)))
        Fn(c, "tsql_tostr", Function(a) ToStr(Arg(a, 0)))
        Fn(c, "tsql_add", Function(a) Add(Arg(a, 0), Arg(a, 1)))
        Fn(c, "tsql_dtadd", Function(a) DateAddDays(Arg(a, 0), Arg(a, 1)))
        Fn(c, "tsql_dtsub", Function(a) DateSubDays(Arg(a, 0), Arg(a, 1)))
        Fn(c, "tsql_len", Function(a) If(IsNull(Arg(a, 0)), Nothing, CObj(CLng(StrArg(a, 0).TrimEnd(" "c).Length))))
        Fn(c, "tsql_datalength", Function(a)
                                     If IsNull(Arg(a, 0)) Then Return Nothing
                                     Dim v = Arg(a, 0)
                                     ' Every string counts two bytes per character, and any value
                                     ' that is neither a string nor bytes counts 8. SQL Server
                                     ' gives one byte per character for varchar and 4 for an int.
                                     If TypeOf v Is String Then Return CLng(CStr(v).Length * 2)
                                     If TypeOf v Is Byte() Then Return CLng(CType(v, Byte()).Length)
                                     Return 8L
                                 End Function)
        Fn(c, "tsql_substring", Function(a)
                                    If AnyNull(a) Then Return Nothing
                                    Dim s0 = StrArg(a, 0), st = Count(a, 1), n = Count(a, 2)
                                    If n < 0 Then Throw New TsqlError(537, "Invalid length parameter passed to the substring function.")
                                    Dim e = st + n ' exclusive, 1-based
                                    If st < 1 Then st = 1
                                    If e > s0.Length + 1 Then e = s0.Length + 1
                                    If st > s0.Length OrElse e <= st Then Return ""
                                    Return s0.Substring(st - 1, e - st)
                                End Function)
        Fn(c, "tsql_left", Function(a)
                               If AnyNull(a) Then Return Nothing
                               Dim s0 = StrArg(a, 0), n = Count(a, 1)
                               If n < 0 Then Throw New TsqlError(536, "Invalid length parameter passed to the left function.")
                               Return If(n >= s0.Length, s0, s0.Substring(0, n))
                           End Function)
        Fn(c, "tsql_right", Function(a)
                                If AnyNull(a) Then Return Nothing
                                Dim s0 = StrArg(a, 0), n = Count(a, 1)
                                If n < 0 Then Throw New TsqlError(536, "Invalid length parameter passed to the right function.")
                                Return If(n >= s0.Length, s0, s0.Substring(s0.Length - n))
                            End Function)
        Fn(c, "tsql_replace", Function(a)
                                  If AnyNull(a) Then Return Nothing
                                  If StrArg(a, 1) = "" Then Return StrArg(a, 0)
                                  Return Regex.Replace(StrArg(a, 0), Regex.Escape(StrArg(a, 1)), StrArg(a, 2).Replace("$", "$$"), RegexOptions.IgnoreCase)
                              End Function)
        Fn(c, "tsql_ltrim", Function(a) If(IsNull(Arg(a, 0)), Nothing, StrArg(a, 0).TrimStart(" "c)))
        Fn(c, "tsql_rtrim", Function(a) If(IsNull(Arg(a, 0)), Nothing, StrArg(a, 0).TrimEnd(" "c)))
        Fn(c, "tsql_trim", Function(a) If(IsNull(Arg(a, 0)), Nothing, StrArg(a, 0).Trim(" "c)))
        Fn(c, "tsql_upper", Function(a) If(IsNull(Arg(a, 0)), Nothing, StrArg(a, 0).ToUpperInvariant()))
        Fn(c, "tsql_lower", Function(a) If(IsNull(Arg(a, 0)), Nothing, StrArg(a, 0).ToLowerInvariant()))
        Fn(c, "tsql_charindex", Function(a)
                                    If IsNull(Arg(a, 0)) OrElse IsNull(Arg(a, 1)) Then Return Nothing
                                    Dim st = If(a.Length > 2 AndAlso Not IsNull(Arg(a, 2)), Math.Max(1, Count(a, 2)), 1)
                                    Dim hay = StrArg(a, 1)
                                    If st > hay.Length Then Return 0L
                                    ' An empty search string makes IndexOf return the start index,
                                    ' so the result is st (1 by default). SQL Server's CHARINDEX
                                    ' returns 0 for an empty search string.
                                    Return CLng(hay.IndexOf(StrArg(a, 0), st - 1, StringComparison.OrdinalIgnoreCase) + 1)
                                End Function)
        ' A negative count is clamped to zero here and gives an empty string; SQL Server's
        ' REPLICATE returns NULL for a negative count.
        Fn(c, "tsql_replicate", Function(a) If(AnyNull(a), Nothing, String.Concat(Enumerable.Repeat(StrArg(a, 0), Math.Max(0, Count(a, 1))))))
        Fn(c, "tsql_space", Function(a) If(AnyNull(a), Nothing, New String(" "c, Math.Max(0, Count(a, 0)))))
        Fn(c, "tsql_reverse", Function(a) If(AnyNull(a), Nothing, New String(StrArg(a, 0).Reverse().ToArray())))
        Fn(c, "tsql_stuff", Function(a)
                                If IsNull(Arg(a, 0)) Then Return Nothing
                                Dim s0 = StrArg(a, 0), st = Count(a, 1), n = Count(a, 2)
                                If st < 1 OrElse st > s0.Length Then Return Nothing
                                n = Math.Min(n, s0.Length - st + 1)
                                Return s0.Substring(0, st - 1) & If(StrArg(a, 3), "") & s0.Substring(st - 1 + n)
                            End Function)
        Fn(c, "tsql_concat", Function(a) String.Concat(a.Select(Function(x) If(ToStr(If(TypeOf x Is DBNull, Nothing, x)), ""))))
        Fn(c, "tsql_isnumeric", Function(a)
                                    Dim d As Double
                                    Dim v = Arg(a, 0)
                                    ' Double.TryParse with NumberStyles.Float rejects currency
                                    ' symbols, so '$5' gives 0 here, while SQL Server's ISNUMERIC
                                    ' gives 1 for it.
                                    Return If(Not IsNull(v) AndAlso ToStr(v).Trim() <> "" AndAlso TryNumber(v, d), 1L, 0L)
                                End Function)
        Fn(c, "tsql_floor", Function(a) If(IsNull(Arg(a, 0)), Nothing, If(TypeOf Arg(a, 0) Is Long, Arg(a, 0), CObj(Math.Floor(ToDouble(Arg(a, 0)))))))
        Fn(c, "tsql_ceiling", Function(a) If(IsNull(Arg(a, 0)), Nothing, If(TypeOf Arg(a, 0) Is Long, Arg(a, 0), CObj(Math.Ceiling(ToDouble(Arg(a, 0)))))))
        Fn(c, "tsql_power", Function(a) If(AnyNull(a), Nothing, CObj(Math.Pow(ToDouble(Arg(a, 0)), ToDouble(Arg(a, 1))))))
        Fn(c, "tsql_sqrt", Function(a) If(AnyNull(a), Nothing, CObj(Math.Sqrt(ToDouble(Arg(a, 0))))))
        Fn(c, "tsql_sign", Function(a) If(AnyNull(a), Nothing, CObj(CLng(Math.Sign(ToDouble(Arg(a, 0)))))))
        Fn(c, "tsql_round", Function(a)
                                If IsNull(Arg(a, 0)) Then Return Nothing
                                Dim n = If(a.Length > 1, Count(a, 1), 0)
                                Dim trunc = a.Length > 2 AndAlso Not IsNull(Arg(a, 2)) AndAlso ToDouble(Arg(a, 2)) <> 0
                                Dim d = ToDouble(Arg(a, 0))
                                Dim f = Math.Pow(10, n)
                                Dim r = If(trunc, Math.Truncate(d * f) / f, Math.Round(d * f, MidpointRounding.AwayFromZero) / f)
                                If TypeOf Arg(a, 0) Is Long Then Return CLng(r)
                                Return r
                            End Function)
        Fn(c, "tsql_format", Function(a)
                                 If IsNull(Arg(a, 0)) Then Return Nothing
                                 Dim v = Arg(a, 0), f = StrArg(a, 1)
                                 If TypeOf v Is String AndAlso IsDateText(v) Then Return ToDate(v).ToString(f, Inv)
                                 Return ToDouble(v).ToString(f, Inv)
                             End Function)
        Fn(c, "tsql_str", Function(a)
                              If IsNull(Arg(a, 0)) Then Return Nothing
                              Dim n = If(a.Length > 1, Count(a, 1), 10), dec = If(a.Length > 2, Count(a, 2), 0)
                              ' PadLeft never shortens the text, so a result longer than n is
                              ' returned whole. SQL Server's STR returns n asterisks in that case;
                              ' for example, STR(12345, 3) gives '***'.
                              Return Math.Round(ToDouble(Arg(a, 0)), dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv).PadLeft(n)
                          End Function)
        ' Any code point that ChrW accepts gives a character here. SQL Server's CHAR returns NULL
        ' for codes outside 0 to 255.
        Fn(c, "tsql_char", Function(a) If(AnyNull(a), Nothing, CStr(ChrW(Count(a, 0)))))
        Fn(c, "tsql_ascii", Function(a) If(IsNull(Arg(a, 0)) OrElse StrArg(a, 0) = "", Nothing, CObj(CLng(AscW(StrArg(a, 0)(0))))))
        Fn(c, "tsql_newid", Function(a) Guid.NewGuid().ToString().ToUpperInvariant())
        Fn(c, "tsql_xor", Function(a) If(AnyNull(a), Nothing, CObj(CLng(ToDouble(Arg(a, 0))) Xor CLng(ToDouble(Arg(a, 1))))))
        Fn(c, "tsql_div", Function(a)
                              If AnyNull(a) Then Return Nothing
                              Dim x = ToNumber(Arg(a, 0)), y = ToNumber(Arg(a, 1))
                              If ToDouble(y) = 0 Then Throw New TsqlError(8134, "Divide by zero error encountered.")
                              If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) \ CLng(y)
                              Return ToDouble(x) / ToDouble(y)
                          End Function)
        Fn(c, "tsql_mod", Function(a)
                              If AnyNull(a) Then Return Nothing
                              Dim x = ToNumber(Arg(a, 0)), y = ToNumber(Arg(a, 1))
                              If ToDouble(y) = 0 Then Throw New TsqlError(8134, "Divide by zero error encountered.")
                              If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) Mod CLng(y)
                              Return ToDouble(x) Mod ToDouble(y)
                          End Function)
        Fn(c, "tsql_object_id", Function(a) ses.ObjectId(StrArg(a, 0)))
    End Sub
End Module
