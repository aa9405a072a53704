' Stand-in for Microsoft SQL Server (not part of the program): the T-SQL functions that SQLite lacks (or has
' under another name or meaning), registered on each SQLite connection, and the "TSQL" collation
' (case-insensitive, trailing blanks ignored, as SQL Server compares text).
Imports System.Globalization
Imports Microsoft.Data.Sqlite

Namespace SqlServerStandIn

    Friend Module SqliteFunctions

        Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Private ReadOnly DateFormats As String() = {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
            "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm",
            "yyyy/MM/dd HH:mm:ss.FFFFFFF", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm", "yyyy/MM/dd",
            "yyyy.MM.dd HH:mm:ss.FFFFFFF", "yyyy.MM.dd HH:mm:ss", "yyyy.MM.dd HH:mm", "yyyy.MM.dd",
            "yyyyMMdd HH:mm:ss.FFFFFFF", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "yyyyMMdd", "yyyyMMddHHmmss",
            "yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy-M-d", "yyyy/M/d H:m:s", "yyyy/M/d",
            "HH:mm:ss.FFFFFFF", "HH:mm:ss", "HH:mm"}

        Public Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        ''' <summary>A date from text in the usual layouts, yyyyMMdd numbers, or a T-SQL day number.</summary>
        Public Function ParseDate(v As Object, ByRef d As Date) As Boolean
            If IsNull(v) Then Return False
            If TypeOf v Is Date Then
                d = CDate(v)
                Return True
            End If
            If TypeOf v Is Long Then
                Dim l = CLng(v)
                If l >= 17530101 AndAlso l <= 99991231 Then
                    Return Date.TryParseExact(l.ToString(Inv), "yyyyMMdd", Inv, DateTimeStyles.None, d)
                End If
                d = New Date(1900, 1, 1).AddDays(l)
                Return True
            End If
            If TypeOf v Is Double Then
                d = New Date(1900, 1, 1).AddDays(CDbl(v))
                Return True
            End If
            Dim s = v.ToString().Trim()
            If s.Length = 0 Then
                d = New Date(1900, 1, 1)
                Return True
            End If
            If Date.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
                If s.Length <= 12 AndAlso s.Contains(":"c) AndAlso Not s.Contains("-"c) Then d = New Date(1900, 1, 1).Add(d.TimeOfDay)
                Return True
            End If
            Return Date.TryParse(s, CultureInfo.GetCultureInfo("ko-KR"), DateTimeStyles.AllowWhiteSpaces, d) OrElse
                   Date.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Public Function FormatDate(d As Date) As String
            Return d.ToString(DateFormat, Inv)
        End Function

        Public Function ToDouble(v As Object, ByRef r As Double) As Boolean
            If IsNull(v) Then Return False
            Select Case True
                Case TypeOf v Is Long : r = CLng(v) : Return True
                Case TypeOf v Is Double : r = CDbl(v) : Return True
                Case TypeOf v Is Boolean : r = If(CBool(v), 1, 0) : Return True
                Case TypeOf v Is String
                    Dim s = CStr(v).Trim()
                    If s.Length = 0 Then
                        r = 0
                        Return True
                    End If
                    Return Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, Inv, r)
            End Select
            Return False
        End Function

        Private Function ToText(v As Object) As String
            If IsNull(v) Then Return Nothing
            If TypeOf v Is Double Then Return CDbl(v).ToString("0.############", Inv)
            If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
            Return Convert.ToString(v, Inv)
        End Function

        Private Function ToLong(v As Object) As Long
            Dim d As Double
            If ToDouble(v, d) Then Return CLng(Math.Truncate(d))
            Return 0
        End Function

        Private Function IsNumberLike(s As String) As Boolean
            Dim d As Double
            Return Double.TryParse(s.Trim(), NumberStyles.Float, Inv, d)
        End Function

        ''' <summary>T-SQL +: text joins text, numbers add, a date plus a number adds days.</summary>
        Public Function TAdd(a As Object, b As Object) As Object
            If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
            Dim aText = TypeOf a Is String
            Dim bText = TypeOf b Is String
            If aText AndAlso bText Then Return CStr(a) & CStr(b)
            If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return CType(a, Byte()).Concat(CType(b, Byte())).ToArray()
            If aText OrElse bText Then
                Dim textV = CStr(If(aText, a, b))
                Dim numV = If(aText, b, a)
                Dim d As Date
                If textV.Length >= 10 AndAlso Not IsNumberLike(textV) AndAlso ParseDate(textV, d) Then
                    Dim days As Double
                    ToDouble(numV, days)
                    Return FormatDate(d.AddDays(days))
                End If
                If IsNumberLike(textV) Then
                    Dim x, y As Double
                    ToDouble(a, x)
                    ToDouble(b, y)
                    Dim sum = x + y
                    If TypeOf numV Is Long AndAlso Math.Abs(sum - Math.Round(sum)) < 0.0000001 AndAlso Not textV.Contains("."c) Then Return CLng(sum)
                    Return sum
                End If
                Return ToText(a) & ToText(b)
            End If
            If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
            Dim p, q As Double
            ToDouble(a, p)
            ToDouble(b, q)
            Return p + q
        End Function

        Private Function CharLength(typeText As String) As Integer
            Dim m = Text.RegularExpressions.Regex.Match(typeText, "\(\s*(\d+|max)\s*\)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Return 30
            If m.Groups(1).Value.Equals("max", StringComparison.OrdinalIgnoreCase) Then Return Integer.MaxValue
            Return Integer.Parse(m.Groups(1).Value, Inv)
        End Function

        Private Function DateToText(d As Date, style As Integer) As String
            Select Case style
                Case 1 : Return d.ToString("MM/dd/yy", Inv)
                Case 2 : Return d.ToString("yy.MM.dd", Inv)
                Case 3 : Return d.ToString("dd/MM/yy", Inv)
                Case 8, 108 : Return d.ToString("HH:mm:ss", Inv)
                Case 10 : Return d.ToString("MM-dd-yy", Inv)
                Case 11 : Return d.ToString("yy/MM/dd", Inv)
                Case 12 : Return d.ToString("yyMMdd", Inv)
                Case 14, 114 : Return d.ToString("HH:mm:ss:fff", Inv)
                Case 20, 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
                Case 21, 121, 25 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
                Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
                Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
                Case 102 : Return d.ToString("yyyy.MM.dd", Inv)
                Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
                Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
                Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
                Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
                Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
                Case 112 : Return d.ToString("yyyyMMdd", Inv)
                Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
                Case Else : Return d.ToString("MMM dd yyyy  h:mmtt", Inv).Replace("  ", " ")
            End Select
        End Function

        ''' <summary>CONVERT(type, value[, style]) and CAST(value AS type).</summary>
        Public Function TConvert(args As Object()) As Object
            Dim typ = CStr(args(0)).Trim().ToUpperInvariant()
            Dim v = args(1)
            If IsNull(v) Then Return DBNull.Value
            Dim style = If(args.Length > 2 AndAlso Not IsNull(args(2)), CInt(ToLong(args(2))), -1)
            Dim baseType = typ
            Dim p = baseType.IndexOf("("c)
            If p >= 0 Then baseType = baseType.Substring(0, p).Trim()
            Select Case baseType
                Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "TEXT", "NTEXT", "SYSNAME"
                    Dim s As String
                    Dim d As Date
                    If TypeOf v Is String AndAlso style >= 0 AndAlso ParseDate(v, d) AndAlso CStr(v).Length >= 8 Then
                        s = DateToText(d, style)
                    ElseIf TypeOf v Is String AndAlso style < 0 AndAlso LooksLikeStoredDate(CStr(v)) AndAlso ParseDate(v, d) Then
                        s = DateToText(d, 0)
                    Else
                        s = ToText(v)
                    End If
                    Dim n = CharLength(typ)
                    If s.Length > n Then s = s.Substring(0, n)
                    If (baseType = "CHAR" OrElse baseType = "NCHAR") AndAlso n < Integer.MaxValue AndAlso s.Length < n Then s = s.PadRight(n)
                    Return s
                Case "INT", "BIGINT", "SMALLINT", "TINYINT"
                    Dim d As Double
                    If ToDouble(v, d) Then Return CLng(Math.Truncate(d))
                    Throw New InvalidOperationException("Conversion failed when converting the value '" & ToText(v) & "' to data type " & baseType.ToLowerInvariant() & ".")
                Case "BIT"
                    Dim d As Double
                    If ToDouble(v, d) Then Return If(d <> 0, 1L, 0L)
                    Dim s = ToText(v).Trim()
                    If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                    If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                    Throw New InvalidOperationException("Conversion failed when converting the value '" & s & "' to data type bit.")
                Case "DECIMAL", "NUMERIC", "MONEY", "SMALLMONEY", "FLOAT", "REAL"
                    Dim d As Double
                    If ToDouble(v, d) Then
                        If baseType = "DECIMAL" OrElse baseType = "NUMERIC" Then
                            Dim m = Text.RegularExpressions.Regex.Match(typ, "\(\s*\d+\s*,\s*(\d+)\s*\)")
                            Dim sc = If(m.Success, Integer.Parse(m.Groups(1).Value, Inv), 0)
                            Dim r = Math.Round(d, sc, MidpointRounding.AwayFromZero)
                            If sc = 0 Then Return CLng(r)
                            Return r
                        End If
                        Return d
                    End If
                    Throw New InvalidOperationException("Error converting data type varchar to " & baseType.ToLowerInvariant() & ".")
                Case "DATETIME", "SMALLDATETIME", "DATETIME2", "DATETIMEOFFSET"
                    Dim d As Date
                    If ParseDate(v, d) Then Return FormatDate(d)
                    Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
                Case "DATE"
                    Dim d As Date
                    If ParseDate(v, d) Then Return d.ToString("yyyy-MM-dd", Inv)
                    Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
                Case "TIME"
                    Dim d As Date
                    If ParseDate(v, d) Then Return d.ToString("HH:mm:ss.fff", Inv)
                    Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
                Case "VARBINARY", "BINARY", "IMAGE"
                    If TypeOf v Is Byte() Then Return v
                    Return Encoding.Unicode.GetBytes(ToText(v))
                Case Else
                    Return v
            End Select
        End Function

        ''' <summary>Text in the layout this stand-in stores dates in.</summary>
        Public Function LooksLikeStoredDate(s As String) As Boolean
            Return s.Length >= 19 AndAlso s.Length <= 27 AndAlso s(4) = "-"c AndAlso s(7) = "-"c AndAlso s(10) = " "c AndAlso s(13) = ":"c AndAlso s(16) = ":"c AndAlso
                   Char.IsDigit(s(0)) AndAlso Char.IsDigit(s(3)) AndAlso Char.IsDigit(s(5)) AndAlso Char.IsDigit(s(8)) AndAlso Char.IsDigit(s(11)) AndAlso Char.IsDigit(s(14)) AndAlso Char.IsDigit(s(17))
        End Function

        Private Function PartName(p As Object) As String
            Dim s = CStr(p).Trim().ToLowerInvariant()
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
                Case Else : Throw New InvalidOperationException("'" & s & "' is not a recognized datepart option.")
            End Select
        End Function

        Public Function TDateAdd(part As Object, n As Object, v As Object) As Object
            Dim d As Date
            If IsNull(n) OrElse Not ParseDate(v, d) Then Return DBNull.Value
            Dim k = ToLong(n)
            Select Case PartName(part)
                Case "year" : d = d.AddYears(CInt(k))
                Case "quarter" : d = d.AddMonths(CInt(k) * 3)
                Case "month" : d = d.AddMonths(CInt(k))
                Case "day", "dayofyear", "weekday" : d = d.AddDays(k)
                Case "week" : d = d.AddDays(k * 7)
                Case "hour" : d = d.AddHours(k)
                Case "minute" : d = d.AddMinutes(k)
                Case "second" : d = d.AddSeconds(k)
                Case "millisecond" : d = d.AddMilliseconds(k)
            End Select
            Return FormatDate(d)
        End Function

        Public Function TDateDiff(part As Object, a As Object, b As Object) As Object
            Dim x, y As Date
            If Not ParseDate(a, x) OrElse Not ParseDate(b, y) Then Return DBNull.Value
            Select Case PartName(part)
                Case "year" : Return CLng(y.Year - x.Year)
                Case "quarter" : Return CLng((y.Year - x.Year) * 4 + ((y.Month - 1) \ 3 - (x.Month - 1) \ 3))
                Case "month" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
                Case "day", "dayofyear", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
                Case "week" : Return CLng(Math.Floor((y.Date.AddDays(-CInt(y.DayOfWeek)) - x.Date.AddDays(-CInt(x.DayOfWeek))).TotalDays / 7))
                Case "hour" : Return (Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)) \ TimeSpan.TicksPerHour
                Case "minute" : Return (Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)) \ TimeSpan.TicksPerMinute
                Case "second" : Return (Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)) \ TimeSpan.TicksPerSecond
                Case Else : Return CLng((y - x).TotalMilliseconds)
            End Select
        End Function

        Private Function Trunc(d As Date, unit As Long) As Long
            Return d.Ticks - (d.Ticks Mod unit)
        End Function

        Public Function TDatePart(part As Object, v As Object) As Object
            Dim d As Date
            If Not ParseDate(v, d) Then Return DBNull.Value
            Select Case PartName(part)
                Case "year" : Return CLng(d.Year)
                Case "quarter" : Return CLng((d.Month - 1) \ 3 + 1)
                Case "month" : Return CLng(d.Month)
                Case "dayofyear" : Return CLng(d.DayOfYear)
                Case "day" : Return CLng(d.Day)
                Case "week" : Return CLng(CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
                Case "weekday" : Return CLng(CInt(d.DayOfWeek) + 1)
                Case "hour" : Return CLng(d.Hour)
                Case "minute" : Return CLng(d.Minute)
                Case "second" : Return CLng(d.Second)
                Case Else : Return CLng(d.Millisecond)
            End Select
        End Function

        Public Function TDateName(part As Object, v As Object) As Object
            Dim d As Date
            If Not ParseDate(v, d) Then Return DBNull.Value
            Select Case PartName(part)
                Case "month" : Return d.ToString("MMMM", Inv)
                Case "weekday" : Return d.ToString("dddd", Inv)
                Case Else : Return Convert.ToString(TDatePart(part, v), Inv)
            End Select
        End Function

        Private Function TSubstring(s As Object, start As Object, len As Object) As Object
            If IsNull(s) OrElse IsNull(start) OrElse IsNull(len) Then Return DBNull.Value
            Dim text = ToText(s)
            Dim st = ToLong(start)
            Dim ln = ToLong(len)
            If ln < 0 Then Throw New InvalidOperationException("Invalid length parameter passed to the substring function.")
            Dim endExcl = st + ln              ' 1-based, exclusive
            Dim from = Math.Max(1L, st)
            Dim upto = Math.Min(CLng(text.Length) + 1, endExcl)
            If upto <= from Then Return ""
            Return text.Substring(CInt(from - 1), CInt(upto - from))
        End Function

        Private Function LikeToRegex(pattern As String) As String
            Dim sb As New StringBuilder()
            Dim i = 0
            While i < pattern.Length
                Dim c = pattern(i)
                Select Case c
                    Case "%"c : sb.Append(".*")
                    Case "_"c : sb.Append(".")
                    Case "["c
                        Dim e = pattern.IndexOf("]"c, i + 1)
                        If e < 0 Then
                            sb.Append("\[")
                        Else
                            Dim body = pattern.Substring(i + 1, e - i - 1)
                            If body.StartsWith("^") Then body = "^" & body.Substring(1)
                            sb.Append("[").Append(body.Replace("\", "\\")).Append("]")
                            i = e
                        End If
                    Case Else : sb.Append(Text.RegularExpressions.Regex.Escape(c.ToString()))
                End Select
                i += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>Registers the functions and the collation on a new connection.</summary>
        Public Sub Register(c As SqliteConnection)
            c.CreateCollation("TSQL", Function(x As String, y As String) String.Compare(x.TrimEnd(" "c), y.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase))
            c.CreateFunction(Of Object, Object, Object)("t_add", Function(a, b) TAdd(a, b), True)
            c.CreateFunction(Of Object, Object)("t_len", Function(s) If(IsNull(s), CObj(DBNull.Value), CObj(CLng(ToText(s).TrimEnd(" "c).Length))), True)
            c.CreateFunction(Of Object, Object)("t_datalength", Function(s) If(IsNull(s), CObj(DBNull.Value), CObj(CLng(If(TypeOf s Is Byte(), CType(s, Byte()).Length, ToText(s).Length * 2)))), True)
            c.CreateFunction(Of Object, Object, Object)("t_left", Function(s, n) If(IsNull(s) OrElse IsNull(n), CObj(DBNull.Value), CObj(Left(ToText(s), CInt(Math.Max(0, ToLong(n)))))), True)
            c.CreateFunction(Of Object, Object, Object)("t_right", Function(s, n) If(IsNull(s) OrElse IsNull(n), CObj(DBNull.Value), CObj(Right(ToText(s), CInt(Math.Max(0, ToLong(n)))))), True)
            c.CreateFunction(Of Object)("t_getdate", Function() FormatDate(Date.Now), False)
            c.CreateFunction(Of Object)("t_getutcdate", Function() FormatDate(Date.UtcNow), False)
            c.CreateFunction(Of Object)("t_newid", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
            c.CreateFunction(Of Object, Object)("t_year", Function(v) TDatePart("year", v), True)
            c.CreateFunction(Of Object, Object)("t_month", Function(v) TDatePart("month", v), True)
            c.CreateFunction(Of Object, Object)("t_day", Function(v) TDatePart("day", v), True)
            c.CreateFunction(Of Object, Object)("t_ceiling", Function(v)
                                                                  Dim d As Double
                                                                  If Not ToDouble(v, d) Then Return DBNull.Value
                                                                  Return CObj(Math.Ceiling(d))
                                                              End Function, True)
            c.CreateFunction(Of Object, Object)("t_floor", Function(v)
                                                                Dim d As Double
                                                                If Not ToDouble(v, d) Then Return DBNull.Value
                                                                Return CObj(Math.Floor(d))
                                                            End Function, True)
            c.CreateFunction(Of Object)("t_charindex", Function(a As Object())
                                                            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return DBNull.Value
                                                            Dim st = If(a.Length > 2, Math.Max(1L, ToLong(a(2))), 1L)
                                                            Dim s = ToText(a(1))
                                                            If st > s.Length Then Return CObj(0L)
                                                            Return CObj(CLng(s.IndexOf(ToText(a(0)), CInt(st - 1), StringComparison.OrdinalIgnoreCase) + 1))
                                                        End Function, True)
            c.CreateFunction(Of Object, Object, Object)("t_replicate", Function(s, n) If(IsNull(s) OrElse IsNull(n), CObj(DBNull.Value), CObj(String.Concat(Enumerable.Repeat(ToText(s), CInt(Math.Max(0, ToLong(n))))))), True)
            c.CreateFunction(Of Object, Object)("t_space", Function(n) If(IsNull(n), CObj(DBNull.Value), CObj(New String(" "c, CInt(Math.Max(0, ToLong(n)))))), True)
            c.CreateFunction(Of Object, Object)("t_isnumeric", Function(v)
                                                                    Dim d As Double
                                                                    If IsNull(v) Then Return CObj(0L)
                                                                    If TypeOf v Is String AndAlso CStr(v).Trim().Length = 0 Then Return CObj(0L)
                                                                    Return CObj(If(ToDouble(v, d), 1L, 0L))
                                                                End Function, True)
            c.CreateFunction(Of Object)("t_str", Function(a As Object())
                                                      Dim d As Double
                                                      If Not ToDouble(a(0), d) Then Return DBNull.Value
                                                      Dim len = If(a.Length > 1, CInt(ToLong(a(1))), 10)
                                                      Dim dec = If(a.Length > 2, CInt(ToLong(a(2))), 0)
                                                      Dim s = Math.Round(d, dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv)
                                                      If s.Length > len Then Return CObj(New String("*"c, len))
                                                      Return CObj(s.PadLeft(len))
                                                  End Function, True)
            c.CreateFunction(Of Object, Object, Object, Object)("t_substring", Function(s, st, ln) TSubstring(s, st, ln), True)
            c.CreateFunction(Of Object, Object)("t_reverse", Function(s) If(IsNull(s), CObj(DBNull.Value), CObj(New String(ToText(s).Reverse().ToArray()))), True)
            c.CreateFunction(Of Object, Object, Object)("t_power", Function(a, b)
                                                                      Dim x, y As Double
                                                                      If Not ToDouble(a, x) OrElse Not ToDouble(b, y) Then Return DBNull.Value
                                                                      Return CObj(Math.Pow(x, y))
                                                                  End Function, True)
            c.CreateFunction(Of Object, Object)("t_square", Function(a)
                                                                 Dim x As Double
                                                                 If Not ToDouble(a, x) Then Return DBNull.Value
                                                                 Return CObj(x * x)
                                                             End Function, True)
            c.CreateFunction(Of Object, Object)("t_sqrt", Function(a)
                                                               Dim x As Double
                                                               If Not ToDouble(a, x) Then Return DBNull.Value
                                                               Return CObj(Math.Sqrt(x))
                                                           End Function, True)
            c.CreateFunction(Of Object, Object)("t_log", Function(a)
                                                              Dim x As Double
                                                              If Not ToDouble(a, x) Then Return DBNull.Value
                                                              Return CObj(Math.Log(x))
                                                          End Function, True)
            c.CreateFunction(Of Object, Object)("t_log10", Function(a)
                                                                Dim x As Double
                                                                If Not ToDouble(a, x) Then Return DBNull.Value
                                                                Return CObj(Math.Log10(x))
                                                            End Function, True)
            c.CreateFunction(Of Object)("t_round", Function(a As Object())
                                                        Dim x As Double
                                                        If Not ToDouble(a(0), x) Then Return DBNull.Value
                                                        Dim n = If(a.Length > 1, CInt(ToLong(a(1))), 0)
                                                        Dim trunc = a.Length > 2 AndAlso ToLong(a(2)) <> 0
                                                        Dim f = Math.Pow(10, n)
                                                        Dim r = If(trunc, Math.Truncate(x * f) / f, Math.Round(x * f, MidpointRounding.AwayFromZero) / f)
                                                        If TypeOf a(0) Is Long Then Return CObj(CLng(r))
                                                        Return CObj(r)
                                                    End Function, True)
            c.CreateFunction(Of Object, Object, Object)("t_patindex", Function(p, s)
                                                                         If IsNull(p) OrElse IsNull(s) Then Return DBNull.Value
                                                                         Dim pat = ToText(p)
                                                                         Dim rx = LikeToRegex(pat.Trim("%"c))
                                                                         Dim m = Text.RegularExpressions.Regex.Match(ToText(s), rx, Text.RegularExpressions.RegexOptions.IgnoreCase)
                                                                         Return CObj(If(m.Success, CLng(m.Index + 1), 0L))
                                                                     End Function, True)
            c.CreateFunction(Of Object, Object, Object, Object, Object)("t_stuff", Function(s, st, ln, ins)
                                                                                       If IsNull(s) OrElse IsNull(st) OrElse IsNull(ln) Then Return DBNull.Value
                                                                                       Dim text = ToText(s)
                                                                                       Dim a = CInt(ToLong(st)) - 1
                                                                                       If a < 0 OrElse a > text.Length Then Return DBNull.Value
                                                                                       Dim l = Math.Min(CInt(ToLong(ln)), text.Length - a)
                                                                                       Return CObj(text.Remove(a, l).Insert(a, If(ToText(ins), "")))
                                                                                   End Function, True)
            c.CreateFunction(Of Object, Object)("t_isdate", Function(v)
                                                                 Dim d As Date
                                                                 Return CObj(If(Not IsNull(v) AndAlso ParseDate(v, d), 1L, 0L))
                                                             End Function, True)
            c.CreateFunction(Of Object, Object)("t_eomonth", Function(v)
                                                                  Dim d As Date
                                                                  If Not ParseDate(v, d) Then Return DBNull.Value
                                                                  Return CObj(New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month)).ToString("yyyy-MM-dd", Inv))
                                                              End Function, True)
            c.CreateFunction(Of Object, Object, Object)("t_format", Function(v, f)
                                                                       If IsNull(v) OrElse IsNull(f) Then Return DBNull.Value
                                                                       Dim fmt = ToText(f)
                                                                       Dim d As Date
                                                                       Dim x As Double
                                                                       If TypeOf v Is String AndAlso ParseDate(v, d) Then Return CObj(d.ToString(fmt, Inv))
                                                                       If ToDouble(v, x) Then Return CObj(x.ToString(fmt, Inv))
                                                                       Return CObj(ToText(v))
                                                                   End Function, True)
            c.CreateFunction(Of Object)("t_concat", Function(a As Object()) String.Concat(a.Select(Function(x) If(ToText(x), ""))), True)
            c.CreateFunction(Of Object)("t_rand", Function(a As Object()) Random.Shared.NextDouble(), False)
            c.CreateFunction(Of Object)("t_convert", Function(a As Object()) TConvert(a), True)
            c.CreateFunction(Of Object, Object, Object, Object)("t_dateadd", Function(p, n, d) TDateAdd(p, n, d), True)
            c.CreateFunction(Of Object, Object, Object, Object)("t_datediff", Function(p, a, b) TDateDiff(p, a, b), True)
            c.CreateFunction(Of Object, Object, Object)("t_datepart", Function(p, d) TDatePart(p, d), True)
            c.CreateFunction(Of Object, Object, Object)("t_datename", Function(p, d) TDateName(p, d), True)
        End Sub

    End Module

End Namespace
