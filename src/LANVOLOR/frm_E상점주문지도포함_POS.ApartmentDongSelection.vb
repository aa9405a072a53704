Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Management
Imports System.Windows.Forms.Form
Imports leadcalls2
Imports leadcalls3
Imports System.Web 'HTTPUtilty 사용하기 위해
Imports System.Net 'HTTPWebRequest 사용하기 위해
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Web.HttpUtility
Imports System.Threading.Timer
Imports MqttLib
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports DatabaseAudit

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form


    Dim _lastDate As String

    Dim _isLoggedIn As Boolean
    Dim _completedCallCount As Integer
    Dim _dailyCallCount As Integer

    Sub 라디오버턴해당항목선택시아파트표시하기()

        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False
        Dim i As Integer
        Dim DONG_검색어 As String
        Dim DONG_WORD As String
        Dim DONG_WORD_LEN As Integer

        DONG_검색어 = ""
        DONG_WORD = ""
        i = 0
        On Error Resume Next '값이 빈문자열인 텍스트박스를 val로 변환시 오류발생으로 추가

        txt콜센터_호출_요금제_목적지직접입력.Text = ""
        InputTextBox.Text = ""
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
        SessionState.별표추가할증여부 = False
        DONG_WORD = GetCustomerComboBox().Text
        If DONG_WORD <> "" And DONG_WORD <> "지명" Then
            DONG_검색어 = Trim(DONG_WORD)
            DONG_WORD_LEN = Len(Trim(DONG_WORD))
            If DONG_WORD_LEN > 1 Then
                If DONG_WORD_LEN > 0 Then
                    If Mid(DONG_검색어, DONG_WORD_LEN, 1) = "*" Then
                        SessionState.별표추가할증여부 = True
                        SettingsLoader.LoadNumericSetting(DONG_검색어, SessionState.동이름)
                        DONG_WORD_LEN = DONG_WORD_LEN - 1
                        DONG_검색어 = Mid(DONG_검색어, 1, DONG_WORD_LEN)
                    End If
                End If
                Select Case Mid(DONG_검색어, DONG_WORD_LEN, 1)
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
                        i = DONG_WORD_LEN - 1
                        DONG_검색어 = Mid(DONG_검색어, 1, i)
                End Select
            Else
                i = DONG_WORD_LEN
            End If

            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

            _lastPlaceName = DONG_검색어

            If i = 0 And Len(DONG_검색어) <> 0 Then
                i = Len(DONG_검색어)
            End If
            _placeNameSearchLength = i

            동선택후지명을_검색된_해당동의_지명에넣기_2016(DONG_검색어, i, 0)
            Dim 주소목록리스트_top As Integer = 0
            Dim add_top As Integer = 0
            If IsSearchActive = True Then
                add_top = 53 + HeaderOffset
            Else
                add_top = 0 + HeaderOffset
            End If

            Dim 주소목록리스트_Width As Integer = 0
            Dim 주소목록리스트_height As Integer = 0
            주소목록리스트_height = PreviewBrowser.Height
            주소목록리스트_Width = PreviewBrowser.Width
            Me.GetItemGrid3().Left = (GetPaymentPanel2().Left + 1)
            Me.GetSummaryPanel6().Visible = True
            Me.GetItemGrid3().Width = 366
            If SubTabs.Width - GetItemGrid3().Width > 20 Then
                Me.GetItemGrid3().Width = SubTabs.Width - 20
            End If

            If IsSearchActive = True Then
                Call 동선택후_지명_TOP_LEFT_20170627(0)
                Me.GetMapPanel().Visible = True
                Me.PreviewBrowser.Visible = False
                Me.GetProductPanel().Visible = False
                Me.GetHeaderPanel3().Visible = False
            Else
                Call 동선택후_지명_TOP_LEFT_20170627(0)
                Me.GetMapPanel().Visible = False
                Me.PreviewBrowser.Visible = True
                Me.GetProductPanel().Visible = False
                Me.GetHeaderPanel3().Visible = False
            End If

            GetItemGrid3().Visible = True
            Me.GetItemGrid3().Columns("지점정보").Width = Me.GetItemGrid3().Width - 10
            Me.GetItemGrid3().Columns("고객아이디").Visible = False
            Me.GetItemGrid3().Columns("고객번호").Visible = False
            Me.GetItemGrid3().ClearSelection()
            txt콜센터_호출_요금제_목적지직접입력.Focus()
        Else
            Me.GetItemGrid3().ClearSelection()
        End If
    End Sub

    Sub 목적지_단어검색하기()
        If Me.txt콜센터_호출_요금제_목적지직접입력.Text.Trim = "" Then
        Else
        End If
    End Sub
    Public Sub 선택된_동이름에_별표_추가할증이_있는지검사한다()
        Dim DONG_WORD_LEN As Integer
        Dim DONG_WORD As String

        DONG_WORD = ""
        DONG_WORD_LEN = 0
        SessionState.별표추가할증여부 = False
        If GetCustomerComboBox().Text <> "" And GetCustomerComboBox().Text <> "지명" Then
            DONG_WORD = Trim(GetCustomerComboBox().Text)
            DONG_WORD_LEN = Len(Trim(GetCustomerComboBox().Text))
            If DONG_WORD_LEN > 1 Then
                If Mid(DONG_WORD, DONG_WORD_LEN, 1) = "*" Then
                    SessionState.별표추가할증여부 = True
                    SettingsLoader.LoadNumericSetting(DONG_WORD, SessionState.동이름)
                End If
            Else

            End If
        End If
    End Sub

    Sub 현재시간읽어오기()
        On Error Resume Next
        _currentTimeText = Format(Now, "yyyy-MM-dd HH:mm:ss")
        If Mid(_currentTimeText, 1, 10) <> _lastDate Then
            GetStatusLabel7().Text = Mid(_currentTimeText, 1, 10)
            _lastDate = Mid(_currentTimeText, 1, 10)
            전표_접수내역다시보기_20170720()
        End If
    End Sub

    Private Sub OnSettlementViewClick(ByVal sender As Object, ByVal e As EventArgs) Handles SettlementViewButton.Click
        t일별월별_정산내역보기()
    End Sub


    Private Sub OnCashCardHistoryClick(ByVal sender As Object, ByVal e As EventArgs) Handles orderTabControl.SelectedIndexChanged
        현금카드_결재내역조회하기()
    End Sub
    Sub 현금_결재내역조회하기()
        결제내역_현금_한달_통계내역보기()
        일자별_현금사용_통계리스트()
        dbg카드결제내역size조정()
    End Sub

    Private Sub OnCouponHistoryClick(ByVal sender As Object, ByVal e As EventArgs) Handles CouponHistoryButton.Click
        쿠폰_결재내역조회하기()
    End Sub
    Sub 쿠폰_결재내역조회하기()
        결제내역_쿠폰_한달_통계내역보기()
        일자별_쿠폰사용_통계리스트()
    End Sub

    Private Sub OnGridCellClick4(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Sub 선택한_현금_일자_내역보기(ByVal I_선택일자 As Integer)

        TaxGrid().RowCount = 0
        On Error Resume Next
        Dim g As Integer = 0
        For i As Integer = 0 To OrdersGrid().RowCount - 1
            If OrdersGrid().Rows(i).Cells(18).Value = I_선택일자 Then
                TaxGrid().RowCount = g + 1
                '일자
                TaxGrid().Rows(g).Cells(0).Value = Mid(OrdersGrid().Rows(i).Cells(2).Value.ToString.Trim, 6, 11)
                '시간
                TaxGrid().Rows(g).Cells(1).Value = Mid(OrdersGrid().Rows(i).Cells(3).Value.ToString, 6, 11)
                '승인후아이디
                TaxGrid().Rows(g).Cells(2).Value = OrdersGrid().Rows(i).Cells(9).Value
                '탑승자명
                TaxGrid().Rows(g).Cells(3).Value = OrdersGrid().Rows(i).Cells(19).Value
                '탑승자전화번호
                TaxGrid().Rows(g).Cells(4).Value = OrdersGrid().Rows(i).Cells(44).Value
                '총여행경비
                TaxGrid().Rows(g).Cells(5).Value = OrdersGrid().Rows(i).Cells(27).Value
                '쿠폰할인금액
                TaxGrid().Rows(g).Cells(6).Value = OrdersGrid().Rows(i).Cells(21).Value
                '추가비용명
                TaxGrid().Rows(g).Cells(7).Value = OrdersGrid().Rows(i).Cells(22).Value
                '추가비용금액
                TaxGrid().Rows(g).Cells(8).Value = OrdersGrid().Rows(i).Cells(23).Value
                '실제결제금액
                TaxGrid().Rows(g).Cells(9).Value = OrdersGrid().Rows(i).Cells(32).Value
                If Val(Convert.ToString(OrdersGrid().Rows(i).Cells(29).Value)) = 3 Or Val(Convert.ToString(OrdersGrid().Rows(i).Cells(29).Value)) = 4 Then
                    TaxGrid().Rows(g).Cells(10).Value = "카드 승인 취소"
                    TaxGrid().Rows(g).Cells(0).Style.BackColor = Color.Yellow
                Else
                    TaxGrid().Rows(g).Cells(10).Value = OrdersGrid().Rows(i).Cells(31).Value
                    TaxGrid().Rows(g).Cells(0).Style.BackColor = Color.White
                End If
                g = g + 1
            End If
        Next

        TaxGrid().Columns(5).DefaultCellStyle.Format = "#,##0"
        TaxGrid().Columns(6).DefaultCellStyle.Format = "#,##0"
        TaxGrid().Columns(8).DefaultCellStyle.Format = "#,##0"
        TaxGrid().Columns(9).DefaultCellStyle.Format = "#,##0"

        TaxGrid().Columns(0).Width = 77
        TaxGrid().Columns(1).Width = 77
        TaxGrid().Columns(2).Width = 70
        TaxGrid().Columns(3).Width = 70
        TaxGrid().Columns(4).Width = 362
        TaxGrid().Columns(5).Width = 70
        TaxGrid().ClearSelection()
    End Sub
    Sub 상점_콜제한설정4일경우_초과콜금액정산하기(ByVal I_차감종류 As Integer)
        Dim S_SQL As String
        If SessionState.현금사용_당일_최소허용콜수 = 0 Or SessionState.상점아이디 = 0 Or SessionState.현금사용_당일_최대허용콜수 = 0 Then
        Else
            당일_콜수_검사하기()
            If _completedCallCount + _dailyCallCount >= SessionState.현금사용_당일_최소허용콜수 + I_차감종류 And _
             _completedCallCount + _dailyCallCount <= SessionState.현금사용_당일_최대허용콜수 + I_차감종류 Then
                If I_차감종류 < 0 Then
                    S_SQL = "▶초과된콜요금 " & SessionState.현금사용_당일_최소허용콜수 & "건 - " & SessionState.현금사용_당일_최대허용콜수 & "건 ▶총사용콜수 " & (_completedCallCount + _dailyCallCount + 1) & "콜"
                    DatabaseLogger.TraceDebugPrimary(SessionState.상점아이디, "", 0, S_SQL, SessionState.동이름, SessionState.Title, "111")
                Else
                    S_SQL = "▶초과된콜요금 " & SessionState.현금사용_당일_최소허용콜수 & "건 - " & SessionState.현금사용_당일_최대허용콜수 & "건 ▶총사용콜수 " & (_completedCallCount + _dailyCallCount) & "콜"
                    DatabaseLogger.TraceDebugPrimary(SessionState.상점아이디, "", 0, S_SQL, SessionState.동이름, SessionState.Title, "111")
                    '+1 하지않고 그대로
                End If
            End If
        End If
    End Sub

    Private Sub OnFormLoad6(ByVal sender As Object, ByVal e As EventArgs)
        txt콜센터_호출_요금제_목적지직접입력.HintDetails.HintText = "목적지 직접 입력"
        If IsDefaultScreen = True Then
            초기화면버턴누른효과(0, 1)
        Else
            거리요금제선택2()
            제일처음_기본화면설정하기20150515()
            txt콜센터_호출_요금제_목적지직접입력.Enabled = True
        End If
    End Sub

    Private Sub OnFormResize(ByVal sender As Object, ByVal e As EventArgs)
        Dim ADD_LEFT As Integer
        Dim ADD_TOP As Integer
        ADD_LEFT = Me.Width - 414 - 10 + 75 - 30 - 20 - 10 - 20 - 40 - 10 - 4
        ADD_TOP = Me.Height - 85
        Dim I_글자크기 As Single = 14.0
        If GetOrderStatusLabel().Font.Size <> I_글자크기 Then
            GetOrderStatusLabel().Font = New Font(GetOrderStatusLabel().Font.Name, I_글자크기, GetOrderStatusLabel().Font.Style)
        End If
        GetOrderStatusLabel().Width = 600
        GetOrderStatusLabel().Left = (ADD_LEFT - 140)
        GetOrderStatusLabel().Height = 45
        GetOrderStatusLabel().Top = MainTabs.Height - 7
    End Sub

    Private Sub OnOpenLinkClick(ByVal sender As Object, ByVal e As EventArgs)
        System.Diagnostics.Process.Start("https://www.facebook.com/view.php?id=000000000000000")
    End Sub

    Private Sub OnSoundPanelResetClick(ByVal sender As Object, ByVal e As EventArgs)
        P설정_소리_판넬_초기화_2017(0)
    End Sub
    Public Sub 환경설정_아이디_비번_확인하기()
        환경설정_아이디_비번_DATA읽어_확인하기(GetQuantityTextBox().Text.Trim, GetCodeTextBox().Text.Trim)
    End Sub
    Public Sub 환경설정_아이디_비번_DATA읽어_확인하기(ByVal S_아이디 As String, ByVal s_비번 As String)
        If S_아이디 = "" Or s_비번 = "" Then
        Else
            Dim mdr As SqlDataReader = Nothing

            Dim oConnection As SqlConnection = New SqlConnection()
            Dim sSql As String = ""

            sSql = "select * from 콜센터상세환경설정 "
            sSql += "where "
            sSql = sSql & "가맹점아이디 = '" & S_아이디.Replace("'", "''") & "' and 가맹점비번 = '" & s_비번.Replace("'", "''") & "'"

            SqlConnections.Database.GetReader(oConnection, sSql, mdr)


            If mdr.Read Then
                SessionState.가맹점아이디 = CStr(mdr("가맹점아이디"))
                SessionState.가맹점비번 = CStr(mdr("가맹점비번"))
                SessionState.전국가맹점UID = CStr(mdr("전국가맹점UID"))
                _isLoggedIn = True
            Else
            End If
            SqlConnections.Database.CloseReader(oConnection, mdr)

        End If
    End Sub
End Class
End Namespace
