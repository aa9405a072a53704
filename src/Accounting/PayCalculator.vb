' Keeps one call's pricing settings in shared module fields and computes surcharges from them.
' LoadRates fills the time-window, weekday and base-percent settings from the database.
' UpdateSurcharge and CalculateTimeSurcharge compare the current time with those windows and write
' SurchargeActive, SurchargeAmount and the Applied percents. ApplySurcharge then turns a base
' amount into a final amount from those fields. All state is shared, so LoadRates must run first.
' Whichever calculation routine ran last decides what ApplySurcharge's plain branch adds. Times
' are compared as strings, so windows order correctly only when every time has the same
' fixed-width format.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace Accounting
Module PayCalculator
    Public sBlankString As String = ""
    Public Structure PayRecord
        Dim Id As Long
        Dim ParentId As Long
        Dim Amount As Long
        Dim Description As String
        Dim Note As String
        Dim Kind As Integer
        Dim Status As Integer
        Dim Percent As Integer
        Dim Count As Integer
    End Structure
    Public CallCount As Integer = 0
    Public LeadCount As Integer = 0
    Public RateId As Integer = 0
    Public RateName As String
    Public RateCode As String
    Public NightStart As String
    Public NightLabel As String
    Public NightEnd As String
    Public NightAmount As Long
    Public WeekendStart As String
    Public WeekendEnd As String
    Public HolidayStart As String
    Public HolidayEnd As String
    Public HolidayLabel As String
    Public UnitAmount As Long
    Public WeekendActive As Integer = 0
    Public WeekendAmount As Long = 0
    Public NightRate As Integer
    Public FixedRate As Integer
    Public RateCategory As Integer = 0
    Public AccountName As String
    Public AccountCode As String
    Public ProjectName As String
    Public ProjectCode As String
    Public ProjectId As Long
    Public CampaignName As String
    Public CampaignCode As String
    Public ProductName As String
    Public ProductCode As String
    Public ProductId As Long
    Public ProductType As Integer = 0
    Public CustomerId As Long = 0
    Public CustomerType As Integer
    Public PriceType As Integer
    Public SurchargesEnabled As Integer = 0
    Public Surcharge1Start As String = ""
    Public Surcharge1End As String
    Public Surcharge1Percent As Integer = 0
    Public Surcharge2Start As String = ""
    Public Surcharge2End As String
    Public Surcharge2Percent As Integer = 0
    Public Surcharge3Start As String = ""
    Public Surcharge3End As String
    Public Surcharge3Percent As Integer = 0
    Public SundayPercent As Integer = 0
    Public SundayStart As String = ""
    Public SundayEnd As String
    Public MondayPercent As Integer = 0
    Public MondayStart As String = ""
    Public MondayEnd As String
    Public TuesdayPercent As Integer = 0
    Public TuesdayStart As String = ""
    Public TuesdayEnd As String
    Public WednesdayPercent As Integer = 0
    Public WednesdayStart As String = ""
    Public WednesdayEnd As String
    Public ThursdayPercent As Integer = 0
    Public ThursdayStart As String = ""
    Public ThursdayEnd As String
    Public FridayPercent As Integer = 0
    Public FridayStart As String = ""
    Public FridayEnd As String
    Public SaturdayPercent As Integer = 0
    Public SaturdayStart As String = ""
    Public SaturdayEnd As String
    Public BasePercent As Integer = 0
    Public BaseActive As Integer = 0
    ''' <summary>
    ''' Selects branches: a value of 2 turns on the unit and count rules in UpdateSurcharge, and a
    ''' value of 5 (with CalculationMode above 0) turns on the per-percent calculation in
    ''' ApplySurcharge.
    ''' </summary>
    Public Total As Integer = 0
    ''' <summary>
    ''' The Applied fields are written by CalculateTimeSurcharge and read by ApplySurcharge. Each
    ''' holds the percent that matched the current time, or 0 when its window did not match.
    ''' </summary>
    Public AppliedBasePercent As Integer = 0
    Public AppliedSurcharge1 As Integer = 0
    Public AppliedSurcharge2 As Integer = 0
    Public AppliedSurcharge3 As Integer = 0
    Public PercentMode As Integer = 0
    Public AppliedDayPercent As Integer = 0
    Public RateState As Integer
    Public ExtraValue As Integer
    Public IsLocked As Boolean
    Public LastMessage As String
    ''' <summary>
    ''' Sum of three flags from CalculateTimeSurcharge: 1 for the base percent, 10 when any time
    ''' window matched, and 100 for the weekday window. For example, base plus one window gives 11,
    ''' and all three give 111.
    ''' </summary>
    Public SurchargeCode As Integer = 0
    Public SurchargeText As String = ""
    Public SurchargeActive As Integer = 0
    ''' <summary>
    ''' Holds an absolute amount after UpdateSurcharge but a summed percent after
    ''' CalculateTimeSurcharge. Long values assigned here are narrowed to Integer, which throws
    ''' OverflowException when they are out of range.
    ''' </summary>
    Public SurchargeAmount As Integer = 0
    Public FixedRateApplied As Integer = 0
    Public LastBaseAmount As Long = 0
    Public CalculationLog As String = ""
    ''' <summary>
    ''' Read from the rate row by LoadRates but not reset there, so it keeps its earlier value when
    ''' no row is found.
    ''' </summary>
    Public CalculationMode As Integer = 0

    ''' <summary>
    ''' Later blocks overwrite earlier ones, so their order sets the priority: the night window
    ''' first, then the weekend, then fixed units, which win over both. changed is only ever set to
    ''' True here, so the caller must clear it before the call.
    ''' </summary>
    Public Sub UpdateSurcharge(ByVal timeOfDay As String, ByVal callType As Integer, ByRef changed As Boolean, ByVal count As Integer, ByVal units As Integer)
        Dim applied As Boolean
        Dim previousActive As Integer
        Dim previousAmount As Long = 0
        previousActive = 0
        ' The values on entry are kept so that the end of the routine can tell whether the
        ' surcharge flag or amount moved.
        previousActive = SurchargeActive
        previousAmount = SurchargeAmount
        applied = False
        Dim factor As Integer = 1
        FixedRateApplied = 0
        ' Clearing this means a later ApplySurcharge adds no base share unless
        ' CalculateTimeSurcharge sets it again.
        AppliedBasePercent = 0
        Dim dayNumber As Integer
        Dim currentTime As DateTime
        If FixedRate > 0 Then
            FixedRateApplied = FixedRate
            If Total = 2 Then
                If units = 1 Then
                    applied = True
                    FixedRateApplied = FixedRate
                End If
            Else
                applied = True
                FixedRateApplied = FixedRate
            End If
        End If
        ' When Total is 2 and no count is given, factor drops to 0 and the fixed rate is
        ' withdrawn.
        If Total = 2 Then
            If count < 1 Then
                factor = 0
                FixedRateApplied = 0
            End If
        End If
        SurchargeActive = 0
        SurchargeAmount = 0
        If NightRate > 0 And count > 0 Then
            ' An end earlier than the start means the window wraps past midnight. For example,
            ' 22:00–06:00 matches 23:30 through the first test and 05:00 through the second, but
            ' not 12:00.
            If NightEnd < NightStart Then
                If timeOfDay >= NightStart Or timeOfDay < NightEnd Then
                    RateState = 1
                    SurchargeActive = 1 * factor
                    SurchargeAmount = NightAmount
                    FixedRateApplied = NightRate
                Else
                    ' Outside the window the surcharge still counts as active (scaled by factor),
                    ' but with a zero amount and no night rate.
                    RateState = 1
                    SurchargeActive = 1 * factor
                    SurchargeAmount = 0
                    FixedRateApplied = 0
                End If
            Else
                If timeOfDay >= NightStart And timeOfDay < NightEnd Then
                    RateState = 1
                    SurchargeActive = 1 * factor
                    SurchargeAmount = NightAmount
                    FixedRateApplied = NightRate
                Else
                    RateState = 1
                    SurchargeActive = 1 * factor
                    SurchargeAmount = 0
                    FixedRateApplied = 0
                End If
            End If
        End If
        ' The weekend runs from Saturday 07:00 through Sunday to Monday before 07:00. It follows
        ' the system clock rather than the timeOfDay argument, and it replaces any night amount.
        If WeekendActive = 1 Then
            currentTime = DateTime.Now
            dayNumber = currentTime.DayOfWeek
            If dayNumber = DayOfWeek.Saturday Then
                currentTime = DateTime.Now
                If currentTime.Hour >= 7 Then
                    SurchargeAmount = WeekendAmount
                    SurchargeActive = 1
                Else
                End If
            ElseIf dayNumber = DayOfWeek.Sunday Then
                SurchargeAmount = WeekendAmount
                SurchargeActive = 1
            ElseIf dayNumber = DayOfWeek.Monday Then
                currentTime = DateTime.Now
                If currentTime.Hour < 7 Then
                    SurchargeAmount = WeekendAmount
                    SurchargeActive = 1
                Else
                End If
            End If
        End If
        ' A fixed rate with units replaces every earlier result. For example, UnitAmount 50 and 3
        ' units give a SurchargeAmount of 150 and RateState 2.
        If FixedRate > 0 And units > 0 Then
            SurchargeActive = 1
            RateState = 2
            FixedRateApplied = FixedRate
            SurchargeAmount = UnitAmount * units
        End If
        ' Signals a change when either the active flag or the amount differs from its value on
        ' entry.
        If (Not SurchargeActive = previousActive) Or (Not previousActive = SurchargeActive) Or (Not previousAmount = SurchargeAmount) Then
            changed = True
        End If
    End Sub

    ''' <summary>
    ''' Single quotes in both keys are doubled because the keys are placed between quoted literals
    ''' inside the SQL text.
    ''' </summary>
    Public Sub LoadRates(ByVal accountKey As String, ByVal campaignKey As String)
        accountKey = Replace(accountKey, "'", "''")
        campaignKey = Replace(campaignKey, "'", "''")
        Dim connection As SqlClient.SqlConnection
        Dim rowCount As Long
        Dim reader As SqlClient.SqlDataReader = Nothing
        connection = New SqlClient.SqlConnection
        Dim whereClause As String
        Dim countSql As String = StringTable.StringTable.GetString(767182)
        countSql &= StringTable.StringTable.GetString(767216)
        Dim selectSql As String
        countSql &= StringTable.StringTable.GetString(767266) & accountKey & StringTable.StringTable.GetString(767296) & campaignKey & StringTable.StringTable.GetString(767326)
        rowCount = 0
        ' A string-table prefix is joined to the returned count before parsing. This runs outside
        ' the Try, so a value that cannot be parsed raises an exception to the caller.
        rowCount = Long.Parse(StringTable.StringTable.GetString(767334) & SqlConnections.DbConnection1.GetOneValue(countSql))
        whereClause = ""
        ' When any row exists for the pair of keys, the filter uses both the account and campaign
        ' keys; otherwise it falls back to a clause built from the account key alone.
        If rowCount > 0 Then
            whereClause = StringTable.StringTable.GetString(767340) & accountKey & StringTable.StringTable.GetString(767370) & campaignKey & StringTable.StringTable.GetString(767400)
        Else
            whereClause = StringTable.StringTable.GetString(767408) & accountKey & StringTable.StringTable.GetString(767438)
        End If
        ' Every setting is reset before the query, so with no matching row the surcharges stay
        ' disabled and all windows stay empty.
        SurchargesEnabled = 0
        Surcharge1Start = ""
        Surcharge1End = ""
        Surcharge1Percent = 0
        Surcharge2Start = ""
        Surcharge2End = ""
        Surcharge2Percent = 0
        Surcharge3Start = ""
        Surcharge3End = ""
        Surcharge3Percent = 0
        SundayPercent = 0
        SundayStart = ""
        SundayEnd = ""
        MondayPercent = 0
        MondayStart = ""
        MondayEnd = ""
        TuesdayPercent = 0
        TuesdayStart = ""
        TuesdayEnd = ""
        WednesdayPercent = 0
        WednesdayStart = ""
        WednesdayEnd = ""
        ThursdayPercent = 0
        ThursdayStart = ""
        ThursdayEnd = ""
        FridayPercent = 0
        FridayStart = ""
        FridayEnd = ""
        SaturdayPercent = 0
        SaturdayStart = ""
        SaturdayEnd = ""
        BasePercent = 0
        BaseActive = 0
        RateCategory = 0
        PercentMode = 0
        selectSql = StringTable.StringTable.GetString(767484)
        selectSql &= StringTable.StringTable.GetString(767588)
        selectSql &= StringTable.StringTable.GetString(767802)
        selectSql &= StringTable.StringTable.GetString(768006)
        selectSql &= StringTable.StringTable.GetString(768214)
        selectSql &= StringTable.StringTable.GetString(768444)
        selectSql &= StringTable.StringTable.GetString(768670)
        selectSql &= StringTable.StringTable.GetString(768896)
        selectSql &= StringTable.StringTable.GetString(769122)
        selectSql &= StringTable.StringTable.GetString(769346)
        selectSql &= StringTable.StringTable.GetString(769570)
        selectSql &= StringTable.StringTable.GetString(769796)
        selectSql &= StringTable.StringTable.GetString(769866)
        selectSql &= StringTable.StringTable.GetString(770116)
        selectSql &= StringTable.StringTable.GetString(770242)
        selectSql &= StringTable.StringTable.GetString(770366)
        selectSql &= StringTable.StringTable.GetString(770436)
        selectSql &= StringTable.StringTable.GetString(770510)
        selectSql &= StringTable.StringTable.GetString(770536)
        selectSql &= whereClause
        Try
            SqlConnections.DbConnection1.GetReader(connection, selectSql, reader)
            ' Only the first row returned is used. Columns are converted implicitly, so a null
            ' column throws into the Catch; fields read before it keep their new values and the
            ' rest keep the reset defaults.
            If reader.Read Then
                SurchargesEnabled = reader.Item(StringTable.StringTable.GetString(770586))
                Surcharge1Start = reader.Item(StringTable.StringTable.GetString(770606))
                Surcharge1End = reader.Item(StringTable.StringTable.GetString(770624))
                Surcharge1Percent = reader.Item(StringTable.StringTable.GetString(770642))
                Surcharge2Start = reader.Item(StringTable.StringTable.GetString(770660))
                Surcharge2End = reader.Item(StringTable.StringTable.GetString(770678))
                Surcharge2Percent = reader.Item(StringTable.StringTable.GetString(770696))
                Surcharge3Start = reader.Item(StringTable.StringTable.GetString(770714))
                Surcharge3End = reader.Item(StringTable.StringTable.GetString(770732))
                Surcharge3Percent = reader.Item(StringTable.StringTable.GetString(770750))
                SundayPercent = reader.Item(StringTable.StringTable.GetString(770768))
                SundayStart = reader.Item(StringTable.StringTable.GetString(770790))
                SundayEnd = reader.Item(StringTable.StringTable.GetString(770812))
                MondayPercent = reader.Item(StringTable.StringTable.GetString(770834))
                MondayStart = reader.Item(StringTable.StringTable.GetString(770856))
                MondayEnd = reader.Item(StringTable.StringTable.GetString(770878))
                TuesdayPercent = reader.Item(StringTable.StringTable.GetString(770900))
                TuesdayStart = reader.Item(StringTable.StringTable.GetString(770922))
                TuesdayEnd = reader.Item(StringTable.StringTable.GetString(770944))
                WednesdayPercent = reader.Item(StringTable.StringTable.GetString(770966))
                WednesdayStart = reader.Item(StringTable.StringTable.GetString(770988))
                WednesdayEnd = reader.Item(StringTable.StringTable.GetString(771010))
                ThursdayPercent = reader.Item(StringTable.StringTable.GetString(771032))
                ThursdayStart = reader.Item(StringTable.StringTable.GetString(771054))
                ThursdayEnd = reader.Item(StringTable.StringTable.GetString(771076))
                FridayPercent = reader.Item(StringTable.StringTable.GetString(771098))
                FridayStart = reader.Item(StringTable.StringTable.GetString(771120))
                FridayEnd = reader.Item(StringTable.StringTable.GetString(771142))
                SaturdayPercent = reader.Item(StringTable.StringTable.GetString(771164))
                SaturdayStart = reader.Item(StringTable.StringTable.GetString(771186))
                SaturdayEnd = reader.Item(StringTable.StringTable.GetString(771208))
                BasePercent = reader.Item(StringTable.StringTable.GetString(771230))
                BaseActive = reader.Item(StringTable.StringTable.GetString(771246))
                RateCategory = 0
                CalculationMode = reader.Item(StringTable.StringTable.GetString(771262))
                PercentMode = reader.Item(StringTable.StringTable.GetString(771280))
            End If
            SqlConnections.DbConnection1.CloseReader(connection, reader)
        Catch ex As Exception
            ' On failure the reader is closed again before the error is logged, and the exception
            ' is not passed on.
            SqlConnections.DbConnection1.CloseReader(connection, reader)
            SettingsLoader.WriteErrorLog(StringTable.StringTable.GetString(771300), StringTable.StringTable.GetString(771314), SessionState.Title, SessionState.UserName, 0, StringTable.StringTable.GetString(771348))
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the base percent, the three time-window percents and today's weekday percent into
    ''' one total. It sets the Applied fields that ApplySurcharge reads, and it leaves
    ''' SurchargeAmount holding a percent rather than an amount.
    ''' </summary>
    Public Sub CalculateTimeSurcharge(ByRef changed As Boolean, ByVal callType As Integer, ByVal applyBase As Integer)
        Dim today As DateTime
        Dim dayNumber As Integer
        Dim dayStart As String
        Dim dayEnd As String
        Dim dayPercent As Integer
        ' All window tests compare this formatted clock string with the stored start and end
        ' strings.
        Dim currentTime As String = Format(Now, StringTable.StringTable.GetString(771362))
        Dim baseCode As Integer = 0
        Dim timeCode As Integer = 0
        Dim dayCode As Integer = 0
        Dim extraPercent As Integer = 0
        Dim extraCode As Integer = 0
        Dim totalPercent As Long = 0
        Dim description As String = ""
        Dim baseInfo As String = ""
        If BaseActive > 0 Then
            ' With BaseActive set but applyBase not 1, AppliedBasePercent is left unchanged here,
            ' so it keeps whatever UpdateSurcharge or an earlier call left in it.
            If applyBase = 1 Then
                totalPercent = BasePercent
                baseCode = 1
                description = StringTable.StringTable.GetString(771374)
                AppliedBasePercent = BasePercent
                baseInfo = StringTable.StringTable.GetString(771386) & applyBase & StringTable.StringTable.GetString(771396) & BasePercent
            End If
        Else
            extraPercent = 0
            extraCode = 0
            totalPercent = 0
            description = ""
            AppliedBasePercent = 0
        End If
        If SurchargesEnabled > 0 Then
            ' A percent of 0 skips the window and clears its Applied value. Any non-zero
            ' percent, including a negative one, counts.
            If Surcharge1Percent <> 0 Then
                If Surcharge1End < Surcharge1Start Then
                    If currentTime >= Surcharge1Start Or currentTime < Surcharge1End Then
                        totalPercent += Surcharge1Percent
                        ' timeCode stays 10 however many windows match, while totalPercent adds
                        ' each matching percent. For example, 20 and 15 give 35.
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771402)
                        AppliedSurcharge1 = Surcharge1Percent
                    Else
                        AppliedSurcharge1 = 0
                    End If
                Else
                    If currentTime >= Surcharge1Start And currentTime < Surcharge1End Then
                        totalPercent += Surcharge1Percent
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771414)
                        AppliedSurcharge1 = Surcharge1Percent
                    Else
                        AppliedSurcharge1 = 0
                    End If
                End If
            Else
                AppliedSurcharge1 = 0
            End If
            If Surcharge2Percent <> 0 Then
                If Surcharge2End < Surcharge2Start Then
                    If currentTime >= Surcharge2Start Or currentTime < Surcharge2End Then
                        totalPercent += Surcharge2Percent
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771426)
                        AppliedSurcharge2 = Surcharge2Percent
                    Else
                        AppliedSurcharge2 = 0
                    End If
                Else
                    If currentTime >= Surcharge2Start And currentTime < Surcharge2End Then
                        totalPercent += Surcharge2Percent
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771438)
                        AppliedSurcharge2 = Surcharge2Percent
                    Else
                        AppliedSurcharge2 = 0
                    End If
                End If
            Else
                AppliedSurcharge2 = 0
            End If
            If Surcharge3Percent <> 0 Then
                If Surcharge3End < Surcharge3Start Then
                    If currentTime >= Surcharge3Start Or currentTime < Surcharge3End Then
                        totalPercent += Surcharge3Percent
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771450)
                        AppliedSurcharge3 = Surcharge3Percent
                    Else
                        AppliedSurcharge3 = 0
                    End If
                Else
                    If currentTime >= Surcharge3Start And currentTime < Surcharge3End Then
                        totalPercent += Surcharge3Percent
                        timeCode = 10
                        description &= StringTable.StringTable.GetString(771462)
                        AppliedSurcharge3 = Surcharge3Percent
                    Else
                        AppliedSurcharge3 = 0
                    End If
                End If
            Else
                AppliedSurcharge3 = 0
            End If
        Else
            AppliedSurcharge1 = 0
            AppliedSurcharge2 = 0
            AppliedSurcharge3 = 0
        End If
        today = DateTime.Now
        dayNumber = today.DayOfWeek
        dayPercent = 0
        dayStart = ""
        dayEnd = ""
        ' Only the settings for the current weekday are used; the other six days play no part.
        Select Case dayNumber
            Case DayOfWeek.Sunday
                dayPercent = SundayPercent
                dayStart = SundayStart
                dayEnd = SundayEnd
            Case DayOfWeek.Monday
                dayPercent = MondayPercent
                dayStart = MondayStart
                dayEnd = MondayEnd
            Case DayOfWeek.Tuesday
                dayPercent = TuesdayPercent
                dayStart = TuesdayStart
                dayEnd = TuesdayEnd
            Case DayOfWeek.Wednesday
                dayPercent = WednesdayPercent
                dayStart = WednesdayStart
                dayEnd = WednesdayEnd
            Case DayOfWeek.Thursday
                dayPercent = ThursdayPercent
                dayStart = ThursdayStart
                dayEnd = ThursdayEnd
            Case DayOfWeek.Friday
                dayPercent = FridayPercent
                dayStart = FridayStart
                dayEnd = FridayEnd
            Case DayOfWeek.Saturday
                dayPercent = SaturdayPercent
                dayStart = SaturdayStart
                dayEnd = SaturdayEnd
        End Select
        ' This test, like the time windows above, uses >= on the start in the wrapping case.
        If dayPercent <> 0 Then
            If dayEnd < dayStart Then
                If currentTime >= dayStart Or currentTime < dayEnd Then
                    totalPercent += dayPercent
                    dayCode = 100
                    description &= StringTable.StringTable.GetString(771474)
                    AppliedDayPercent = dayPercent
                Else
                    AppliedDayPercent = 0
                End If
            Else
                If currentTime >= dayStart And currentTime < dayEnd Then
                    totalPercent += dayPercent
                    dayCode = 100
                    description &= StringTable.StringTable.GetString(771486)
                    AppliedDayPercent = dayPercent
                ElseIf dayStart = StringTable.StringTable.GetString(771498) And dayEnd = StringTable.StringTable.GetString(771510) Then
                    totalPercent += dayPercent
                    dayCode = 100
                    description &= StringTable.StringTable.GetString(771522)
                    AppliedDayPercent = dayPercent
                Else
                    AppliedDayPercent = 0
                End If
            End If
        Else
            AppliedDayPercent = 0
        End If
        ' With no flag set, every output is cleared, so a total of 0 also means the surcharge is
        ' inactive.
        If baseCode + timeCode + dayCode > 0 Then
            SurchargeCode = baseCode + timeCode + dayCode
            SurchargeActive = 1
            SurchargeAmount = totalPercent
            SurchargeText = description
        Else
            SurchargeCode = 0
            SurchargeActive = 0
            SurchargeAmount = 0
            SurchargeText = ""
        End If
    End Sub

    ''' <summary>
    ''' The percent branch runs only when CalculationMode is above 0 and Total is 5. Every other
    ''' case adds SurchargeActive times SurchargeAmount as a plain amount, whichever routine last
    ''' set those fields.
    ''' </summary>
    Public Sub ApplySurcharge(ByVal callId As Integer, ByRef finalAmount As Long, ByVal amount As Long)
        LastBaseAmount = amount
        CalculationLog = StringTable.StringTable.GetString(771534) & LastBaseAmount
        PercentMode = 1
        If CalculationMode > 0 And Total = 5 Then
            ' This branch starts the log over instead of adding to the text set just above.
            CalculationLog = StringTable.StringTable.GetString(771550) & LastBaseAmount & StringTable.StringTable.GetString(771566) & callId
            If CalculationMode > 0 Then
                CalculationLog &= StringTable.StringTable.GetString(771620) & CalculationMode
                Dim baseShare As Long = 0
                Dim share1 As Long = 0
                Dim share2 As Long = 0
                Dim share3 As Long = 0
                Dim dayShare As Long = 0
                If PercentMode > 0 Then
                    CalculationLog &= StringTable.StringTable.GetString(771660) & PercentMode
                    ' Each share is truncated with Int, and only positive percents are counted.
                    ' For example, 333 at 10% gives 33. An amount of 1000 with base 10, window 25
                    ' and day 5 gives 100 + 250 + 50, so finalAmount is 1400.
                    If AppliedBasePercent > 0 Then baseShare = Int(amount * AppliedBasePercent / 100)

                    If AppliedSurcharge1 > 0 Then share1 = Int(amount * AppliedSurcharge1 / 100)

                    If AppliedSurcharge2 > 0 Then share2 = Int(amount * AppliedSurcharge2 / 100)

                    If AppliedSurcharge3 > 0 Then share3 = Int(amount * AppliedSurcharge3 / 100)

                    If AppliedDayPercent > 0 Then dayShare = Int(amount * AppliedDayPercent / 100)

                    finalAmount = amount + baseShare + share1 + share2 + share3 + dayShare
                Else
                    CalculationLog &= StringTable.StringTable.GetString(771700)
                    finalAmount = amount
                End If
            Else
                CalculationLog &= StringTable.StringTable.GetString(771742) & RateCategory
                finalAmount = amount
            End If
        Else
            CalculationLog &= StringTable.StringTable.GetString(771790) & RateCategory
            ' Because SurchargeActive is 0 or 1 here, the surcharge is either added in full or not
            ' at all.
            finalAmount = amount + SurchargeActive * SurchargeAmount
        End If
        CalculationLog &= StringTable.StringTable.GetString(771894) & finalAmount
    End Sub

End Module
End Namespace
