' Loads a store's status and surcharge settings, keeps the delivery-delay and night-surcharge
' state up to date, and shows the fare for a map search. P업체현재상태및할증상태읽어오기 copies the Store row
' into SessionState, PayCalculator.Total, StoreNightStartDay and StoreNightSurchargeNo.
' 대리점상태읽기_2021 then branches on PayCalculator.Total to load settings, recompute the surcharge and
' reload address favorites when it changed. It also speaks an announcement whenever a night value
' differs from the one saved in _previousSurchargeA/B. 해당시간여부확인_2021 runs that read only for hours
' inside or outside a configured window, and push공지읽어오기 runs it within a wider refresh.
Option Strict Off
Option Explicit On
Imports System.Management
Imports System.IO.Ports
Imports System.Windows
Imports System.Data.OleDb
Imports System.Array
Imports System.Drawing.Printing
Imports Monitoring
Imports Accounting
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Passed as both arguments to 상점잔액보기 in push공지읽어오기; as a field it keeps its value between
    ''' calls.
    ''' </summary>
    Private 리턴_점상단카드잔액 As Long
    ''' <summary>
    ''' Handed to SettingsLoader.LoadReadingRecord only when PayCalculator.Total is 1 or 3.
    ''' </summary>
    Private _reservationState As PayCalculator.PayRecord
    ''' <summary>
    ''' Set from column 0 of the first summary-grid row whose coordinates match MapX/MapY, and only
    ''' when the computed fare was zero.
    ''' </summary>
    Private _selectedPhoneKey As String
    ''' <summary>
    ''' Last announced StoreNightStartDay and StoreNightSurchargeNo. They start at 0, so a first
    ''' read of 1 is announced (code 11 or 21) and a first read of 0 is not.
    ''' </summary>
    Private _previousSurchargeA As Integer
    Private _previousSurchargeB As Integer

    Public Sub 대리점상태읽기_2021()

        ' Holds 26 entries (indexes 0 to 25), filled by LoadSettingsRecord in modes 0 and 2.
        Dim 설정내용(25) As String
        Dim 첫번째줄인덱스 As Integer
        Dim 임시시간 As String
        Dim 강제할증해제 As Boolean


        ' Saved before _hasPendingDelay is recomputed so that 배달지연시간표시하기 gets both the old and the
        ' new flag.
        Dim 이전할증주소적용 As Boolean
        Dim 할증변경여부 As Boolean
        Dim sql As String

        첫번째줄인덱스 = 0 '첫번째 줄의 위치 



        이전할증주소적용 = _hasPendingDelay


        ' Modes 1 and 3 read a reading record for this store, and modes 0 and 2 read the settings
        ' record. Any other mode queries one value for the agency and reloads the store's rates,
        ' copying its night start day and surcharge number.
        Select Case PayCalculator.Total
            Case 1, 3

                SettingsLoader.LoadReadingRecord(_reservationState, 강제할증해제, SessionState.Title, SessionState.StoreCode)

            Case 0, 2

                SettingsLoader.LoadSettingsRecord(설정내용, 강제할증해제)

            Case Else

                sql = ""
                sql = sql & "" & CStr(SessionState.AgencyId) & ""
                sql &= ""
                ' The value goes through Long and then Integer, so a result outside the Integer
                ' range raises an overflow here.
                SessionState.SurchargeAmount = CInt(CLng("" & Database.GetOneValue(sql)))
                PayCalculator.LoadRates(SessionState.Title, SessionState.StoreCode)
                StoreNightStartDay = PayCalculator.NightStartDay
                StoreNightSurchargeNo = PayCalculator.NightSurchargeNo

        End Select

        ' Delay is pending only when both the amount and the minutes are zero, and any positive
        ' value clears it. A negative value matches neither branch, so the flag keeps its previous
        ' value.
        If (SessionState.SurchargeAmount = 0) And (SessionState.DelayMinute = 0) Then
            _hasPendingDelay = True
        ElseIf (SessionState.SurchargeAmount > 0) Or (SessionState.DelayMinute > 0) Then


            _hasPendingDelay = False
        End If

        배달지연시간표시하기(이전할증주소적용, _hasPendingDelay)


        임시시간 = ""

        임시시간 = Format(Now, "yyyyMMddHH")


        ' Same mode split as above, now checking the current ten-digit year-month-day-hour stamp.
        ' A surcharge change or SessionState.ForceReload triggers a reload of address favorites.
        Select Case PayCalculator.Total
            Case 0, 2
                할증변경여부 = False

                PayCalculator.UpdateSurcharge(임시시간, 1, 할증변경여부, StoreNightStartDay, StoreNightSurchargeNo)
                If SessionState.ForceReload Or 할증변경여부 Then
                    가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                End If

            Case 1, 3
                할증변경여부 = False
                할증상태점검하기상점방식_2021(임시시간, 1, 할증변경여부)
                If SessionState.ForceReload Or 할증변경여부 Then
                    가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                End If

                ' Code 11 or 10 announces the night start day, and 21 or 20 the surcharge number.
                ' For example, a previous value of 0 and a current value of 1 speaks 11, and a
                ' second call with 1 speaks nothing.
                Dim 내용번호 As Integer

                내용번호 = 10

                If Not _previousSurchargeA = StoreNightStartDay Then

                    If StoreNightStartDay = 1 Then
                        내용번호 = 11
                    Else
                        내용번호 = 10
                    End If

                    할증내용_음성출력하기_20220512(내용번호)

                Else

                End If


                If Not _previousSurchargeB = StoreNightSurchargeNo Then

                    If StoreNightSurchargeNo = 1 Then
                        내용번호 = 21
                    Else
                        내용번호 = 20
                    End If

                    할증내용_음성출력하기_20220512(내용번호)

                Else

                End If


                ' Saved after announcing so that each change is spoken once.
                _previousSurchargeA = StoreNightStartDay
                _previousSurchargeB = StoreNightSurchargeNo


            ' Modes other than 0 to 3 compute the time surcharge through PayCalculator and use the
            ' same change-announcement logic.
            Case Else
                Dim 할증변경여부DB As Boolean = False
                PayCalculator.CalculateTimeSurcharge(할증변경여부DB, StoreNightStartDay, StoreNightSurchargeNo)
                If SessionState.ForceReload Or 할증변경여부DB Then
                    가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                End If

                Dim 내용번호 As Integer

                내용번호 = 10

                If Not _previousSurchargeA = StoreNightStartDay Then

                    If StoreNightStartDay = 1 Then
                        내용번호 = 11
                    Else
                        내용번호 = 10
                    End If

                    할증내용_음성출력하기_20220512(내용번호)

                Else

                End If


                If Not _previousSurchargeB = StoreNightSurchargeNo Then

                    If StoreNightSurchargeNo = 1 Then
                        내용번호 = 21
                    Else
                        내용번호 = 20
                    End If

                    할증내용_음성출력하기_20220512(내용번호)

                Else

                End If


                _previousSurchargeA = StoreNightStartDay
                _previousSurchargeB = StoreNightSurchargeNo

        End Select

    End Sub

    Public Sub 해당시간여부확인_2021()

        Dim 임시시간 As String

        임시시간 = ""

        임시시간 = Format(Now, "yyyyMMddHH")


        ' With a check mode of 2, the status is read inside the window from start (inclusive) to
        ' end (exclusive). When start is not below end, the window wraps, so "inside" means at or
        ' after start, or before end.
        If PayCalculator.내대리점체크시작시각 = 2 Then
            If PayCalculator.내대리점시작시간 < PayCalculator.내대리점체크끝시각 Then
                If (임시시간 < PayCalculator.내대리점체크끝시각) And (임시시간 >= PayCalculator.내대리점시작시간) Then
                    대리점상태읽기_2021()
                Else


                End If
            Else


                If (임시시간 >= PayCalculator.내대리점시작시간) Or (임시시간 < PayCalculator.내대리점체크끝시각) Then
                    대리점상태읽기_2021()
                Else


                End If
            End If
        Else


            ' In any other check mode, the status is read outside that window. Without wrap this
            ' is at or after end, or before start; with wrap it is from end up to, but not
            ' including, start.
            If PayCalculator.내대리점시작시간 < PayCalculator.내대리점체크끝시각 Then
                If (임시시간 >= PayCalculator.내대리점체크끝시각) Or (임시시간 < PayCalculator.내대리점시작시간) Then
                    대리점상태읽기_2021()
                Else


                End If
            Else


                If (임시시간 >= PayCalculator.내대리점체크끝시각) And (임시시간 < PayCalculator.내대리점시작시간) Then
                    대리점상태읽기_2021()
                Else


                End If
            End If
        End If


    End Sub

    Public Sub push공지읽어오기()
        Dim 현재시각 As String

        현재시각 = ""

        현재시각 = Format(Now, "yyyyMMddHHmm")


        If 현재시각 > "201702140501" Then
            If 현재시각 < "201702140501" Then
                End
            End If
        End If


        공지읽어오기()
        대리점상태읽기_2021()
        충전확인하기()
        전표_접수내역다시보기_20170720()
        접수내역비교하기_20170706()
        전표_비교할접수내역읽어오기_20170720(0)
        상점잔액보기(리턴_점상단카드잔액, 리턴_점상단카드잔액)

        전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()

    End Sub


    ''' <summary>
    ''' Clears the computed fee, fills it through one of three fee-plan routines, then shows the
    ''' surcharged fare in the map label.
    ''' </summary>
    Public Sub 지도검색결과_요금_표시하기_20170413()
        Dim 행 As Integer
        Dim 비교금액 As Long


        ' The preview browser is shown unless map search is enabled in mode 0 or map mode is
        ' active; the map panel is hidden in every case.
        If (SessionState.MapSearchEnabled And SessionState.MapSearchMode = 0) Or IsMapMode = True Then

        Else

            PreviewBrowser.Visible = True
            GetHeaderPanel3().Visible = False

        End If

        GetMapPanel().Visible = False

        선택된_동이름에_별표_추가할증이_있는지검사한다()
        AmountLabel.Text = Format(SessionState.ClosingAmount, "#,##0")


        ' Reset first, so a zero after the routine below means no plan produced a fee.
        SessionState.CalculatedFee = 0

        ' Index 1 selects the agency-assigned plan; otherwise FeeSectionMode 0 selects distance
        ' calculation and any other value selects section pricing.
        If SessionState.Index = 1 Then
            Call 요금제_대리점_지정요금제인경우_거리계산_요금표시()
        ElseIf SessionState.FeeSectionMode = 0 Then
            Call 요금제_거리계산_계산방식인경우_요금제표시_GI_거리요금구간설정0_인경우()


        Else
            Call 요금제_거리계산_구간요금제인경우_요금제표시_GI_거리요금구간설정1_인경우()
        End If


        ' A zero fee while a plan is required clears the fare text and shows an error instead of a
        ' price.
        If SessionState.CalculatedFee = 0 And SessionState.RequireFeePlan = True Then


            FareInfoLabel.Text = ""

            MsgBox("요금제를 먼저 등록해주셔야 합니다. 좌측 상단 새로고침버튼을 눌러주시면 대리점 요금제를 읽어올수있습니다.", MsgBoxStyle.Critical)

        Else

            ' The label turns red when active times amount is positive, for example 1 × 500, and
            ' black when surcharging is inactive (0 × 500).
            If (PayCalculator.SurchargeActive * PayCalculator.SurchargeAmount) > 0 Then
                GetMapLabel().ForeColor = Color.Red
            Else
                GetMapLabel().ForeColor = Color.Black
            End If


            ' The label shows _orderFare plus ExtraFee after ApplySurcharge has run with the
            ' rounding mode and the computed fee.
            PayCalculator.ApplySurcharge(PayCalculator.RoundingMode, _orderFare, SessionState.CalculatedFee)
            GetMapLabel().Text = Format(_orderFare + ExtraFee, "#,##0")

            ' If the fare is still zero, the amount in column 5 of the first grid row whose
            ' trimmed columns 8 and 9 equal MapX and MapY is surcharged and shown instead.
            If _orderFare = 0 Then
                If (MapY <> "") And (MapX <> "") Then

                    For 행 = 0 To GetSummaryGrid().RowCount - 1

                        If (MapX = GetSummaryGrid().Rows(행).Cells(8).Value.ToString().Trim()) And (MapY = GetSummaryGrid().Rows(행).Cells(9).Value.ToString().Trim()) Then


                            비교금액 = GetSummaryGrid().Rows(행).Cells(5).Value

                            PayCalculator.ApplySurcharge(PayCalculator.RoundingMode, _orderFare, 비교금액)
                            GetMapLabel().Text = Format(_orderFare + ExtraFee, "#,##0")

                            _selectedPhoneKey = GetSummaryGrid().Rows(행).Cells(0).Value.ToString()

                            Exit For


                        End If

                    Next
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The store row must be read first, because it sets PayCalculator.Total, StoreNightStartDay and
    ''' StoreNightSurchargeNo, which the status read below depends on.
    ''' </summary>
    Public Sub 현재할증상태_다시읽기_20210707()

        P업체현재상태및할증상태읽어오기()
        대리점상태읽기_2021()

    End Sub

    ''' <summary>
    ''' Resets the status fields and then reads the Store row for this title and store code. Under
    ''' On Error Resume Next, a failing statement is skipped, so any field not read keeps its reset
    ''' value.
    ''' </summary>
    Public Sub P업체현재상태및할증상태읽어오기()

        Dim 연결 As System.Data.SqlClient.SqlConnection
        Dim rs As System.Data.SqlClient.SqlDataReader = Nothing

        Dim 임시대리점상태 As Integer


        연결 = New System.Data.SqlClient.SqlConnection
        On Error Resume Next

        SessionState.RecordFound = 0
        SessionState.StatusCode = 0

        SessionState.RetryCount = 0
        SessionState.RetryCount = 0

        SessionState.ErrorCode = 0
        SessionState.BranchNo2 = 0
        SessionState.Circle3Type = 0

        SessionState.LastMessage = ""

        Dim sql As String

        sql = ""
        sql = "select P_State,JijumNo,Time_area,Time_ampm,Time_Store,JijumNo2,circle3_Gubun,circle3_value ,PhoneLinkYN "
        ' Single quotes are doubled so that the title and code stay inside their SQL literals.
        sql = sql & " from Store where Store_no='" & Replace(SessionState.Title, "'", "''") & "'" & " and Store_Code='" & Replace(SessionState.StoreCode, "'", "''") & "'"

        Database.GetReader(연결, sql, rs)

        Dim 행읽음 As Boolean = False
        행읽음 = rs.Read
        If 행읽음 Then


            임시대리점상태 = Val("" & rs.Item("P_State"))

            SessionState.BranchNo = "" & rs.Item("JijumNo")


            SessionState.TimeArea = "" & rs.Item("Time_area")

            ' CustomerToken and _storeCode mirror the time area and branch number just read.
            CustomerToken = SessionState.TimeArea
            _storeCode = SessionState.BranchNo


            SessionState.TimeAmPm = Val("" & rs.Item("Time_ampm"))
            SessionState.TimeStore = "" & rs.Item("Time_Store")


            SessionState.BranchNo2 = Val("" & rs.Item("JijumNo2"))
            SessionState.Circle3Type = Val("" & rs.Item("circle3_Gubun"))

            SessionState.Circle3Value = Val("" & rs.Item("circle3_value"))


            SessionState.PhoneLinkYN = "" & rs.Item("PhoneLinkYN")

            SessionState.DelayTime = Val("" & rs.Item("DelayTime"))


            ' A delay time of 1 is treated as no delay.
            If SessionState.DelayTime = 1 Then
                SessionState.DelayTime = 0
            End If

            SessionState.DelayMinute = Val("" & rs.Item("DelayMinute"))


            PayCalculator.Total = Val("" & rs.Item("P_Time_Method"))

            StoreNightStartDay = Val("" & rs.Item("일자_야간시작"))
            StoreNightSurchargeNo = Val("" & rs.Item("할증번호_야간시작"))

            If 임시대리점상태 = 1 Then
                SessionState.StoreEnabled = False '대리점상태 점포미사용이면..

            Else
                SessionState.StoreEnabled = True


            End If


        End If

        ' Runs whether or not a row was found, closing the reader together with its connection.
        Database.CloseReader(연결, rs)


    End Sub

    Private Sub OnFormEventIdle(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Shows the label with the three status counts appended in order.
    ''' </summary>
    Private Sub ShowStatusLabel(sender As Object, e As EventArgs)
        GetLabelThree().Visible = True
        GetLabelThree().Text = "<프리콜사용시오늘" & CStr(SessionState.StatusCount1) & "" & CStr(SessionState.StatusCount2) & "" & CStr(SessionState.StatusCount3)
    End Sub

    Private Sub HideStatusLabel(sender As Object, e As EventArgs)
        GetLabelThree().Visible = False
    End Sub

    Private Sub OnSettingsChangedIdle(sender As Object, e As EventArgs)


    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so the exception settings are redisplayed only
    ''' after editing.
    ''' </summary>
    Private Sub OpenExceptionSettings(sender As Object, e As EventArgs) Handles ButtonNineteen.Click
        frm_POS예외등록.ShowDialog()
        Pos_예외설정보기()

    End Sub

    Private Sub OnPaintIdle(sender As Object, e As PaintEventArgs)

    End Sub
End Class
End Namespace
