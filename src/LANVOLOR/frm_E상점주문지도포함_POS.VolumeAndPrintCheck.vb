' Runs the quantity, print-check, row-registration and screen-layout logic of the POS order form
' through handlers and routines that share form-level fields. The quantity text box, the scroll
' bar and SelectedValueStore are kept in step, whichever one the user changes. A polling routine
' handles pending print data, and _isChecking plus _checkCounter stop calls from overlapping.
' Click counters reveal hidden controls after repeated clicks. Registering a grid row runs SQL
' statements built from string-table fragments and publishes MQTT messages stamped with one shared
' timestamp.
Option Explicit On

Imports System.Data.SqlClient
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' While False, SyncTextBoxOnScroll returns at once, so scroll events cannot overwrite the
    ''' quantity text or the stored value.
    ''' </summary>
    Dim _isReady As Boolean
    ''' <summary>
    ''' Counts polls skipped while a check is marked running; once it passes 10, the running flag is
    ''' force-cleared.
    ''' </summary>
    Dim _checkCounter As Integer
    ''' <summary>
    ''' _clickCount and _doubleClickCount reset each other: TrackFirstClick zeroes the double-click
    ''' count and RevealHiddenPanels zeroes the click count.
    ''' </summary>
    Dim _clickCount As Integer
    Dim _doubleClickCount As Integer
    ''' <summary>
    ''' Raised by CountMouseAndShowPanel and zeroed by ResetMouseCount.
    ''' </summary>
    Dim _mouseClickCount As Integer

    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs)
        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(477674), StringTable.StringTable.GetString(477774))
    End Sub

    Private Sub SyncTextBoxOnScroll(sender As Object, e As ScrollEventArgs) Handles ScrollBar.Scroll
        If _isReady = False Then
            Exit Sub
        End If

        ' Assigning the Integer to Text relies on implicit conversion, which Option Strict being
        ' off allows.
        GetQuantityInput().Text = GetScrollBar().Value

        ' Stores the same number the bar and text box now show, so readers of SelectedValueStore
        ' match the screen.
        Selection.SelectedValueStore.SetValue(GetScrollBar().Value)
        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(477798), StringTable.StringTable.GetString(477898))

    End Sub

    Private Sub NoOpHandlerOne(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clamps typed quantities to 100 and pushes the result to the scroll bar and store. Val reads
    ''' the leading number, so "12abc" gives 12 and empty text gives 0.
    ''' </summary>
    Private Sub ClampAndSyncValue(sender As Object, e As KeyEventArgs) Handles quantityInput.KeyUp

        If Val(GetQuantityInput().TextNoComma) > 100 Then
            GetQuantityInput().Text = 100
        End If

        ' Reads the text again after clamping, so typing 150 sets the bar to 100, not 150.
        GetScrollBar().Value = Val(GetQuantityInput().TextNoComma)

        Selection.SelectedValueStore.SetValue(GetScrollBar().Value)
        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(477922), StringTable.StringTable.GetString(478022))

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        Dim logic As String = ""

        logic = "다음과 같은 기능 지원 됨"
        logic = logic & ControlChars.CrLf & "1. 감사숌판상테에서 알림을 보냄" & ControlChars.CrLf & "2. 위치보고를 강제로 보냄"

        ' Only a Yes answer goes on to open the page; any other answer leaves the handler.
        If MsgBox(logic, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        ' Process.Start with a URL opens it in the default browser.
        System.Diagnostics.Process.Start("http://203.0.113.10/mobile/COD_1/")

    End Sub

    ''' <summary>
    ''' Polled check for waiting print or order data, which processes it once and optionally
    ''' auto-accepts it.
    ''' </summary>
    Sub POS_프린트내용이_있는지검사()

        ' With Resume Next, a runtime error in any step moves on to the next statement, so the
        ' flag reset after processing is still reached.
        On Error Resume Next
        ' Example: with g_ComPort_Use 0 the check runs only when PrintCheckForced is 1. With
        ' g_ComPort_Use 1 and no override, it runs without consulting PrintCheckForced.
        If SessionState.g_ComPort_Use = 0 Or SessionState.PrintCheckOverride = 1 Then

            If SessionState.PrintCheckForced = 1 Then
            Else
                Exit Sub
            End If

        End If

        ' Guards against overlap. Each call made while a check is running raises the counter, and
        ' the 11th such call clears the flag so the next poll can run.
        If _isChecking = True Then
            _checkCounter = _checkCounter + 1
            If _checkCounter > 10 Then
                _checkCounter = 0
                _isChecking = False
            End If
            Exit Sub
        End If

        ' A normal entry starts the skip count again from zero.
        _checkCounter = 0


        Dim dtrowCnt As Integer = SessionState.ConnectionManager.CheckDataCount
        ' Work is needed when the connection reports rows or there is leftover print text.
        If dtrowCnt > 0 Or SessionState.PendingPrintText <> "" Then

            ' Set before processing so calls arriving meanwhile take the skip path above.
            _isChecking = True
            ' Both values are cleared before each pass so nothing from an earlier run carries into
            ' ProcessReceiptXml.
            _kakaoOrderSource = ""
            _isSending = False
            AddressLookup.AddressFormatter.ProcessReceiptXml(_isSending, _kakaoOrderSource)

            '프린터 옵션설정 자동접수 체크가 켜저있다면
            If SessionState.AutoAcceptEnabled = 1 Then
                최근자료_확인후_직접접수하기()
            End If

            _isChecking = False
            ' Clearing the text stops the next poll from processing the same print content again.
            SessionState.PendingPrintText = ""


        End If


    End Sub

    Private Sub NoOpHandlerTwo(sender As Object, e As EventArgs)

    End Sub

    Private Sub TrackFirstClick(sender As Object, e As EventArgs)

        ' A third click without an intervening double-click zeroes the double-click count, so the
        ' reveal sequence starts over.
        _clickCount = _clickCount + 1

        If _clickCount > 2 Then

            _doubleClickCount = 0
        End If
    End Sub

    Private Sub NoOpHandlerThree(sender As Object, e As EventArgs)
    End Sub

    Private Sub RevealHiddenPanels(sender As Object, e As EventArgs)

        _doubleClickCount = _doubleClickCount + 1

        ' The third counted double-click, with no run of single clicks in between, shows the
        ' hidden address panels and hint label.
        If _doubleClickCount > 2 Then

            _clickCount = 0
            panel_일반주소입력().Visible = True
            GetSecondPanel().Visible = True
            GetHintLabel2().Visible = True

            SessionState.AddressInputMode = 100
        Else
            _clickCount = 0
        End If
    End Sub

    Private Sub NoOpHandlerFour(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Registers the current grid row. CurrentRow must exist, and the named columns must hold
    ''' values, or the reads throw.
    ''' </summary>
    Private Sub RegisterSelectedGridRow(sender As Object, e As EventArgs)

        Dim k1 As String = SessionState.LoginId
        Dim k2 As String = GetStoreGrid().CurrentRow.Cells("대리점분류").Value.ToString
        Dim m1 As String = GetStoreGrid().CurrentRow.Cells("상호").Value.ToString
        Dim m2 As String = GetStoreGrid().CurrentRow.Cells("기사명").Value.ToString
        Dim ss1 As String = GetStoreGrid().CurrentRow.Cells("구간1").Value.ToString
        ' CLng throws if the index cell holds no numeric value.
        _recordId = CLng(GetStoreGrid().CurrentRow.Cells("index").Value)
        Dim ss2 As String = GetStoreGrid().CurrentRow.Cells("구간2").Value.ToString

        Dim insertQuery As String = ""

        insertQuery = StringTable.StringTable.GetString(478388)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478428)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478470)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478498)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478546)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478596)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478644)
        insertQuery = insertQuery & StringTable.StringTable.GetString(478840) & CStr(_recordId)

        ' Formatted once so both payloads and the section query carry the same timestamp.
        Dim nowText As String = Format(Now, StringTable.StringTable.GetString(478874))

        ' The follow-up statement runs only when exactly one row was affected.
        If SqlConnections.DbConnection1.ExecuteSQL(insertQuery) = 1 Then
            SqlConnections.DbConnection1.ExecuteSQL(StringTable.StringTable.GetString(478916))
        Else
        End If


        Dim conn As New SqlConnection
        Dim reader As SqlDataReader
        reader = Nothing

        Dim query2 As String = ""

        query2 = StringTable.StringTable.GetString(479078)
        ' Doubling single quotes keeps a name such as O'Neil inside the SQL literal as O''Neil.
        query2 = query2 & StringTable.StringTable.GetString(479166) & m1.Replace("'", "''") & StringTable.StringTable.GetString(479198)

        ' Long.Parse throws if the combined text is not a number, which ends the routine before
        ' anything is published.
        Dim storeIndex As Long = Long.Parse(StringTable.StringTable.GetString(479206) & SqlConnections.DbConnection1.GetOneValue(query2))



        Dim 긴급메시지 As String = ""
        Dim payload As String = ""

        긴급메시지 = StringTable.StringTable.GetString(479212) & CStr(SessionState.AgencyId)

        payload = StringTable.StringTable.GetString(479234) & CStr(SessionState.AgencyId) & StringTable.StringTable.GetString(479260) & nowText & StringTable.StringTable.GetString(479274)

        MqttClientService.MqttSessionManager.PublishMessage(긴급메시지, payload)


        ' The section step and its second message happen only when the row has a 구간1 value.
        If ss1 <> "" Then
            Dim ss As String = StringTable.StringTable.GetString(479286)
            ss = ss & StringTable.StringTable.GetString(479374) & m1.Replace("'", "''") & StringTable.StringTable.GetString(479408) & ss1.Replace("'", "''") & StringTable.StringTable.GetString(479436)

            Dim index22 As Long = Long.Parse(StringTable.StringTable.GetString(479446) & SqlConnections.DbConnection1.GetOneValue(ss))

            ' SessionState.queryText is shared, so it is reset here before the statement is built.
            SessionState.queryText = ""
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479452)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479502)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479586)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479612) & nowText & StringTable.StringTable.GetString(479618)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479626) & m1.Replace("'", "''") & StringTable.StringTable.GetString(479632)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479640) & ss1.Replace("'", "''") & StringTable.StringTable.GetString(479646)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479654) & m2.Replace("'", "''") & StringTable.StringTable.GetString(479686)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479698)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479710)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479724)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479738) & m1.Replace("'", "''") & StringTable.StringTable.GetString(479744)
            SessionState.queryText = SessionState.queryText & StringTable.StringTable.GetString(479750)

            ' A result of -1 from ExecuteSQL exits before the second message is published.
            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
            Else
                Exit Sub
            End If

            긴급메시지 = StringTable.StringTable.GetString(479756) & CStr(SessionState.AgencyId)
            payload = StringTable.StringTable.GetString(479778) & CStr(storeIndex) & StringTable.StringTable.GetString(479804) & CStr(index22) & StringTable.StringTable.GetString(479816) & nowText & StringTable.StringTable.GetString(479830)
            MqttClientService.MqttSessionManager.PublishMessage(긴급메시지, payload)
        End If

    End Sub

    Private Sub NoOpHandlerFive(sender As Object, e As EventArgs)

    End Sub

    Private Sub CountMouseAndShowPanel(sender As Object, e As MouseEventArgs)
        _mouseClickCount = _mouseClickCount + 1
        ' The fourth counted mouse event shows OptionCheckBox.
        If _mouseClickCount > 3 Then
            OptionCheckBox.Visible = True
        End If
    End Sub

    Private Sub ResetMouseCount(sender As Object, e As EventArgs)
        _mouseClickCount = 0
    End Sub

    ''' <summary>
    ''' Resets the initial screen: the search hint, panel visibility, cleared inputs and map area,
    ''' which depends on MapDisplayMode and i_지도끄기.
    ''' </summary>
    Public Sub 초기화면_거리요금제_가나다방식_병용화면_화면선택(i_고객관리끄기 As Integer, i_지도끄기 As Integer)

        cmb_동선택_text를_동선택_으로표시하기()

        lbl_초기화면_가나다주소검색_POS().HintDetails.HintText = "동 명칭 입력"
        ConsonantSearchPanel.Visible = False
        Panel30().Visible = True
        Panel30().BringToFront()


        Dim PanelView1 As Boolean
        PanelView1 = GetPaymentPanel2().Visible

        ' If payment panel 2 is already shown, the item and button panels are hidden; otherwise
        ' the payment panel is made visible.
        If PanelView1 = True Then

            GetItemPanel().Visible = False
            GetButtonPanel5().Visible = False

        Else
            GetPaymentPanel2().Visible = True
        End If


        GetSummaryPanel6().Visible = False
        GetMapPanel().Visible = False
        GetItemGrid3().Visible = False

        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)

        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False

        GetFaxPhoneBox().Text = ""
        lbl_초기화면_가나다주소검색_POS().Text = ""
        InputTextBox.Text = ""

        가나다_즐겨찾기_사이즈조정_20170731()
        RefreshRouteDisplay()

        ' When MapDisplayMode is 1, the browser and map controls are left as they are.
        If SessionState.MapDisplayMode = 1 Then

        Else

            If i_지도끄기 = 0 Then
                PreviewBrowser.Visible = False
                GetProductPanel().Visible = False
                GetHeaderPanel3().Visible = False
            Else
                ' Copies the preview browser's bounds, so a browser at (10,20) sized 400x300 gives
                ' the header panel the same rectangle.
                GetHeaderPanel3().Top = PreviewBrowser.Top
                GetHeaderPanel3().Left = PreviewBrowser.Left
                GetHeaderPanel3().Width = PreviewBrowser.Width
                GetHeaderPanel3().Height = PreviewBrowser.Height

                GetHeaderPanel3().Visible = True
                GetHeaderPanel3().BringToFront()

                PreviewBrowser.Visible = False
                GetProductPanel().Visible = False
            End If

            ' In both sub-branches the map browser and list panel end up hidden.
            MapBrowser.Visible = False
            GetListPanel().Visible = False

        End If

    End Sub

End Class
End Namespace
