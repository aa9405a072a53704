' Keeps the task buttons and the notice and call badges of a POS order form in step with two
' counters, and works out a delivery fee into Monitoring.SessionState.CalculatedFee. 공개갯수확인하기
' counts matching OD_전화주문서 rows into _noticeCount and then calls 현재공지갯수표시하기_2017 to redraw the
' notice badge; the call badge reads gint_고객관리_현재수신전화_갯수 the same way. Every button image is
' copied from another control's BackgroundImage, chosen by MainTabs.SelectedIndex, a task number
' or _businessMode. The fee path runs from 요금제_거리계산_계산방식인경우_요금제표시_GI_거리요금구간설정0_인경우 through the
' map-area plan lookup, and 영업시간읽어오기 loads opening hours from the session or TB_지점정보.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to 해당공지확인하기 when the notice badge is clicked.
    ''' </summary>
    Dim g_long_현재작업중인_전화번호 As Long
    Dim _businessDayFlag As Integer
    Dim _openHour As Integer
    Dim _openMinute As Integer
    Dim _closeHour As Integer
    Dim _closeMinute As Integer
    ''' <summary>
    ''' Set to 2 by a notice click and to 0 after the integrated manager dialog closes. The
    ''' close-button branch of the button refresh compares it with 2.
    ''' </summary>
    Dim _businessMode As Integer
    Dim gint_고객관리_현재수신전화_갯수 As Integer
    ''' <summary>
    ''' Holds the row count from the last successful 공개갯수확인하기. A badge click sets it to zero before
    ''' counting again.
    ''' </summary>
    Dim _noticeCount As Integer
    ''' <summary>
    ''' Cleared and then filled ByRef by the map-area plan lookup. The fee calculation reads it to
    ''' decide whether a zero plan amount becomes the final fee.
    ''' </summary>
    Dim _agencyPlanActive As Boolean

    ''' <summary>
    ''' Hover and enter show one image and leave restores another, so mapPanel4 acts as a hover
    ''' highlight.
    ''' </summary>
    Private Sub CopyBackgroundImageOnMouse(sender As Object, e As MouseEventArgs) Handles mapPanel4.MouseMove
        GetMapPanel4.BackgroundImage = GetContentPanel2.BackgroundImage
    End Sub

    Private Sub CopyBackgroundImageOnEnter(sender As Object, e As EventArgs) Handles mapPanel4.MouseEnter
        GetMapPanel4.BackgroundImage = GetContentPanel2.BackgroundImage
    End Sub

    Private Sub CopyAlternateBackgroundImageOnLeave(sender As Object, e As EventArgs) Handles mapPanel4.MouseLeave
        GetMapPanel4.BackgroundImage = GetStatusPanel.BackgroundImage
    End Sub

    ''' <summary>
    ''' Tab 2 uses the variant images. When the count is zero the label is hidden and its text
    ''' emptied, so a stale number never shows.
    ''' </summary>
    Sub 현재공지갯수표시하기_2017()

        If _noticeCount > 0 Then
            If MainTabs.SelectedIndex = 2 Then
                GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤_타고옴.BackgroundImage
            Else
                GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤.BackgroundImage
            End If
            lbl_공지사항온갯수.Visible = True
            lbl_공지사항온갯수.Text = _noticeCount
        Else
            If MainTabs.SelectedIndex = 2 Then
                GetCloseButtonPicture.BackgroundImage = GetScanBox.BackgroundImage
            Else
                GetCloseButtonPicture.BackgroundImage = GetDiscountBox.BackgroundImage
            End If
            lbl_공지사항온갯수.Visible = False
            lbl_공지사항온갯수.Text = ""
        End If

        ' Processes pending window messages so the badge repaints at once; this can also run other
        ' queued event handlers before returning.
        Application.DoEvents()
    End Sub

    Sub 공개갯수확인하기()
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim cn As New SqlClient.SqlConnection

        Dim str_sql_시작 As String
        Dim str_sql_끝 As String
        Dim str_SQL As String
        Dim new_datestring As String
        ' Keeps the first ten characters, the date part of the current-time text.
        new_datestring = ApplicationExit.ValueConverter.GetNowText().Substring(0, 10)

        ' Before 08:00 the window starts at 07:00 on the day before the date in GetCodeMaskBox,
        ' otherwise at 07:00 today. The end is always 01:00 on the day after today. At 14:00 on
        ' day D the window is D 07:00 to D+1 01:00.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            str_sql_시작 = DateAdd("D", -1, GetCodeMaskBox.Text) & " 07:00:00"
        Else
            str_sql_시작 = new_datestring & " 07:00:00"
        End If

        str_sql_끝 = DateAdd("D", 1, new_datestring) & " 01:00:00"
        ' This session counter is only reset here; the count this method produces goes to
        ' _noticeCount.
        Monitoring.SessionState.nint_현재여유중인_공지사항_갯수 = 0

        str_SQL = "SELECT 번호,처리상태명령,발신전화번호,수식어,수식어_순서,공통사항,공통사항_순서,주문매장번호,주문지점명,주문자전화번호,주문자위치상세,공지내용,접수일자,접수시간,배달일자,배달시간,배달요청시간지정,배달가능시간,배달가능시간지정,배달위치,지도X_위치,지도Y_위치,접수담당자,접수담당자_로그인시간, 거리요금,계산금액,전달달사항,주문매장번호 FROM OD_전화주문서"
        ' With an empty branch name there is no WHERE clause and every row of the table is
        ' counted. Otherwise rows must match store number, title, the delivery-date window and
        ' 배달요청시간지정=1, with quotes doubled inside the literals.
        If Monitoring.SessionState.gstr_주문시_지점명 = "" Then
        Else
            str_SQL = str_SQL & " WHERE 주문매장번호='" & Replace(Monitoring.SessionState.StoreNumber, "'", "''") & "'  AND " & "주문지점명" & "='" & Replace(Monitoring.SessionState.Title, "'", "''") & "'"
            str_SQL = str_SQL & " And 배달일자 Between '" & str_sql_시작 & "' And '" & str_sql_끝 & "' AND " & "배달요청시간지정=1"
        End If


        Try
            DataAccess.Connections.SqlConnections.Database.GetReader(cn, str_SQL, dr)
            ' The count ends as the number of rows read. With no rows it is zero.
            _noticeCount = 0
            ' Every row is read only to count it; none of the selected columns are used.
            Do Until dr.Read = False
                _noticeCount = _noticeCount + 1
            Loop
            DataAccess.Connections.SqlConnections.Database.CloseReader(cn, dr)
            현재공지갯수표시하기_2017()

        Catch ex As Exception
            ' On failure the badge is not redrawn, and _noticeCount keeps whatever value it had
            ' reached.
            DataAccess.Connections.SqlConnections.Database.CloseReader(cn, dr)
        End Try

    End Sub

    ''' <summary>
    ''' Tab 1 uses the variant images. Unlike the notice badge, the label text is left as it was
    ''' when the count is zero.
    ''' </summary>
    Sub 고객관리_현재수신된_전화갯수_메뉴에표시하기_2017()

        If gint_고객관리_현재수신전화_갯수 > 0 Then
            lbl_전화온것2.Visible = True
            lbl_전화온것2.Text = gint_고객관리_현재수신전화_갯수
            If MainTabs.SelectedIndex = 1 Then
                lbl_전화온것1.BackgroundImage = lbl_전화온것1의_2.BackgroundImage
            Else
                lbl_전화온것1.BackgroundImage = Pic_전화온것인경우의버턴2.BackgroundImage
            End If

        Else
            lbl_전화온것2.Visible = False
            If MainTabs.SelectedIndex = 1 Then
                lbl_전화온것1.BackgroundImage = GetSearchBox.BackgroundImage
            Else
                lbl_전화온것1.BackgroundImage = GetLogoBox.BackgroundImage
            End If
        End If

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The case restores the unselected image of the task that was selected before. Afterwards the
    ''' close button and the call button are set again whatever the case, so for cases 1 and 2 only
    ''' the lbl_전화온것2 changes of case 1 remain. Case 5 does nothing.
    ''' </summary>
    Sub 메뉴설정_이전_PI_현재선택된업무번호를_초기화하고_지금선택된_pi_현재선택된업무_선택준비_2017(I_PI_현재선택된업무번호 As Integer)
        Select Case I_PI_현재선택된업무번호
            Case 0
                GetSaveButtonPicture.BackgroundImage = GetMapBox.BackgroundImage
            Case 1

                If gint_고객관리_현재수신전화_갯수 > 0 Then
                    lbl_전화온것2.Visible = True
                    lbl_전화온것2.Text = gint_고객관리_현재수신전화_갯수

                    If MainTabs.SelectedIndex = 1 Then
                        lbl_전화온것1.BackgroundImage = lbl_전화온것1의_2.BackgroundImage
                    Else
                        lbl_전화온것1.BackgroundImage = Pic_전화온것인경우의버턴1.BackgroundImage
                    End If
                Else
                    lbl_전화온것2.Visible = False
                    If MainTabs.SelectedIndex = 1 Then
                        lbl_전화온것1.BackgroundImage = GetSearchBox.BackgroundImage
                    Else
                        lbl_전화온것1.BackgroundImage = GetLogoBox.BackgroundImage
                    End If
                End If

            Case 2
                If _noticeCount > 0 Then
                    GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤_타고옴.BackgroundImage
                Else
                    GetCloseButtonPicture.BackgroundImage = GetScanBox.BackgroundImage
                End If
            Case 3
                GetClearButtonPicture.BackgroundImage = GetHelpBox.BackgroundImage
            Case 4
                GetSearchButtonPicture.BackgroundImage = Pic_설정관리.BackgroundImage
            Case 5

        End Select

        If _noticeCount > 0 Then
            GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤.BackgroundImage
        Else
            GetCloseButtonPicture.BackgroundImage = GetDiscountBox.BackgroundImage
        End If

        If gint_고객관리_현재수신전화_갯수 > 0 Then
            lbl_전화온것1.BackgroundImage = Pic_전화온것인경우의버턴2.BackgroundImage
        Else
            lbl_전화온것1.BackgroundImage = GetLogoBox.BackgroundImage
        End If
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' First resets all five task buttons to their unselected images, with the count-dependent ones
    ''' chosen by their counters, and then gives the chosen task its selected image. Case 2 tests
    ''' _businessMode rather than the argument; the callers shown pass _businessMode, so the two
    ''' agree there.
    ''' </summary>
    Sub 해당선택업무방식에따른버턴변경_2017(ByVal i_선택업무번호 As Integer)
        GetSaveButtonPicture.BackgroundImage = GetMapBox.BackgroundImage

        If _noticeCount > 0 Then
            GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤.BackgroundImage
        Else
            GetCloseButtonPicture.BackgroundImage = GetDiscountBox.BackgroundImage
        End If

        If gint_고객관리_현재수신전화_갯수 > 0 Then
            lbl_전화온것1.BackgroundImage = Pic_전화온것인경우의버턴2.BackgroundImage
        Else
            lbl_전화온것1.BackgroundImage = GetLogoBox.BackgroundImage
        End If

        GetClearButtonPicture.BackgroundImage = GetHelpBox.BackgroundImage
        GetSearchButtonPicture.BackgroundImage = Pic_설정관리.BackgroundImage
        Select Case i_선택업무번호
            Case 0
                GetSaveButtonPicture.BackgroundImage = GetConfirmBox.BackgroundImage
            Case 1

                If gint_고객관리_현재수신전화_갯수 > 0 Then
                    lbl_전화온것1.BackgroundImage = lbl_전화온것1의_2.BackgroundImage
                Else
                    lbl_전화온것1.BackgroundImage = GetSearchBox.BackgroundImage
                End If
            Case 2

                If _noticeCount > 0 Then
                    If _businessMode = 2 Then
                        GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤_타고옴.BackgroundImage
                    Else
                        GetCloseButtonPicture.BackgroundImage = Pic_공지사항접수배경2_최소컨트롤.BackgroundImage
                    End If
                Else

                    If _businessMode = 2 Then
                        GetCloseButtonPicture.BackgroundImage = GetScanBox.BackgroundImage
                    Else
                        GetCloseButtonPicture.BackgroundImage = GetDiscountBox.BackgroundImage
                    End If
                End If

            Case 3
                GetClearButtonPicture.BackgroundImage = GetRefreshBox.BackgroundImage
            Case 4
                GetSearchButtonPicture.BackgroundImage = GetPrevBox.BackgroundImage
            Case 5
        End Select
    End Sub

    ''' <summary>
    ''' With more than one notice the form switches to task mode 2 and tab 2 before counting again.
    ''' With zero or one it loads notices through 공지읽어오기 instead. The count is zeroed first, so it
    ''' stays zero if the reader cannot be opened.
    ''' </summary>
    Private Sub OnNoticeButtonClick(sender As Object, e As EventArgs) Handles lbl_공지사항온갯수.Click
        GetHeaderPanel4.Visible = False
        If _noticeCount > 1 Then
            _businessMode = 2
            해당선택업무방식에따른버턴변경_2017(_businessMode)
            _noticeCount = 0
            해당공지확인하기(g_long_현재작업중인_전화번호)
            MainTabs.SelectedIndex = 2
            공개갯수확인하기()
        Else
            _noticeCount = 0
            해당공지확인하기(g_long_현재작업중인_전화번호)
            공지읽어오기()
            공개갯수확인하기()
        End If
    End Sub

    Private Sub OnIntegratedManagerClick(sender As Object, e As EventArgs) Handles IntegratedManagerButton.Click
        ' ShowDialog blocks until the dialog closes; only then are task mode 0 and tab 0 restored.
        My.Forms.Frm_KOvan통합관리.ShowDialog()
        _businessMode = 0
        해당선택업무방식에따른버턴변경_2017(_businessMode)
        MainTabs.SelectedIndex = 0
        MainTabs.SelectedTab = MainTabs.TabPages(0)
    End Sub

    Private Sub OnGridCellClick3(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' The timer stops on its first tick, so it fires once per start and then saves the entry with
    ''' 0.
    ''' </summary>
    Private Sub OnTimerTickStop(sender As Object, e As EventArgs) Handles Timer_대기중_9개국어_Enabled.Tick
        Timer_대기중_9개국어_Enabled.Stop()
        DataAccess.SettingsLoader.SaveEntry(Monitoring.SessionState.Title, Monitoring.SessionState.StoreNumber, 0)
    End Sub

    Sub 영업시간읽어오기()
        Dim dr As SqlClient.SqlDataReader
        Dim cn As SqlClient.SqlConnection

        Dim mystime As String

        ' A session flag of 1 copies the hours from the session. Any other value queries TB_지점정보
        ' by Title; if no row is found the flag becomes 0 and the hour and minute fields keep
        ' their earlier values.
        If Monitoring.SessionState.Nint_영업시간_사용 = 1 Then

            _businessDayFlag = Monitoring.SessionState.Nint_영업시간_사용
            _openHour = Monitoring.SessionState.Nint_영업시작_시간
            _openMinute = Monitoring.SessionState.Nint_영업시작_분
            _closeHour = Monitoring.SessionState.Nint_영업마감_시간
            _closeMinute = Monitoring.SessionState.Nint_영업마감_분
        Else

            mystime = DataAccess.Connections.SqlConnections.Database.GetSqlDateTime()

            Dim strSQL As String
            dr = Nothing
            cn = New SqlClient.SqlConnection
            strSQL = ""
            strSQL = "SELECT  Nint_영업시간_사용, Nint_영업시작_시간, Nint_영업시작_분, Nint_영업마감_시간,  Nint_영업마감_분 "
            strSQL = strSQL & " FROM [TB_지점정보] WHERE " & "국세청사업자등록번호" & "='" & Replace(Monitoring.SessionState.Title, "'", "''") & "'"

            Try
                DataAccess.Connections.SqlConnections.Database.GetReader(cn, strSQL, dr)
                If dr.Read() = True Then
                    ' Val turns each column into a number, and a non-numeric value reads as 0.
                    _businessDayFlag = Val(dr("Nint_영업시간_사용"))
                    _openHour = Val(dr("Nint_영업시작_시간"))
                    _openMinute = Val(dr("Nint_영업시작_분"))
                    _closeHour = Val(dr("Nint_영업마감_시간"))
                    _closeMinute = Val(dr("Nint_영업마감_분"))
                Else
                    _businessDayFlag = 0
                End If
                DataAccess.Connections.SqlConnections.Database.CloseReader(cn, dr)
            Catch ex As Exception
                DataAccess.Connections.SqlConnections.Database.CloseReader(cn, dr)
                ' The error is logged with the form and method names, and the hour fields keep
                ' their earlier values.
                DataAccess.SettingsLoader.WriteErrorLog("frm_E상점주문지도포함_POS", "영업시간읽어오기", Monitoring.SessionState.Title, Monitoring.SessionState.StoreNumber, 0, "[함수 : 영업시간읽어오기]->")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns an amount and a plan mode through the ByRef arguments. If the lookup succeeds, both
    ''' come from it. If it fails and the store could not be read, the method shows a message,
    ''' clears the detail text, calls 초기화면버턴누른효과(0, 1) and returns 10000000 with mode 0. If it fails
    ''' but the read worked, the amount set for the current dong is used.
    ''' </summary>
    Sub 지도영역요금제해당사항이있는지검색해서금액을돌려준다없을경우해당동의금액을돌려준다_20170202_변경(ByRef L_돌려줄_계산금액 As Long, ByRef I_0고정_1할증요금방식 As Integer)

        Dim bool_실패했음 As Boolean
        Dim str_현재지번주소명 As String
        Dim L_지역요금제에셋팅된금액 As Long
        Dim L_지도영역요금제셋팅금액 As Long
        Dim Nint_현재적용중인_요금제_적용방식 As Integer
        Dim L_현재망거리 As Long
        Dim Nint_현재망거리에해당되는_거리요금제금액 As Integer
        Dim bool_읽기성공 As Boolean
        str_현재지번주소명 = GetCustomerComboBox.Text
        L_지역요금제에셋팅된금액 = 0
        bool_실패했음 = False
        L_지도영역요금제셋팅금액 = 0
        Nint_현재적용중인_요금제_적용방식 = 0
        L_현재망거리 = 0
        Nint_현재망거리에해당되는_거리요금제금액 = 0

        bool_읽기성공 = False
        _agencyPlanActive = False

        If MapHelper.OrderSubmitter.요금제검색해서_적용금액을돌려주기_20170202_변경(Monitoring.SessionState.StoreNumber, Monitoring.SessionState.Title, MapX, MapY, DeliveryConfig.ConnectionConfig.ErrorCount, L_지도영역요금제셋팅금액, L_현재망거리,
                Nint_현재망거리에해당되는_거리요금제금액, Nint_현재적용중인_요금제_적용방식, _agencyPlanActive, bool_읽기성공) = False Then
            L_지도영역요금제셋팅금액 = 0
            L_현재망거리 = 0
            bool_실패했음 = True
            I_0고정_1할증요금방식 = 0
            If bool_읽기성공 = False Then
                MsgBox("등록이 되지 않은 매장입니다.", MsgBoxStyle.Critical)

                txt_E1배달시_상세위치.Text = ""
                L_지도영역요금제셋팅금액 = 10000000
                L_현재망거리 = 0
                bool_실패했음 = True
                I_0고정_1할증요금방식 = 0

                초기화면버턴누른효과(0, 1)
                L_돌려줄_계산금액 = L_지도영역요금제셋팅금액
                Exit Sub
            End If

            해당동에_설정된_금액을_읽어오기(str_현재지번주소명, L_지역요금제에셋팅된금액)
            L_지도영역요금제셋팅금액 = L_지역요금제에셋팅된금액
        Else
            bool_실패했음 = True
        End If

        ' On the fallback path this replaces the 0 set above with the mode from the lookup.
        I_0고정_1할증요금방식 = Nint_현재적용중인_요금제_적용방식
        L_돌려줄_계산금액 = L_지도영역요금제셋팅금액

    End Sub

    ''' <summary>
    ''' Shows the distance and builds a base fee plus a tier-2 surcharge. A plan amount can then
    ''' replace that fee, or a region price can override it. Example: distance 2500, base distance
    ''' 1000, 300 per 500 units gives Int((1500 + 499) / 500) = 3, so a surcharge of 900 and a fee
    ''' of BaseFee + 900, plus OwnerSurcharge when that flag is set.
    ''' </summary>
    Sub 요금제_거리계산_계산방식인경우_요금제표시_GI_거리요금구간설정0_인경우()

        AmountLabel.Text = Format(Monitoring.SessionState.CurrentDistance, "############0")
        Monitoring.SessionState.CalculatedFee = 0

        Dim Nint_두번째구간거리 As Long
        Dim L_추가요금 As Long
        Nint_두번째구간거리 = 0
        L_추가요금 = 0
        Nint_두번째구간거리 = Monitoring.SessionState.CurrentDistance - Monitoring.SessionState.BaseDistance


        L_추가요금 = 0
        If (Nint_두번째구간거리 > 0) Then

            If Monitoring.SessionState.gint_거리요금제2_몇yard_당 > 0 Then
                ' Adding the unit minus one rounds partial units up. The guard above skips the
                ' division when the unit is zero.
                L_추가요금 = Int((Nint_두번째구간거리 + Monitoring.SessionState.gint_거리요금제2_몇yard_당 - 1) / Monitoring.SessionState.gint_거리요금제2_몇yard_당) * Monitoring.SessionState.gint_거리요금제2_추가요금
            End If

        Else
        End If

        ' The raw difference, which can be negative, and the surcharge are stored in the
        ' ConnectionConfig fields.
        DeliveryConfig.ConnectionConfig.TimeoutTicks = Monitoring.SessionState.CurrentDistance - Monitoring.SessionState.BaseDistance
        DeliveryConfig.ConnectionConfig.LastErrorTicks = L_추가요금

        If Monitoring.SessionState.gint_계산금액에_추가금을더하기 Then
            Monitoring.SessionState.CalculatedFee = Monitoring.SessionState.BaseFee + L_추가요금 + Monitoring.SessionState.OwnerSurcharge
        Else
            Monitoring.SessionState.CalculatedFee = Monitoring.SessionState.BaseFee + L_추가요금
        End If


        Dim L_거리에_해당되는_추가금액 As Long
        Dim I_0고정_1할증요금방식 As Integer
        L_거리에_해당되는_추가금액 = 0
        I_0고정_1할증요금방식 = 0
        지도영역요금제해당사항이있는지검색해서금액을돌려준다없을경우해당동의금액을돌려준다_20170202_변경(L_거리에_해당되는_추가금액, I_0고정_1할증요금방식)
        '거리에 해당되는 금액 우선..
        If I_0고정_1할증요금방식 = 0 And Not L_거리에_해당되는_추가금액 = 0 Then

            Monitoring.SessionState.CalculatedFee = L_거리에_해당되는_추가금액
            Exit Sub
        Else

            ' With an agency plan, a zero amount in mode 0 makes the fee zero.
            If _agencyPlanActive And L_거리에_해당되는_추가금액 = 0 And I_0고정_1할증요금방식 = 0 Then
                Monitoring.SessionState.CalculatedFee = L_거리에_해당되는_추가금액
                Exit Sub
            End If
        End If

        Dim L_지역설정금액 As Long
        L_지역설정금액 = 0
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim cn As New SqlClient.SqlConnection

        Dim L_지역업주할증금액 As Long

        Dim str_SQL As String

        str_SQL = ""
        ' The region price is looked up by Title, store number and the trimmed address from
        ' GetCustomerComboBox.
        str_SQL = " SELECT 지역설정금액 FROM TB_요금제_지역요금제 "
        str_SQL = str_SQL & " WHERE 국세청사업자등록번호='" & Replace(Monitoring.SessionState.Title, "'", "''") & "'  AND " & "홈페이지_매장번호" & "='" & Replace(Monitoring.SessionState.StoreNumber, "'", "''") & "' AND ((배달가능지역='" & Replace(GetCustomerComboBox.Text.Trim, "'", "''") & "'))"

        ' The "0" prefix makes an empty result parse as 0; "3000" becomes "03000" and parses to
        ' 3000.
        L_지역설정금액 = Long.Parse("0" & DataAccess.Connections.SqlConnections.Database.GetOneValue(str_SQL))

        L_지역업주할증금액 = 0
        If Monitoring.SessionState.gint_계산금액에_추가금을더하기 Then
            L_지역업주할증금액 = Monitoring.SessionState.OwnerSurcharge

        Else
            L_지역업주할증금액 = 0
        End If
        ' A positive region price overrides the distance fee. Region 3000, owner surcharge 500 and
        ' a mode 1 amount of 1000 give 4500. Without a region price, a mode 1 amount is added to
        ' the distance fee.
        If L_지역설정금액 > 0 Then
            Monitoring.SessionState.CalculatedFee = L_지역설정금액 + L_지역업주할증금액 + L_거리에_해당되는_추가금액
        Else
            If (Not L_거리에_해당되는_추가금액 = 0) And (I_0고정_1할증요금방식 = 1) Then
                Monitoring.SessionState.CalculatedFee = Monitoring.SessionState.CalculatedFee + L_거리에_해당되는_추가금액
            End If
        End If

    End Sub
End Class
End Namespace
