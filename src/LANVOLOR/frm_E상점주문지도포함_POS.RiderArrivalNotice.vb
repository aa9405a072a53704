' Refreshes the order screen's status area on each call and alternates it between a bright and a
' dim look by flipping the sign of SessionState.DelayThreshold every time. On the bright half, it
' also checks for pending POS print content and runs one of three surcharge routines chosen by
' PayCalculator.Total, then reloads the address favorites when a routine reports a change or the
' lookup flag is set. Within the morning-to-midnight window, each call also refreshes the clock
' text. Every call then rewrites the dispatch-wait banner from the SessionState minute settings.
' Two tick counters run slower work: the elapsed-time refresh every 11th call and the brand-call
' connection check every 61 calls.
Imports Monitoring
Imports Accounting
Imports DataAccess


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form


    ''' <summary>
    ''' This is read right after 현재시간읽어오기 runs, and its first 10 characters go to the status label,
    ''' so it must hold at least 10 characters.
    ''' </summary>
    Private _currentTimeText As String
    Private CurrentGroup As Integer
    ''' <summary>
    ''' When True, the surcharge tag is left off the wait banner whatever the minute setting is.
    ''' </summary>
    Private _hasPendingDelay As Boolean
    ''' <summary>
    ''' These two values are passed to the PayCalculator surcharge routines.
    ''' </summary>
    Private StoreNightStartDay As Integer
    Private StoreNightSurchargeNo As Integer
    ''' <summary>
    ''' Chooses the orange date-label palette (bright 255,102,0 and dim 191,91,9) instead of black
    ''' and gray.
    ''' </summary>
    Private CustomerPhoneMode As Boolean
    ''' <summary>
    ''' Inserted into the detail caption between the OFF text and the ON text.
    ''' </summary>
    Private CurrentTimestamp As String
    ''' <summary>
    ''' Counts calls toward the brand-call connection check, which runs every 61 calls.
    ''' </summary>
    Private _refreshTickCount As Integer
    ''' <summary>
    ''' Counts calls toward the elapsed-time refresh; it is reset to 0 and then incremented at once,
    ''' so the refresh runs every 11th call.
    ''' </summary>
    Private _clockTickCount As Integer

    Public Sub 현재기사도착상태알림()
        Dim 현재시각 = Now

        ' Negating the value on every call makes the two branches below alternate, which gives a
        ' blinking display; a value of 0 stays 0, so only the dim branch would ever run.
        SessionState.DelayThreshold = SessionState.DelayThreshold * -1

        If SessionState.DelayThreshold > 0 Then
            POS_프린트내용이_있는지검사()
            InfoLabel4.Text = Format(현재시각, "HH:mm:ss")
            If GetBorderPanel().Visible = True Then
                ' The caption text is saved here and written back unchanged when the detail panel
                ' is hidden.
                Dim 현재_상태 As String
                현재_상태 = GetCaptionLabel().Text

                If CustomerPhoneMode = True Then
                    GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
                Else
                    GetDateLabel2().BackColor = Color.Black
                End If
                GetHeaderLabel().Visible = True
                GetFooterLabel().Visible = True
                GetCaptionLabel().ForeColor = Color.White
                GetHeaderLabel().ForeColor = Color.White
                GetFooterLabel().ForeColor = Color.White
                GetHeaderLabel().Text = "가맹접수 ON "
                GetFooterLabel().Text = "일반접수 OFF"
                GetHeaderLabel().BringToFront()
                GetFooterLabel().BringToFront()

                If GetContentPanel3().Visible = True Then
                    GetDetailCaption().Text = ""
                Else
                    GetCaptionLabel().Text = 현재_상태
                    GetDetailCaption().Text = "일반접수 OFF ☞ " & CurrentTimestamp & " 대리접수 ON"
                End If
            End If

            ' Total picks which surcharge routine runs; each one reports through 실행, which is read
            ' back afterwards, and a reported change or a completed SangtapInfo lookup reloads the
            ' favorites for CurrentGroup.
            Select Case PayCalculator.Total
                Case 0, 2
                    Dim 실행 As Boolean
                    실행 = False
                    PayCalculator.UpdateSurcharge(Format(Now, "THH:mm:ss"), 1, 실행, StoreNightStartDay, StoreNightSurchargeNo)
                    If SessionState.SangtapInfo_조회완료 Or 실행 = True Then
                        가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                    End If
                Case 1, 3
                    Dim 실행 As Boolean
                    실행 = False
                    할증상태점검하기상점방식_2021(Format(Now, "THH:mm:ss"), 1, 실행)
                    If SessionState.SangtapInfo_조회완료 Or 실행 = True Then
                        가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                    End If
                Case Else
                    Dim 실행 As Boolean
                    실행 = False
                    PayCalculator.CalculateTimeSurcharge(실행, StoreNightStartDay, StoreNightSurchargeNo)
                    If SessionState.SangtapInfo_조회완료 Or 실행 = True Then
                        가나다_주소즐겨찾기_읽어오기(CurrentGroup)
                    End If
            End Select

        Else
            ' On the dim half, the same labels get darker backgrounds, and the info label shows
            ' the full date instead of only the time.
            If GetBorderPanel().Visible = True Then
                Dim 현재_상태 As String
                현재_상태 = GetCaptionLabel().Text
                If CustomerPhoneMode = True Then
                    GetDateLabel2().BackColor = Color.FromArgb(191, 91, 9)
                    GetCaptionLabel().ForeColor = Color.White
                    GetHeaderLabel().ForeColor = Color.White
                    GetFooterLabel().ForeColor = Color.White
                Else
                    GetDateLabel2().BackColor = Color.FromArgb(89, 89, 89)
                    GetCaptionLabel().ForeColor = Color.White
                    GetHeaderLabel().ForeColor = Color.White
                    GetFooterLabel().ForeColor = Color.White
                End If

                If GetContentPanel3().Visible = True Then
                    GetDetailCaption().Text = ""
                Else
                    GetCaptionLabel().Text = 현재_상태
                    GetDetailCaption().Text = "가맹접수 OFF ☞ " & CurrentTimestamp & " 대리접수 ON"
                End If

                GetHeaderLabel().Text = "가맹접수 ON "
                GetFooterLabel().Text = "일반접수 OFF"
            End If
            InfoLabel4.Text = Format(현재시각, "yy년MM월dd HH:mm:ss")

        End If


        ' Zero-padded HH:mm:ss strings compare in time order, so 08:09:59 and 08:10:00 both fall
        ' outside the window; inside it, the clock text is refreshed, a settings entry is saved
        ' and the MQTT connection is queried.
        If Format(현재시각, "HH:mm:ss") > "08:10:00" _
            And Format(현재시각, "HH:mm:ss") < "24:00:00" Then
            현재시간읽어오기()
            GetStatusLabel7().Text = _currentTimeText.Substring(0, 10)
            SettingsLoader.SaveEntry(SessionState.Title, SessionState.ServerPort, 5)
            MqttClientService.MqttSessionManager.IsClientConnected()
        End If

        ' A minute setting above 99 is treated as immediate dispatch, and the two buttons are
        ' disabled.
        If SessionState.AddMinusConfig_분단위 > 99 Then
            HeaderLabel.Text = "  즉시 배차 "
            GetNinthButton2().Enabled = False
            GetEighthButton().Enabled = False
        Else
            ' 추가옵션 주문인 경우..
            Dim OrderSangtapTime As Date
            ' For example, 10 extra minutes plus 5 store minutes at 12:00 shows 12:15.
            OrderSangtapTime = DateAdd(DateInterval.Minute, SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값, 현재시각)
            InfoLabel3.Text = Format(OrderSangtapTime, "HH:mm")
            '추가옵션에 분단위로 최소배차시간 늘림

            Dim F_할증 As String
            F_할증 = ""
            ' The tag appears only when there is no pending delay and the setting is at least 5
            ' minutes; a setting of 4 minutes gives no tag.
            If _hasPendingDelay = False Then
                If (SessionState.AddMinusConfig_분단위 < 5) Then
                    F_할증 = ""
                Else
                    F_할증 = "(할증:파랑)"
                End If
            Else
                F_할증 = ""
            End If


            ' Weight decides which surcharge panels show: 0 and unknown values hide both, 1 shows
            ' panel 6 with the surcharge info, 2 shows panel 6 with the brand-call info, and 3
            ' shows both panels with both texts; the banner text is the same in every case.
            Select Case SessionState.Weight
                Case 0
                    GetHeaderPanel6().Visible = False
                    GetFooterPanel().Visible = False
                    HeaderLabel.Text = (SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값) & "분간 " & SessionState.배차대기문구 & F_할증
                Case 1
                    GetHeaderPanel6().Visible = True
                    GetFooterPanel().Visible = False
                    HeaderLabel.Text = (SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값) & "분간 " & SessionState.배차대기문구 & F_할증

                    ' The surcharge texts are copied only after the store info has been loaded.
                    If SessionState.상점정보_조회됨 Then
                        GetTitleLabel6().Text = ""
                        GetStatusLabel2().Text = SessionState.할증정보
                    End If
                Case 2
                    GetHeaderPanel6().Visible = True
                    GetFooterPanel().Visible = False
                    HeaderLabel.Text = (SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값) & "분간 " & SessionState.배차대기문구 & F_할증

                    If SessionState.상점정보_조회됨 Then
                        GetTitleLabel6().Text = ""
                        GetStatusLabel2().Text = SessionState.할증브랜드콜정보
                    End If

                Case 3
                    GetHeaderPanel6().Visible = True
                    GetFooterPanel().Visible = True
                    HeaderLabel.Text = (SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값) & "분간 " & SessionState.배차대기문구 & F_할증

                    If SessionState.상점정보_조회됨 Then
                        GetSubtitleLabel().Text = ""
                        GetTotalLabel13().Text = SessionState.할증정보
                        GetTitleLabel6().Text = ""
                        GetStatusLabel2().Text = SessionState.할증브랜드콜정보
                    End If

                Case Else
                    GetHeaderPanel6().Visible = False
                    GetFooterPanel().Visible = False
                    HeaderLabel.Text = (SessionState.AddMinusConfig_분단위 + SessionState.추가_상점_처리시간값) & "분간 " & SessionState.배차대기문구 & F_할증
            End Select
        End If
        현재영업시간인지확인하기()

        ' Because the increment comes after the reset, the count runs from 1 to 11 between
        ' refreshes.
        If _clockTickCount > 10 Then
            전표_주문_4_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간표시하기()
            _clockTickCount = 0
        Else
        End If
        _clockTickCount = _clockTickCount + 1

        _refreshTickCount = _refreshTickCount + 1

        ' The count is incremented before the test, so the check runs when it reaches 61.
        If _refreshTickCount > 60 Then
            _refreshTickCount = 0
            ' Trim lets this match still hold after the text is rewritten with trailing spaces.
            If SessionState.UseFlagRC = 1 And GetLabel7().Text.Trim() = "브랜드 콜연동" Then
                If SerialMonitorSupport.BaeMinCheckConnected() Then
                    GetLabel7().BackColor = Color.FromArgb(192, 255, 192)
                    GetLabel7().Text = "브랜드 콜연동   "
                    SessionState.OK_UseBaeMin = True
                Else
                    ' When the brand-call link is down, its use flag is switched off through the
                    ' connection manager and mapTimer is started.
                    If SessionState.UseFlagRC = 1 Then
                        SessionState.ConnectionManager.ConfigBaeMinConnectUseFlag(False)
                        mapTimer.Start()
                    Else
                        GetSearchButton5().BackColor = Color.WhiteSmoke
                        GetLabel7().Text = "브랜드 콜연동   "
                        SessionState.OK_UseBaeMin = False
                    End If
                End If
            Else

            End If
        Else

        End If
    End Sub

End Class
End Namespace
