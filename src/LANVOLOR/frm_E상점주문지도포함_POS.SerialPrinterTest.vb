' Holds the form's serial printer test, the shop balance lookup, the withdrawal logging, the
' restore of saved settings and several panel toggles. The test routine opens the shared scale
' serial port with a port name and speed from one of two combo-box pairs, sends control bytes and
' sample text, then closes the port. The balance routine reads the newest balance row for the
' current shop into a label. The withdrawal routines pass amounts to
' DatabaseLogger.TraceDebugPrimary, and the settings routine holds SkipPrintSetup true while it
' fills the printer combo boxes.
Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports DatabaseAudit
Imports Bootstrap

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim lReceiveMoneySum As Long
    ''' <summary>
    ''' Toggled by OnSoundPanelMouseDown: true goes with volume 5 and false with volume 0.
    ''' </summary>
    Dim b_기사알림소리체크 As Boolean
    Dim i_볼륨값 As Integer
    ''' <summary>
    ''' While false, OnPasswordConfirmClick hides its panels and returns before it compares any
    ''' settings.
    ''' </summary>
    Dim _isInitialized As Boolean
    ''' <summary>
    ''' Set to true just before the form closes itself after the settings files are rewritten.
    ''' </summary>
    Dim _appExiting As Boolean

    ''' <summary>
    ''' I_테스트1번호 picks the control pair: 1 uses ProductComboBox2 and PaymentComboBox, 2 uses
    ''' RegionComboBox and CategoryComboBox. Any other value returns without touching the port. Both
    ''' cases open the port as 8 data bits, no parity and one stop bit.
    ''' </summary>
    Public Sub 프린트테스트20160818_COM(ByVal I_테스트1번호 As Integer)
        ' Under On Error Resume Next a failing statement is skipped. Open on an unknown port, or
        ' CInt on speed text that isn't a number, does not stop the routine, so the IsOpen check
        ' below reports the bad port.
        On Error Resume Next
        Dim I_스위치1 As Long = 0
        Dim I_스위치2 As Long = 0
        Dim lm As Long
        Dim str_PortName As String = ""
        Dim str_PortSpeed As String = ""
        Dim bb2() As Byte
        Dim Count2 As Integer
        Dim asen As Text.Encoding
        Dim astr2 As String
        Dim astr3 As String

        Dim str_Date As String
        Dim lLen As Long = 0

        ' Each sample line below prints this completion time.
        str_Date = Format(Now, "yyyy년MM월dd일 HH:mm:ss")

        Select Case I_테스트1번호
            Case 1
                GetScalePort().PortName = GetProductComboBox2().Text
                GetScalePort().BaudRate = CInt(GetPaymentComboBox().Text)
                GetScalePort().Parity = IO.Ports.Parity.None
                GetScalePort().DataBits = 8
                GetScalePort().StopBits = IO.Ports.StopBits.One
                GetScalePort().Open()
                str_PortName = GetProductComboBox2().Text
                str_PortSpeed = GetPaymentComboBox().Text

            Case 2
                GetScalePort().PortName = GetRegionComboBox().Text
                GetScalePort().BaudRate = CInt(GetCategoryComboBox().Text)
                GetScalePort().Parity = IO.Ports.Parity.None
                GetScalePort().DataBits = 8
                GetScalePort().StopBits = IO.Ports.StopBits.One
                GetScalePort().Open()
                str_PortName = GetRegionComboBox().Text
                str_PortSpeed = GetCategoryComboBox().Text

            Case Else
                Exit Sub
        End Select

        ' This branch is reached when Open failed silently above.
        If GetScalePort().IsOpen = False Then
            MsgBox("현재 시스템이 인식하고 있는 COM포트번호가 아닙니다." & vbCr & "시스템이 인식하는 COM포트 번호로 설정 변경해 주시기 바랍니다", vbCritical, "출력프린터 문제")
            Exit Sub
        End If

        GetScalePort().RtsEnable = True
        lm = 0
        astr3 = ""
        astr2 = ""
        ' Encoding.Default is the system ANSI code page, so Korean characters become several bytes
        ' each. GetByteCount, not the string length, gives the count that Write needs.
        asen = System.Text.Encoding.Default
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)

        GetScalePort().Write(Chr(27) & Chr(64))  '초기화 27 ESC 64 @
        astr2 = Chr(27) & Chr(69)  '27 ESC 69 E
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)
        GetScalePort().Write(bb2, 0, Count2)

        GetScalePort().Write(Chr(28) & Chr(38))  '28 FS 38 &  한글모드로 변환
        GetScalePort().Write(Chr(27) & Chr(69))  '27 ESC 69 E
        GetScalePort().Write(Chr(27) & Chr(97) & Chr(48))  '27 ESC 97 n --> (0:왼쪽정렬),(1:가운데정렬),(2:오른쪽정렬)
        GetScalePort().Write("(0X27, 0X61, 0X31) --> 가운데정렬" & vbCr)
        GetScalePort().Write(str_PortName & "번  포트" & vbCr)
        GetScalePort().Write(str_PortSpeed & " bps" & vbCr)

        '밑줄
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))
        GetScalePort().Write(Chr(27) & Chr(6) & Chr(72))
        GetScalePort().Write("                 주문내역" & vbCr)
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))

        ' The same completion-time line is printed four times, each after a different font
        ' command, so the results can be compared on paper.
        astr2 = "[완료시간]          " & str_Date
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)
        GetScalePort().Write(bb2, 0, Count2)

        GetScalePort().Write(Chr(27) & Chr(17))  ' 인쇄할 폰트 지정 기본폰트
        GetScalePort().Write(Chr(27) & Chr(80))  ' 인쇄할 폰트 지정 한글글씨2
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))

        astr2 = "[완료시간]          " & str_Date
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)
        GetScalePort().Write(bb2, 0, Count2)

        GetScalePort().Write(Chr(27) & Chr(17))  ' 인쇄할 폰트 지정 기본폰트
        GetScalePort().Write(Chr(27) & Chr(72))  ' 인쇄할 폰트 지정 한글글씨 12, 27 Esc 72
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))

        astr2 = "[완료시간]          " & str_Date
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)
        GetScalePort().Write(bb2, 0, Count2)

        GetScalePort().Write(Chr(27) & Chr(17))  ' 인쇄할 폰트 지정 기본폰트
        GetScalePort().Write(Chr(27) & Chr(2))
        GetScalePort().Write(Chr(18) & Chr(10) & Chr(13))

        astr2 = "[완료시간]          " & str_Date
        bb2 = asen.GetBytes(astr2)
        Count2 = asen.GetByteCount(astr2)
        GetScalePort().Write(bb2, 0, Count2)

        GetScalePort().Write(Chr(27) & Chr(76))
        GetScalePort().Write(Chr(27) & Chr(106))
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))
        GetScalePort().Write("================================================" & vbCr)
        GetScalePort().Write("000111222333444555666777888999000111" & vbCr)
        GetScalePort().Write(Chr(27) & Chr(33))
        GetScalePort().Write(Chr(27) & Chr(112))
        GetScalePort().Write("11111111112222222222333333000000" & vbCr)
        GetScalePort().Write(Chr(16) & Chr(10) & Chr(13))
        GetScalePort().Write(Chr(27) & Chr(109))  ' Esc m --> 컷
        GetScalePort().Write(Chr(27) & Chr(100))
        GetScalePort().Write(Chr(27) & Chr(69))  '27 ESC 69 E

        ' Closing the port lets the next test call reopen it with other settings.
        GetScalePort().Close()

    End Sub

    Private Sub OnPrintSettingsClick(sender As Object, e As EventArgs)
        프린트설정확인()
    End Sub

    ''' <summary>
    ''' Returns early when the text equals the saved printer name, as happens when 나머지_세팅_자료읽어오기
    ''' sets it. Otherwise "USB" configures slot 1 in mode 1 and any other text in mode 0.
    ''' </summary>
    Private Sub OnPrinterNameChanged(sender As Object, e As EventArgs) Handles ProductComboBox2.TextChanged

        If GetProductComboBox2().Text = SessionState.sz_기존저장된_프린터이름 Then
            Exit Sub
        End If

        If GetProductComboBox2().Text = "USB" Then
            프린트포트_프린트종류_선택설정하기_20160818(1, 1)
        Else
            프린트포트_프린트종류_선택설정하기_20160818(1, 0)
        End If

        프린트설정확인()
    End Sub

    ''' <summary>
    ''' Returns the balance through L_상점현재잔액, which is 0 when no row matches. The query orders by 순번
    ''' descending and takes one row, so it reads the latest balance entry for this shop id and
    ''' type.
    ''' </summary>
    Public Sub 가상계좌가아닌_상점잔액보기_2018(ByRef L_상점현재잔액 As Long)
        Dim connection_S_POS As New SqlConnection
        Dim i_선택번호 As Integer
        Dim reader As SqlDataReader = Nothing

        L_상점현재잔액 = 0

        Do

            i_선택번호 = 0

            Dim sSql As String = ""

            If Initializer.SecondCount = 1 Then
                sSql = "select top(1)  업체남은금액 from 업체잔액내역"
            Else
                sSql = "select top(1)  업체남은금액 from 업체잔액내역"
            End If

            sSql = sSql & " where 업체랜번호=" & SessionState.내아이디 & "  and (업체구분=" & SessionState.Title & ")"
            sSql = sSql & "  order by 순번 desc" & vbCrLf

            ' The label is cleared first, so a missing row leaves it blank rather than showing an
            ' old value.
            GetOrderDateLabel().Text = ""

            Try
                SqlConnections.DbConnection1.GetReader(connection_S_POS, sSql, reader)

                If reader.Read Then
                    L_상점현재잔액 = CLng(reader.Item("업체남은금액"))
                    GetOrderDateLabel().Text = Format(L_상점현재잔액, "#,##0")
                End If

                SqlConnections.DbConnection1.CloseReader(connection_S_POS, reader)
            Catch ex As Exception
                ' On any exception the reader is closed, a message is shown and Continue Do runs
                ' the whole query again. The loop ends only through Exit Do after a pass with no
                ' exception.
                SqlConnections.DbConnection1.CloseReader(connection_S_POS, reader)
                MsgBox("상점잔액을 불러오지 못했습니다.")
                Continue Do
            End Try

            Exit Do

        Loop

    End Sub

    Private Sub OnFormIdleTick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnShowPanelClick(sender As Object, e As EventArgs)
        GetTitleLabel3().Visible = True
    End Sub

    Private Sub OnPanelEmptyClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnHidePanelClick2(sender As Object, e As EventArgs)
        GetTitleLabel3().Visible = False
    End Sub

    ''' <summary>
    ''' Does nothing when Initializer.SecondCount is 1. UsesTotalAmount picks the entry: the
    ''' delivery amount logged as 배달금액, or the shop fee logged as 수수료선불차감. A VAT entry follows only
    ''' for an amount above 0, with 부가세 put before the trade name.
    ''' </summary>
    Public Sub 상점접수금액출금하기(ByVal L_선택배달지역금액 As Long, ByVal L_상점설정수수료 As Long, ByVal L_상점_부가세차감금액 As Long)
        Dim L_가맹점순번 As Long
        Dim sz_상호 As String

        If Initializer.SecondCount = 1 Then
            Exit Sub
        End If

        sz_상호 = SessionState.sz_상점상호.Trim
        ' The store sequence is passed as 0 in every call below.
        L_가맹점순번 = 0

        If UsesTotalAmount = True Then
            Call DatabaseLogger.TraceDebugPrimary(L_선택배달지역금액, "배달금액", L_가맹점순번, sz_상호, SessionState.내아이디, SessionState.Title, "상점")
        Else
            Call DatabaseLogger.TraceDebugPrimary(L_상점설정수수료, "수수료선불차감", L_가맹점순번, sz_상호, SessionState.내아이디, SessionState.Title, "상점")
        End If

        If L_상점_부가세차감금액 > 0 Then
            sz_상호 = "부가세" & sz_상호
            If UsesTotalAmount = True Then
                Call DatabaseLogger.TraceDebugPrimary(L_상점_부가세차감금액, "부가세", L_가맹점순번, sz_상호, SessionState.내아이디, SessionState.Title, "상점")
            Else
                Call DatabaseLogger.TraceDebugPrimary(L_상점_부가세차감금액, "부가세", L_가맹점순번, sz_상호, SessionState.내아이디, SessionState.Title, "상점")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logs the fixed per-call deduction only when SecondCount isn't 1, UsesTotalAmount is true,
    ''' i_선불차감방식 is 3 and i_정액제선불차감금액 is nonzero. Every other case returns early.
    ''' </summary>
    Public Sub 선불콜당차감출금하기()
        Dim L_가맹점순번 As Long
        Dim sz_상호 As String

        If Initializer.SecondCount = 1 Then
            Exit Sub
        End If

        If UsesTotalAmount = True Then
            If SessionState.i_선불차감방식 = 3 Then
                If SessionState.i_정액제선불차감금액 <> 0 Then

                Else
                    Exit Sub

                End If
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        sz_상호 = "접수출금" & SessionState.sz_상점상호
        L_가맹점순번 = 0
        Call DatabaseLogger.TraceDebugPrimary(SessionState.i_정액제선불차감금액, "접수출금", L_가맹점순번, sz_상호, SessionState.내아이디, SessionState.Title, "상점")
    End Sub

    ''' <summary>
    ''' Saves the printer name and customer-call number before LoadSettings2 and puts them back
    ''' afterwards, so the reload can't change them. An empty saved name is not put back, so the
    ''' loaded name stays; the number is always put back.
    ''' </summary>
    Public Sub 나머지_세팅_자료읽어오기()
        On Error Resume Next
        _printerList = clsUsbPrinterRaw.GetPrinterList()

        Dim L_기존순번 As Integer
        Dim sz_설정문구 As String = SessionState.sz_기존저장된_프린터이름
        L_기존순번 = SessionState.i_기존저장된_고객콜번호

        SettingsLoader.LoadSettings2()

        If sz_설정문구 <> "" Then SessionState.sz_기존저장된_프린터이름 = sz_설정문구
        SessionState.i_기존저장된_고객콜번호 = L_기존순번
        SettingsLoader.LoadConfiguration()

        ' Stays true while the controls below are set and is reset at the end. Under On Error
        ' Resume Next the reset still runs after any failing step.
        SkipPrintSetup = True

        ' A value of 1 shows the first printer panel and sets slot 1 to USB or port mode; any
        ' other value hides the panel.
        If SessionState.i_기존저장된_고객콜번호 = 1 Then
            GetDetailPanel2().Visible = True
            GetCreditRadioButton().Checked = True

            If SessionState.sz_기존저장된_프린터이름 = "USB" Then
                프린트포트_프린트종류_선택설정하기_20160818(1, 1)
            Else
                프린트포트_프린트종류_선택설정하기_20160818(1, 0)
            End If

            ' This is set after the slot is configured. OnPrinterNameChanged then sees the saved
            ' name and returns without configuring again.
            GetProductComboBox2().Text = SessionState.sz_기존저장된_프린터이름
        Else
            GetDetailPanel2().Visible = False
            GetChequeRadioButton().Checked = True
        End If

        ' The same steps for slot 2, driven by the saved serial printer number and type.
        If SessionState.i_기존저장된_시리얼프린터번호 = 1 Then
            GetSummaryPanel().Visible = True
            GetFirstRadioButton().Checked = True

            If SessionState.sz_기존저장된_시리얼프린터종류 = "USB" Then
                프린트포트_프린트종류_선택설정하기_20160818(2, 1)
            Else
                프린트포트_프린트종류_선택설정하기_20160818(2, 0)
            End If

            GetRegionComboBox().Text = SessionState.sz_기존저장된_시리얼프린터종류
        Else
            GetSummaryPanel().Visible = False
            GetSecondRadioButton().Checked = True
        End If

        ' Restores the speed texts for both slots. The test routine later passes these texts
        ' through CInt as baud rates.
        GetPaymentComboBox().Text = SessionState.sz_기존저장된_고객콜속도
        GetCategoryComboBox().Text = SessionState.sz_기존저장된_프린터속도

        SkipPrintSetup = False
    End Sub

    ''' <summary>
    ''' Toggles between on at volume 5 and off at 0. After the panel is reset, the footer panel's
    ''' background image is copied onto the content panel.
    ''' </summary>
    Private Sub OnSoundPanelMouseDown(sender As Object, e As MouseEventArgs)
        If b_기사알림소리체크 = False Then
            b_기사알림소리체크 = True
            i_볼륨값 = 5
        Else
            b_기사알림소리체크 = False
            i_볼륨값 = 0
        End If

        P설정_소리_판넬_초기화_2017(i_볼륨값)
        GetContentPanel5().BackgroundImage = GetFooterPanel2().BackgroundImage
    End Sub

    ''' <summary>
    ''' Always hides the canvas panel and unchecks the map option. Once initialized, a changed shop
    ''' type or a store password unlike the admin password fills the login form and writes the
    ''' settings files. It swaps the configuration values back to their defaults, writes the report,
    ''' shows the login form and closes this form.
    ''' </summary>
    Private Sub OnPasswordConfirmClick(sender As Object, e As EventArgs) Handles returnButton3.Click
        GetCanvasPanel().Visible = False
        GetMapOptionCheck().Checked = False
        If _isInitialized = False Then Exit Sub

        If SessionState.Title <> SessionState.sz_변경전_상점구분 Or SessionState.sz_매장비번 <> SessionState.sz_관리자비번 Then
            Frm_0_암호입력_상점.PasswordTextBox.Text = SessionState.sz_관리자비번
            Frm_0_암호입력_상점.IdTextBox.Text = SessionState.sz_관리자아이디
            SessionState.sz_환경설정_선택값 = SessionState.sz_환경설정_기본값
            SessionState.g_선택_프로그램코드 = "후레쉬콜상점"
            SessionState.sz_관리자비번_변경 = SessionState.sz_관리자비번
            SessionState.sz_관리자아이디_변경 = SessionState.sz_관리자아이디
            Call SettingsLoader.WriteSettingsFiles()
            Call 환경설정_변수교체하기(SessionState.sz_환경설정_현재값, SessionState.sz_환경설정_기본값)
            Call 환경설정_변수교체하기(SessionState.sz_설정_상점구분, SessionState.sz_변경전_상점구분)
            Call 환경설정_변수교체하기(SessionState.sz_매장아이디, SessionState.sz_관리자아이디)
            Call 환경설정_변수교체하기(SessionState.sz_매장비번, SessionState.sz_관리자비번)
            Call SettingsLoader.WriteReportFile()
            Frm_0_암호입력_상점.Show()
            _appExiting = True
            Me.Close()
        Else

        End If
        ' Runs in both cases, including after Me.Close has been called.
        P설정_소리_판넬_초기화_2017(0)
    End Sub

    Private Sub Btn_Exit_S_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Toggles the mouse panel and shows ThirdTabPage's current width in the label.
    ''' </summary>
    Private Sub Btn_Del_High_S_Click(sender As Object, e As EventArgs)
        If GetMousePanel().Visible Then
            GetMousePanel().Visible = False
        Else
            GetMousePanel().Visible = True
        End If
        GetSecondLabel().Text = CStr(ThirdTabPage.Width)
    End Sub

    Private Sub OnFormEmptyEventB(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
