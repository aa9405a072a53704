' Drives a POS order form's manual receipt entry, its auto-accept poll tick, status-change alert
' sounds, map-browser layout and branch/agency resolution. Typed receipt text goes to
' AddressLookup.AddressFormatter.ProcessReceiptXml, with the order-source field and _isSending set
' only for that call. 상점내용읽기 is the refresh path: when the change tracker reports a change or
' ForceReload is set, it reads comparison data, redisplays history, compares statuses to pick
' sounds, and reads again. After the reload check it runs the elapsed-time routine and starts
' refresh timer 4. Branch resolution rewrites SessionState.BranchCode and _dailyCallCount2 before
' the call count is sent.
Imports LANVOLOR.프린터
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Text
Imports System.Reflection.Emit
Imports System.Math

Imports System.Security.Cryptography
Imports System.Data
Imports System.Management
Imports LANVOLOR.S_OBJECT
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written to the first button's text each time 상점내용읽기 reloads store content.
    ''' </summary>
    Private _voucherNumber As Integer

    Private Sub OnInputBoxClick(sender As Object, e As EventArgs) Handles 접수입력_Trx.Click
        Dim receiptText As String = SessionState.ConnectionManager.GetDataXml()

        receiptText = StringTable.StringTable.GetString(525330)
        receiptText = StringTable.StringTable.GetString(525608)
        receiptText = StringTable.StringTable.GetString(525914)
        receiptText = StringTable.StringTable.GetString(526220)
        receiptText = StringTable.StringTable.GetString(526468)
        receiptText = InputBox(StringTable.StringTable.GetString(526712))
        ' InputBox returns an empty string when the user presses Cancel, so Cancel and a blank
        ' entry both leave here without touching any state.
        If receiptText = "" Then
            Exit Sub
        Else
            ' The order-source field and _isSending hold their values only for the processing call
            ' and are reset right after it, so later code sees no pending source; _lastInput keeps
            ' the text.
            _lastInput = receiptText
            _kakaoOrderSource = receiptText
            _isSending = True
            AddressLookup.AddressFormatter.ProcessReceiptXml(_isSending, _kakaoOrderSource)
            _kakaoOrderSource = ""
            _isSending = False
            ' When PollRestart is 1, stopping and then starting the poll timer restarts its
            ' interval, so the next automatic check comes a full interval after the manual entry.
            If (SessionState.PollRestart = 1) Then
                GetPollTimer().Stop()
                GetPollTimer().Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped before the check so no further tick fires while 최근자료_확인후_직접접수하기 runs;
    ''' this handler does not start it again.
    ''' </summary>
    Private Sub OnAutoAcceptPollTick(sender As Object, e As EventArgs) Handles PollTimer.Tick
        GetPollTimer().Stop()
        최근자료_확인후_직접접수하기()

    End Sub


    ''' <summary>
    ''' Pairs every one of the first ReceiptRowCount rows of ItemGrid2 with every one of the first
    ''' _gridRowCount dispatch-grid rows, so the work grows as the product of both counts. A sound
    ''' plays only for rows whose key cells match, whose numeric statuses differ, and only when
    ''' ProgramMode is 2.
    ''' </summary>
    Sub 접수내역비교하기_20170706()

        ' With On Error Resume Next, an error in a cell lookup or comparison continues at the next
        ' statement instead of aborting, and the remaining rows are still compared.
        On Error Resume Next

        Dim i As Integer
        Dim ii As Integer


        Dim iAA As Object



        Dim dbsMSG3 As Object

        Dim S_BaeId_주문다시보기 As String
        Dim S_BaeId_접수가능기사 As String


        For i = 0 To (ReceiptRowCount - 1)

            For ii = 0 To _gridRowCount - 1
                ' Val gives 0 for empty or non-numeric cell text, so a missing status counts as 0
                ' in the comparisons below.
                iAA = Val(ItemGrid2.Rows(i).Cells(StringTable.StringTable.GetString(526722)).Value)

                S_BaeId_주문다시보기 = ItemGrid2.Rows(i).Cells(StringTable.StringTable.GetString(526730)).Value

                S_BaeId_접수가능기사 = GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(526742)).Value

                ' Rows pair up only when these two key cells hold equal values; unmatched pairs
                ' fall straight through to the next ii.
                If ItemGrid2.Rows(i).Cells(StringTable.StringTable.GetString(526760)).Value = GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(526772)).Value Then

                    dbsMSG3 = Val(GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(526790)).Value)

                    ' Sounds mark a change only: for example ItemGrid2 status 1 against dispatch
                    ' status 2 reaches Case 2, while equal statuses play nothing.
                    If iAA <> dbsMSG3 Then

                        If SessionState.ProgramMode = 2 Then
                            ' The case is chosen by the dispatch-grid status; each case checks its
                            ' own SessionState alert flag for the value 1, and statuses outside 1,
                            ' 2, 4 and 5 play nothing.
                            Select Case dbsMSG3
                                Case 1
                                    ' For status 1 the ItemGrid2 value must be above 1, so 2
                                    ' against 1 alerts but 0 against 1 does not.
                                    If (SessionState.AlertOnOrder = 1 And iAA > 1) Then

                                        ' A mismatch in this second cell pair jumps to the label
                                        ' before Next, skipping the sound for this row pair only.
                                        If ItemGrid2.Rows(i).Cells(StringTable.StringTable.GetString(526804)).Value <> GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(526816)).Value Then
                                            GoTo LABEL_PASS_NEXT
                                        End If

                                        ' The ItemGrid2 cell value picks which of the two sound
                                        ' files plays; any other value takes the second one.
                                        If Convert.ToString(ItemGrid2.Rows(i).Cells(StringTable.StringTable.GetString(526834)).Value) = StringTable.StringTable.GetString(526846) Then
                                            Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(526860), StringTable.StringTable.GetString(526968))
                                        Else
                                            Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(526990), StringTable.StringTable.GetString(527116))
                                        End If

                                    End If


                                Case 2

                                    If SessionState.AlertOnAssign = 1 Then

                                        ' Trim makes surrounding spaces in the dispatch cell
                                        ' irrelevant to which sound is picked.
                                        If Convert.ToString(GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(527166)).Value).Trim() = StringTable.StringTable.GetString(527184) Then

                                            Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(527198), StringTable.StringTable.GetString(527324))
                                        Else
                                            Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(527368), StringTable.StringTable.GetString(527468))
                                        End If
                                    End If

                                Case 4


                                    ' With AlertOnPickup at 1, a cell match picks the sound, and
                                    ' AlertDetail then chooses among three more specific sounds by
                                    ' a second cell; without that match a single fallback sound
                                    ' plays.
                                    If SessionState.AlertOnPickup = 1 Then

                                        If Convert.ToString(GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(527492)).Value) = StringTable.StringTable.GetString(527510) Then

                                            If SessionState.AlertDetail = 1 Then

                                                If (GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(527518)).Value = StringTable.StringTable.GetString(527536)) Then
                                                    Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(527542), StringTable.StringTable.GetString(527658))
                                                Else
                                                    If (GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(527698)).Value = StringTable.StringTable.GetString(527716)) Then
                                                        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(527722), StringTable.StringTable.GetString(527842))
                                                    Else
                                                        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(527886), StringTable.StringTable.GetString(528006))
                                                    End If
                                                End If

                                            Else
                                                Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(528050), StringTable.StringTable.GetString(528150))
                                            End If

                                        Else
                                            Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(528174), StringTable.StringTable.GetString(528274))
                                        End If

                                    Else

                                        ' When AlertOnPickup is not 1, a sound can still play here
                                        ' when AlertDetail is 1 and the detail cell matches one of
                                        ' two values; otherwise this status stays silent.
                                        If (SessionState.AlertDetail = 1) Then


                                            If GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(528298)).Value = StringTable.StringTable.GetString(528316) Then

                                                Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(528322), StringTable.StringTable.GetString(528438))
                                            Else
                                                If (GetDispatchGrid().Rows(ii).Cells(StringTable.StringTable.GetString(528478)).Value = StringTable.StringTable.GetString(528496)) Then
                                                    Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(528502), StringTable.StringTable.GetString(528622))
                                                End If


                                            End If

                                        End If

                                    End If

                                Case 5

                                    If SessionState.AlertOnComplete = 1 Then

                                        ' Status 5 has a single sound, gated only by
                                        ' AlertOnComplete.
                                        Media.MciPlayer.PlayIfNotBlocked(StringTable.StringTable.GetString(528666), StringTable.StringTable.GetString(528766))

                                    End If

                                Case Else

                            End Select

                        End If

                    End If
                End If


' The label sits just before the inner Next, so GoTo LABEL_PASS_NEXT resumes with the next
' dispatch row for the same i.
LABEL_PASS_NEXT:

            Next

        Next

    End Sub

    ''' <summary>
    ''' Places HeaderPanel3 and PreviewBrowser, keeping the browser over the panel; the outer branch
    ''' picks offsets by IsDefaultScreen, and the inner branch picks a layout by I_설정.
    ''' </summary>
    Sub wwwmap지도위치정하기(ByVal I_설정 As Integer)

        I_설정 = 0


        Dim iV_Plus As Integer = 0
        Dim HT As Integer = 0

        ' Above 100 percent display scale everything moves down by 40 and panel heights shrink by
        ' 25; at 100 or below both offsets stay 0.
        If SessionState.DisplayScale > 100 Then
            iV_Plus = 40
            HT = 25
        End If

        If SessionState.ShowMousePanel Then
            GetMousePanel().Visible = True
            GetMousePanel().BringToFront()

            ' DoEvents lets the mouse panel paint before the layout changes below are made.
            Application.DoEvents()
        End If


        If IsDefaultScreen Then
            If I_설정 = 0 Then

                ' Worked example with SubTabs.Height 600, _contentTop 10 and scale 100: panel Top
                ' 200, panel Height 410, browser Top 202 and browser Height 402.
                GetHeaderPanel3().Top = 190 + _contentTop + iV_Plus
                GetHeaderPanel3().Height = SubTabs.Height - 175 - 15 - HT

                GetHeaderPanel3().BringToFront()

                PreviewBrowser.Top = 190 + _contentTop + 2 + iV_Plus

                PreviewBrowser.Left = GetHeaderPanel3().Left
                PreviewBrowser.Height = GetHeaderPanel3().Height - 8 - HT
            Else
                GetHeaderPanel3().Top = 33 + _contentTop + 3 + iV_Plus
                GetHeaderPanel3().Height = SubTabs.Height - 46 - 10 - 13 - HT
                GetHeaderPanel3().BringToFront()


                PreviewBrowser.Top = GetHeaderPanel3().Top + iV_Plus
                PreviewBrowser.Height = GetHeaderPanel3().Height - HT

            End If
        Else
            If I_설정 = 0 Then

                ' Off the default screen the layout ignores _contentTop and uses fixed tops; this
                ' layout also moves the order panel to Top -5.
                GetHeaderPanel3().Top = 190 + iV_Plus

                GetHeaderPanel3().Height = SubTabs.Height - 175 - 5 - HT

                GetHeaderPanel3().BringToFront()

                PreviewBrowser.Top = 190 + iV_Plus
                PreviewBrowser.Height = GetHeaderPanel3().Height - HT


                PreviewBrowser.Left = GetHeaderPanel3().Left
                GetOrderPanel().Top = -5

            Else

                GetHeaderPanel3().Top = 30 + iV_Plus
                GetHeaderPanel3().Height = SubTabs.Height - 46 - 5 - HT
                GetHeaderPanel3().BringToFront()

                PreviewBrowser.Left = GetHeaderPanel3().Left

                PreviewBrowser.Top = 30 + iV_Plus

                PreviewBrowser.Height = GetHeaderPanel3().Height - HT
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resolves BranchCode and _dailyCallCount2 for the store named by SessionState.Title, then
    ''' sends the call count. One store-row flag chooses between the center/branch columns and the
    ''' business columns; a center store keeps its own title and AgencyId, and otherwise a second
    ''' query by the linked name supplies both values.
    ''' </summary>
    Sub 지역지사_대리점읽어오기_PUSH_20230515()

        Call 센터지사_대리점읽기_REC_20230515()


        Dim dbReader As SqlDataReader = Nothing
        Dim dbConnection As New SqlConnection()

        Dim siHappy As Double
        Dim iCenter_Jijum As Integer
        Dim iSaup_Center As Integer
        Dim iSaup_Use As Integer

        Dim sTmp_Sql As String = ""
        Dim sSangJeom_SaupS As String
        Dim sSangJeom_SaupDaeriS As String


        sTmp_Sql = ""
        sTmp_Sql = StringTable.StringTable.GetString(528790)
        ' Single quotes in the title are doubled so it can sit inside a quoted SQL string literal.
        sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(528956) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.StringTable.GetString(528994)

        Call DataAccess.Connections.SqlConnections.Database.GetReader(dbConnection, sTmp_Sql, dbReader)

        ' When no store row is found, only the reader is closed: BranchCode is unchanged and no
        ' count is sent.
        If Not dbReader.Read() Then
            Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)
        Else

            ' Val reads only leading numeric text from the concatenated value, so a column that
            ' yields no digits becomes 0 and takes the non-1 branches below.
            iCenter_Jijum = Val(StringTable.StringTable.GetString(529002) & dbReader(StringTable.StringTable.GetString(529008)))
            siHappy = Val(StringTable.StringTable.GetString(529028) & dbReader(StringTable.StringTable.GetString(529034)))

            sSangJeom_SaupDaeriS = dbReader(StringTable.StringTable.GetString(529056))

            iSaup_Center = Val(StringTable.StringTable.GetString(529072) & dbReader(StringTable.StringTable.GetString(529078)))
            iSaup_Use = Val(StringTable.StringTable.GetString(529094) & dbReader(StringTable.StringTable.GetString(529100)))

            sSangJeom_SaupS = dbReader(StringTable.StringTable.GetString(529118))

            ' The reader is closed before its fields are used further, because the same connection
            ' object and reader variable are reused for the follow-up query.
            Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)

            ' AgencyId is stored first, so an early exit from a follow-up query leaves this value
            ' in place.
            _dailyCallCount2 = SessionState.AgencyId

            ' Decision: when the first flag is 1, the center/branch flag decides; otherwise the
            ' business-use flag decides, and when that is not 1 the store's own title and AgencyId
            ' are used.
            If siHappy = 1 Then

                If iCenter_Jijum = 1 Then
                    SessionState.BranchCode = SessionState.Title
                    _dailyCallCount2 = SessionState.AgencyId
                Else

                    sTmp_Sql = ""
                    sTmp_Sql = StringTable.StringTable.GetString(529130)
                    sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529206)
                    sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529260)
                    sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529306) & Replace(sSangJeom_SaupDaeriS, "'", "''") & StringTable.StringTable.GetString(529346)

                    Call DataAccess.Connections.SqlConnections.Database.GetReader(dbConnection, sTmp_Sql, dbReader)

                    ' Without a linked row the method exits before 콜수_읽어오기_PUSH_36보내기, so no count
                    ' is sent for this store.
                    If Not dbReader.Read() Then
                        Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)
                        Exit Sub

                    End If


                    SessionState.BranchCode = dbReader(StringTable.StringTable.GetString(529434))
                    _dailyCallCount2 = Val(StringTable.StringTable.GetString(529446) & dbReader(StringTable.StringTable.GetString(529452)))
                    Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)

                End If

            Else


                If iSaup_Use = 1 Then

                    If iSaup_Center = 1 Then
                        SessionState.BranchCode = SessionState.Title
                        _dailyCallCount2 = SessionState.AgencyId
                    Else

                        sTmp_Sql = ""
                        sTmp_Sql = StringTable.StringTable.GetString(529462)
                        sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529538)
                        sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529592)
                        ' The linked business name is escaped like the title before it goes into
                        ' the query.
                        sTmp_Sql = sTmp_Sql & StringTable.StringTable.GetString(529638) & Replace(sSangJeom_SaupS, "'", "''") & StringTable.StringTable.GetString(529674)

                        Call DataAccess.Connections.SqlConnections.Database.GetReader(dbConnection, sTmp_Sql, dbReader)

                        If Not dbReader.Read() Then
                            Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)
                            Exit Sub

                        End If

                        SessionState.BranchCode = dbReader(StringTable.StringTable.GetString(529754))
                        _dailyCallCount2 = Val(StringTable.StringTable.GetString(529766) & dbReader(StringTable.StringTable.GetString(529772)))
                        Call DataAccess.Connections.SqlConnections.Database.CloseReader(dbConnection, dbReader)

                    End If

                Else
                    SessionState.BranchCode = SessionState.Title
                    _dailyCallCount2 = SessionState.AgencyId
                End If

            End If

            콜수_읽어오기_PUSH_36보내기()

        End If


    End Sub

    ''' <summary>
    ''' An empty subtotal label stops the whole refresh, the timer start included.
    ''' </summary>
    Sub 상점내용읽기()

        If (GetSubtotalLabel3().Text = "") Then Exit Sub

        ' A reload happens when the tracker reports a change for the last store code and title, or
        ' when ForceReload is set.
        If ApplicationHelpers.ChangeTracker.HasChanged(SessionState.LastStoreCode, SessionState.Title, "", 0) = True Or SessionState.ForceReload = True Then

            GetFirstButton().Text = _voucherNumber

            ' The status comparison runs after the mode-1 read and the history redisplay and
            ' before the mode-2 read, so it sees the grids as those two calls left them.
            Call 전표_비교할접수내역읽어오기_20170720(1)
            Call 전표_접수내역다시보기_20170720()

            Call 접수내역비교하기_20170706()

            Call 전표_비교할접수내역읽어오기_20170720(2)

            상점잔액보기(_storeBalance, _storeBalance)
            ' Clearing the flag makes a forced reload happen once, not on every later call.
            SessionState.ForceReload = False

        End If

        ' Runs on every call that passes the label check, whether or not a reload happened.
        Call 전표_주문_3_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간보기_처리형태별_배경색_변경하기_20170706()

        GetRefreshTimer4().Start()

    End Sub


End Class
End Namespace
