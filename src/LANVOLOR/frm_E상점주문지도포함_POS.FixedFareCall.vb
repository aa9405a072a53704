Imports System.Data.SqlClient
Imports Monitoring
Imports DeliveryConfig
Imports Bootstrap
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form



    Dim _slipHistoryTable As DataTable
    Dim _slipHistoryAdapter As SqlDataAdapter


    Private _totalCallCount As Long
    Private _monthlyCallTotal As Long

    '//당일 0건 진행 여부 확인
    Public Sub 콜제한여부확인및콜수표시하기()

        If SessionState.WorkingSystem = 0 Then
            '//숫자 변경창 숨기기
            GetLabel5.Visible = False
            GetSubtotalLabel3.Width = GetPanel12.Width - 6

        Else
            _totalCallCount = SessionState.GV_Long_당월이전_배차_콜수 + SessionState.GV_Long_당월취소_배차_콜수 + SessionState.GV_Long_공휴비배차_콜수
            If SessionState.WorkingSystem > 1 And SessionState.WorkingSystem < 4 Then
                당월접수건수파악하기()
                _monthlyCallTotal = _monthlyReceiptCount + _totalCallCount

            End If
            If SessionState.WorkingSystem = 4 Then
                '//전월이하 이달 전일까지 누적 콜수 갱신
                이달_전일까지_누적콜수_계산하기()
                당일_콜수_검사하기()

            End If
            '20170824 출력값 변경
            Select Case SessionState.WorkingSystem '//1~4
                Case 1
                    GetLabel5.Visible = True
                    If _totalCallCount >= SessionState.제한_콜수 Then
                        GetLabel5.BackColor = Color.FromArgb(255, 128, 128)
                    Else
                        GetLabel5.BackColor = Color.White
                    End If
                    GetLabel5.Text = Format(_totalCallCount, "0000") & " 전.취/꼼.이월: -" & Format(SessionState.제한_콜수, "0000")

                Case 2
                    If _monthlyCallTotal >= SessionState.회사제한_KT콜수 Then
                        GetLabel5.BackColor = Color.FromArgb(255, 128, 128)
                    Else
                        GetLabel5.BackColor = Color.White
                    End If
                    GetLabel5.Visible = True
                    GetLabel5.Text = Format(_monthlyCallTotal, "0000") & " 월제한 :" & Format(SessionState.회사제한_KT콜수, "0000") & Format(SessionState.KT제한여부, "0000")

                Case 3
                    If _totalCallCount >= SessionState.제한_콜수 Or _monthlyCallTotal >= SessionState.회사제한_KT콜수 Then
                        GetLabel5.BackColor = Color.FromArgb(255, 128, 128)
                    Else
                        GetLabel5.BackColor = Color.White
                    End If

                    GetLabel5.Visible = True
                    GetLabel5.Text = Format(_totalCallCount, "0000") & " 전.취/꼼.이월: -" & Format(SessionState.제한_콜수, "0000") & Format(_monthlyCallTotal, "0000") & " 월제한: -" & Format(SessionState.회사제한_KT콜수, "0000") & Format(SessionState.KT제한여부, "0000")


                Case 4
                    If _completedCallCount + _dailyCallCount >= SessionState.GPS사수_최소 And _completedCallCount + _dailyCallCount <= SessionState.GPS사수_최대 Then
                        '밝은 빨강색
                        GetLabel5.BackColor = Color.FromArgb(255, 200, 200)
                    Else
                        GetLabel5.BackColor = Color.White
                    End If
                    GetLabel5.Visible = True
                    GetLabel5.Text = Format(_completedCallCount + _dailyCallCount, "0000") & " GPS사수:" & Format(SessionState.GPS사수_최소, "0000") & " ~" & Format(SessionState.GPS사수_최대, "0000") & " (선.입: +" & Format(SessionState.선결제_이용개수, "0000")

            End Select
        End If

    End Sub

    Public Sub 상점충전_세부내역_보기(S_선택일자 As String)

        On Error Resume Next


        If SessionState.Title = "" Then
            Exit Sub
        End If


        Dim temp_sDate, temp_eDate As Date
        Dim S_분류구분선택콜상태 As Integer = 0
        temp_sDate = S_선택일자
        temp_eDate = S_선택일자
        Dim maxDate As Integer = DateDiff(DateInterval.Day, temp_sDate, temp_eDate)


        '//차이
        If maxDate > 31 Then
            MsgBox("최대조회기간 31일을 초과 하였습니다!", MsgBoxStyle.Critical)
            temp_eDate = DateAdd("d", 1, temp_sDate)
        End If

        '//시작일 마지막일 검색
        Dim maxNo As Integer
        Dim rtnFirstDay, rtnLastDay As String
        P시작종료일자계산하기(temp_sDate, temp_eDate, rtnFirstDay, rtnLastDay)

        Dim str_넣을쿼리 = ""

        str_넣을쿼리 = "select * from 전표내역후레시 S "
        str_넣을쿼리 += " where 출발시간 >= '" & rtnFirstDay & "' And 출발시간<= '" & rtnLastDay & "'"

        '//전화기사정보 읽어오기 '20180611
        On Error Resume Next
        SessionState.queryText = ""
        SessionState.queryText = " and 전화번호 = '" & SessionState.Title & "'"

        If SessionState.사업자.Trim = "" Then
            SessionState.queryText += ""
        Else
            SessionState.queryText += " and 전화번호 = '" & SessionState.Title & "' " & " and 사업자 = '" & SessionState.사업자 & "'"

        End If

        If Initializer.SecondCount = 1 Then '타지방 콜지원
            str_넣을쿼리 += " and 출발시간 >='" & rtnFirstDay & "' and 전화번호 = '" & SessionState.Title & _
                "' and UserID  = '" & SessionState.Login사번ID & "'"
            Select Case S_분류구분선택콜상태
                Case 0
                    str_넣을쿼리 += " and 도착시간 Is Not NULL order by 출발시간  Desc"
                Case 1
                    '//Cancel만
                    str_넣을쿼리 += " and 출발시간 > '2000-01-01' and 배차구분 = '4' order by 출발시간  Desc "
                Case 2
                    str_넣을쿼리 += " and 출발시간 is null and 배차구분 = '9' order by 전표번호 Desc "
            End Select
        Else
            str_넣을쿼리 += " and 출발시간 >='" & rtnFirstDay & "' and 사번 = '" & SessionState.Title & _
            "' and UserID  = '" & SessionState.Login사번ID & "'"
            Select Case S_분류구분선택콜상태
                Case 0
                    str_넣을쿼리 += " and 도착시간 Is Not NULL order by 출발시간  Desc"
                Case 1
                    '//Cancel만
                    str_넣을쿼리 += " and 출발시간 > '2000-01-01' and 배차구분 = '4' order by 출발시간  Desc "
                Case 2
                    str_넣을쿼리 += " and 출발시간 is null and 배차구분 = '9' order by 전표번호 Desc "
            End Select
        End If

        '20181120
        If Not SqlConnections.Database.GetDatatable(str_넣을쿼리, _slipHistoryAdapter, _slipHistoryTable) Then
            Exit Sub
        End If

        maxNo = _slipHistoryTable.Rows.Count
        If maxNo < 1 Then
            Exit Sub
        End If

        Call dbg정산내역size조정()


    End Sub
    '20140716 추가
    Public Sub 호출_고정요금제_통합호출_정리_PB_클릭선택_카드인가_를가지고들어가야된다_20171128()
        '20170601-과거부터 호단발에서 호출"선결제"인경우 카드 여부 및 확인을 눌렀는지 검사하여 
        '카드 구분 없이 순수 배차요청 금지인 경우도 있으므로 시간체크를 다시하여 확인을 누른적이 없고 시간이 안된경우 확인을 다시 물어봄
        Dim b_card_Usage As Boolean = False

        '카드여부 - 호단말에서 사용하기 때문
        If GetSearchBox2.Visible = True Then
            b_card_Usage = True '카드
        Else
            b_card_Usage = False '현금
        End If

        '//호출내용_선결제_쿠폰결제_목적지추가확인
        If ConnectionConfig.RetryCount = 1 Then

        Else
            If GetSearchBox2.Text = "" Or GetSearchBox2.Visible = False Then
                '//웨스턴
                If SessionState.Index = 1 Then
                    If txt상점주문_선결제.Text = "" Then
                        Exit Sub

                    Else
                        GetSearchBox2.Text = txt상점주문_선결제.Text

                    End If

                Else
                    Exit Sub

                End If
                '//고정호출시 요금계산
            Else
                txt상점주문_선결제.Text = GetSearchBox2.Text
            End If

        End If

        SessionState.GV_INTEGER_유료OPTION_전체금액 = 0
        ConnectionConfig.ActiveCount = 0




        '20171013 고정호출에서 고정법인
        If SessionState.Index = 1 Then
            Call 목적지추가내용_선결제_쿠폰결제_목적지추가확인_고정요금제(2)
        Else
            Call 목적지추가내용_선결제_쿠폰결제_목적지추가확인_고정요금제(0)
        End If


        Dim b_카드로할인받는경우생기나체크하기 As Boolean = False

        If _isCardCall = True Then '20170601 -

            SessionState.GV_Long_고정요금제사전결제_결제금액 = 0
            SessionState.CardPayConfirmed = False


        Else
            SessionState.GV_Long_고정요금제사전결제_결제금액 = 0
            SessionState.CardPayConfirmed = False
        End If


        If OptionCheck2.Checked = True Or OptionCheck2.Checked = True Then
            b_카드로할인받는경우생기나체크하기 = False

        Else
            If OptionCheck3.Checked = True Or OptionCheck3.Checked = True Then
                If SessionState.카드식별여부 = 1 Then
                    b_카드로할인받는경우생기나체크하기 = True

                Else
                    b_카드로할인받는경우생기나체크하기 = False

                End If
            ElseIf _isCardCall = True Then
                b_카드로할인받는경우생기나체크하기 = True

            Else

                '2021.04.06 -스마트콜에서 카드여는거 포스에서 허용하였다.
                If SessionState.스마트콜구분 = 1 Then
                    b_카드로할인받는경우생기나체크하기 = True
                Else
                    b_카드로할인받는경우생기나체크하기 = False
                End If

            End If
        End If


        If SessionState.카드사용불가 Then
            '20181212 - 무조건 카드 사용 불가
            b_카드로할인받는경우생기나체크하기 = False
        End If

        SessionState.GV_Long_고정요금제사전결제_결제금액 = 0

        If IsLoaded = True Then
            Call POS_에서넘어온_변수를_금액으로_변경()
            If b_카드로할인받는경우생기나체크하기 Then
                If SessionState.V_거꾸로입력의_숫자_test > 100 Then

                Else
                    MsgBox("금액을 입력해주세요.카드로할인받기", MsgBoxStyle.Critical)
                    MapPanel4.BringToFront()
                    System.Windows.Forms.Application.DoEvents()
                    MapPanel4.Visible = True
                    Call POS_금액입력_숫자선택_20171204("금액입력", 0)
                    GetItemPanel.Visible = False
                    GetButtonPanel5.Visible = False
                    Exit Sub

                End If


            End If

        Else
            '//금액 체크 여부 확인필요
            Call 결제금액_입력_공통_20170904(b_카드로할인받는경우생기나체크하기)

            '//취소건
            If Not SessionState.CardPayConfirmed Then
                Exit Sub
            End If

        End If

        If _isCardCall = True Then
            ConnectionConfig.ActiveCount = 0
            SessionState.브라우저경유진행방식_결제금액_카드 = SessionState.CardPayAmount
            SessionState.정식주문전평가_예약구간제할증_콜이동_주문수정 = 1
            SessionState.GM_BSTR_작은콜_구간제할증적용여부 = True
            Call 호출하기_전표저장시작점_20150825_20170614_main()
            SessionState.GM_BSTR_작은콜_구간제할증적용여부 = False


        Else
            ConnectionConfig.ActiveCount = 0
            Call 대리점상태읽기_2021()
            SessionState.정식주문전평가_예약구간제할증_콜이동_주문수정 = 0
            SessionState.GM_BSTR_작은콜_구간제할증적용여부 = False
            Call 호출하기_전표저장시작점_20150825_20170614_main()

        End If

        InputTextBox.Text = ""
        GetSearchBox2.Text = ""

        Me.GetLinesGrid.ClearSelection()


        '7월부터 배치순서 변경 가능하게끔.
        If ConnectionConfig.RetryCount = 0 Then
            Call 초기화면버턴누른효과(0, 0)
        Else
            Call 초기화면버턴누른효과(0, 1)
        End If

        Call 현재화면크기유지할것인지확인하기()


    End Sub

End Class
End Namespace
