' Loads the store's banner notices from the database and shows them two ways: as a scrolling
' one-line marquee drawn into a label bitmap, and as a wrapped multi-line label that replaces the
' marquee while the mouse is over it. BannerTimer re-reads the notices; AutoSaveTimer then
' restarts the second marquee, and the hover handlers swap the panels and stop or restart
' scrolling. A click on an order grid row stores that row's location fields, inserts a database
' row for the place name if none exists, and runs the map search and delivery-block check. A
' refresh tick reloads district and surcharge data and rebuilds the district buttons.
Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' District buttons addressed by index; the setup loop touches indexes 0 to 63, so the array
    ''' needs at least 64 elements.
    ''' </summary>
    Private _districtButtons As Button()
    ''' <summary>
    ''' Rebuilt from empty on every notice read, with a string-table separator placed between
    ''' consecutive notices.
    ''' </summary>
    Private _bannerText As String
    ''' <summary>
    ''' Processed notice text for the second marquee; an empty value stops OnMarqueeRestart from
    ''' scrolling anything.
    ''' </summary>
    Private _marqueeText As String
    Dim _marqueeTimer As Timer
    Dim _marqueeSourceText As String '텍스트 문자열
    Dim _marqueeLabel As Label '라벨 인스턴스
    ''' <summary>
    ''' Horizontal pixel position where the text is drawn; it starts at the label width and drops by
    ''' one per tick.
    ''' </summary>
    Dim _marqueeOffset As Integer
    Dim _marqueeTextWidth As Integer
    ''' <summary>
    ''' Second marquee, same design as the first but ticking every 40 ms.
    ''' </summary>
    Dim _marqueeTimer2 As Timer
    Dim _marqueeSourceText2 As String '텍스트 문자열
    Dim _marqueeLabel2 As Label  '라벨 인스턴스
    Dim _marqueeOffset2 As Integer
    Dim _marqueeTextWidth2 As Integer
    Private SavedDistrict As String
    Private SavedXCoordinate As String
    Private SavedYCoordinate As String

    ''' <summary>
    ''' Each BannerTimer tick re-reads the notices, which also resets the marquee text and restarts
    ''' AutoSaveTimer.
    ''' </summary>
    Private Sub OnBannerTick(sender As Object, e As EventArgs) Handles BannerTimer.Tick
        배너공지_읽어오기()
    End Sub

    ''' <summary>
    ''' Queries the current notices, joins them, then fills the multi-line notice label and the
    ''' marquee label, or hides the panel when there is no text.
    ''' </summary>
    Public Sub 배너공지_읽어오기()
        Dim reader As SqlDataReader = Nothing
        Dim db As New SqlConnection
        Dim sSql As String
        Dim sValue As String
        Dim lNumber As Long
        Dim sTemp As String
        Dim sTemp2 As String
        ' Takes the first ten characters of the server time string, so that string must have at
        ' least ten characters.
        Dim sStartDate As String = ApplicationExit.ValueConverter.GetServerNow().Substring(0, 10)
        Dim sEndDate As String
        Dim sNow As String

        ' From hour 0 to 7 the end date comes from the day before the date in the code mask box,
        ' and CDate throws if that text is not a date.
        If Hour(Now) >= 0 And Hour(Now) <= 7 Then
            sEndDate = DateAdd(DateInterval.Day, -1, CDate(GetCodeMaskBox().Text)) & " 06:00:00"
        Else
            sEndDate = sStartDate & " 19:00:00"
        End If
        sNow = DateAdd(DateInterval.Day, 1, CDate(sStartDate)) & " 06:00:00"
        sTemp2 = Format(Now, StringTable.GetString(512356))

        _bannerText = ""
        sSql = StringTable.GetString(512380)
        ' Store code, title and start date are spliced between string-table fragments; the start
        ' date is used twice.
        sSql = sSql & StringTable.GetString(512494) & SessionState.StoreCode & StringTable.GetString(512538) & SessionState.Title & StringTable.GetString(512606)
        sSql = sSql & StringTable.GetString(512652) & sStartDate & StringTable.GetString(512676) & sStartDate & StringTable.GetString(512714)
        sSql = sSql & StringTable.GetString(512742)

        sValue = ""
        sTemp = ""
        lNumber = 0
        Try
            ' On a read failure the message is shown and the reader closed, but _bannerText keeps
            ' any notices already appended.
            SqlConnections.DbConnection1.GetReader(db, sSql, reader)
            While reader.Read
                ' A DBNull notice makes CStr throw, which lands in the Catch.
                sValue = CStr(reader("배너공지"))
                lNumber = CLng(reader("리스트번호"))
                ' sTemp is empty before the first row, so the separator only falls between
                ' notices: rows "A" and "B" give "A", separator, "B".
                _bannerText = _bannerText & sTemp & sValue
                sTemp = StringTable.GetString(512814)
            End While
            SqlConnections.DbConnection1.CloseReader(db, reader)
        Catch exp As Exception
            MessageBox.Show(exp.Message)
            SqlConnections.DbConnection1.CloseReader(db, reader)
        End Try
        ' Whitespace-only text counts as no notice.
        If _bannerText.Trim <> "" Then
            GetNoticeLabel().Text = ""
            _marqueeText = _bannerText
            If _marqueeText.IndexOf(StringTable.GetString(512822)) >= 0 Then _marqueeText = _marqueeText.Replace(StringTable.GetString(512830), StringTable.GetString(512838))
            Dim bSw As Boolean = False
            If _marqueeText.IndexOf(StringTable.GetString(512844)) >= 0 Then
                _marqueeText = _marqueeText.Replace(StringTable.GetString(512850), "")
                bSw = True
            End If
            If _marqueeText.IndexOf(StringTable.GetString(512856)) >= 0 Then
                _marqueeText = _marqueeText.Replace(StringTable.GetString(512862), "")
                bSw = True
            End If
            _marqueeText = _marqueeText.Replace(StringTable.GetString(512868), StringTable.GetString(512876))
            Dim sNotice As String = _marqueeText
            ' Cuts the text into 17-character pieces, trims each one and appends a break string
            ' after every full piece; a 40-character text gives pieces 0–16 and 17–33 with breaks,
            ' then 34–39 without one, while a 34-character text ends with a break because its last
            ' piece is full.
            For i As Integer = 0 To sNotice.Length - 1 Step 17
                If i + 17 > sNotice.Length Then
                    GetNoticeLabel().Text &= sNotice.Substring(i).Trim
                Else
                    GetNoticeLabel().Text &= sNotice.Substring(i, 17).Trim & StringTable.GetString(512882)
                End If
            Next
            ' AmountLabel2 gets the full text, and the timer started next is what makes
            ' OnMarqueeRestart scroll it.
            GetAmountLabel2().Text = _marqueeText
            GetAutoSaveTimer().Start()
            GetCartPanel().Visible = True
            GetAmountLabel2().TextAlign = ContentAlignment.MiddleCenter
            ' Lets the form repaint before the handler returns.
            System.Windows.Forms.Application.DoEvents()
        Else
            GetNoticeLabel().Text = ""
            GetCartPanel().Visible = False
            _marqueeText = ""
            ' Stopping the timer keeps OnMarqueeRestart from running while there is nothing to
            ' show.
            GetAutoSaveTimer().Stop()
            GetAmountLabel2().TextAlign = ContentAlignment.MiddleCenter
        End If
    End Sub

    '공지사항 스크롤.
    Private Sub OnMarqueeRestart(sender As Object, e As EventArgs) Handles AutoSaveTimer.Tick
        ' Stopped first so each Start yields one restart; notice reads and HideBannerPanel start
        ' it again.
        GetAutoSaveTimer().Stop()

        GetCartPanel().Visible = True
        If _marqueeText.Trim = "" Then
            Return
        End If
        ' Every restart begins again from the right edge, because LabelMarqueeShow2 resets the
        ' offset.
        LabelMarqueeShow2(GetAmountLabel2(), _marqueeText)
    End Sub

    ''' <summary>
    ''' Measures the text against the label width and either shows it as plain text (returns False)
    ''' or starts a 50 ms scroll timer (returns True); any earlier timer is stopped and disposed
    ''' first, so one timer at most drives the label.
    ''' </summary>
    Public Function LabelMarqueeShow(ByVal oLabel As Label, ByVal sStringToShow As String) As Boolean
        _marqueeLabel = oLabel
        _marqueeLabel.Text = ""
        _marqueeSourceText = sStringToShow
        _marqueeTextWidth = TextRenderer.MeasureText(_marqueeSourceText, _marqueeLabel.Font).Width
        _marqueeOffset = _marqueeLabel.Width
        If Not _marqueeTimer Is Nothing Then
            _marqueeTimer.Stop()
            _marqueeTimer.Dispose()
        End If
        ' With a 200 px label, 150 px text is shown still and 350 px text scrolls.
        If _marqueeTextWidth <= _marqueeLabel.Width Then
            _marqueeLabel.Text = sStringToShow
            _marqueeLabel.Image = Nothing
            Return False
        Else
            _marqueeTimer = New Timer
            AddHandler _marqueeTimer.Tick, AddressOf ScrollMarqueeFrame
            _marqueeTimer.Interval = 50
            _marqueeTimer.Start()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Draws one frame: the text goes into a fresh bitmap at the current offset and replaces the
    ''' label image. Moving 1 px per 50 ms tick gives 20 px per second.
    ''' </summary>
    Private Sub ScrollMarqueeFrame(ByVal sender As Object, ByVal e As EventArgs)
        '화면출력코드
        Dim bmp As Bitmap = New Bitmap(_marqueeLabel.Width, _marqueeLabel.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Try
            g.Clear(_marqueeLabel.BackColor)
            Using brush As New SolidBrush(_marqueeLabel.ForeColor)
                g.DrawString(_marqueeSourceText, _marqueeLabel.Font, brush, _marqueeOffset, 0)
            End Using
        Finally
            If Not g Is Nothing Then g.Dispose()
        End Try
        ' The old image is disposed only after the new one is assigned, so the label never holds a
        ' disposed bitmap.
        Dim oldImage As Image = _marqueeLabel.Image
        _marqueeLabel.Image = bmp
        If Not oldImage Is Nothing Then oldImage.Dispose()
        _marqueeOffset = _marqueeOffset - 1
        ' The text wraps once it has fully left the left edge: with a 200 px label and 350 px text
        ' the offset runs from 200 to -351, which is 552 ticks, about 27.6 s per pass.
        If _marqueeOffset < -_marqueeTextWidth Then
            _marqueeOffset = _marqueeLabel.Width
        End If
    End Sub

    ''' <summary>
    ''' Same logic as LabelMarqueeShow but for the second marquee fields and a 40 ms interval, which
    ''' is 25 px per second.
    ''' </summary>
    Public Function LabelMarqueeShow2(ByVal oLabel As Label, ByVal sStringToShow As String) As Boolean
        _marqueeLabel2 = oLabel
        _marqueeLabel2.Text = ""
        _marqueeSourceText2 = sStringToShow
        _marqueeTextWidth2 = TextRenderer.MeasureText(_marqueeSourceText2, _marqueeLabel2.Font).Width
        _marqueeOffset2 = _marqueeLabel2.Width
        If Not _marqueeTimer2 Is Nothing Then
            _marqueeTimer2.Stop()
            _marqueeTimer2.Dispose()
        End If
        If _marqueeTextWidth2 <= _marqueeLabel2.Width Then
            _marqueeLabel2.Text = sStringToShow
            _marqueeLabel2.Image = Nothing
            Return False
        Else
            _marqueeTimer2 = New Timer
            AddHandler _marqueeTimer2.Tick, AddressOf ScrollMarqueeFrame2
            _marqueeTimer2.Interval = 40
            _marqueeTimer2.Start()
            Return True
        End If
    End Function

    Private Sub ScrollMarqueeFrame2(ByVal sender As Object, ByVal e As EventArgs)
        ' A zero-width label would make the Bitmap constructor throw, so the frame is skipped
        ' until the label has a width.
        If _marqueeLabel2.Width = 0 Then
            Return
        End If
        Dim bmp As Bitmap = New Bitmap(_marqueeLabel2.Width, _marqueeLabel2.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Try
            g.Clear(_marqueeLabel2.BackColor)
            Using brush As New SolidBrush(_marqueeLabel2.ForeColor)
                g.DrawString(_marqueeSourceText2, _marqueeLabel2.Font, brush, _marqueeOffset2, 0)
            End Using
        Finally
            If Not g Is Nothing Then g.Dispose()
        End Try
        Dim oldImage As Image = _marqueeLabel2.Image
        _marqueeLabel2.Image = bmp
        If Not oldImage Is Nothing Then oldImage.Dispose()
        ' Same wrap rule: 200 px label and 350 px text gives 552 ticks, about 22 s per pass at 40
        ' ms.
        _marqueeOffset2 = _marqueeOffset2 - 1
        If _marqueeOffset2 < -_marqueeTextWidth2 Then
            _marqueeOffset2 = _marqueeLabel2.Width
        End If
    End Sub

    Private Sub OnNoOpTick(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Pointer over the marquee pauses it and shows the wrapped notice instead, with the panel
    ''' sized to the notice label plus a 2 px margin; HideBannerPanel undoes this.
    ''' </summary>
    Private Sub ShowBannerPanel(sender As Object, e As EventArgs) Handles AmountLabel2.MouseEnter
        If Not _marqueeTimer2 Is Nothing Then
            _marqueeTimer2.Stop()
        End If
        GetCartPanel().Width = GetNoticeLabel().Width + 2
        GetCartPanel().Height = GetNoticeLabel().Height + 2
        GetNoticeLabel().Visible = True
        GetAmountLabel2().Visible = False
        GetCartPanel().BringToFront()
    End Sub

    ''' <summary>
    ''' Pointer over the toolbar pauses the first marquee and shows the hover label in a panel sized
    ''' to fit it; HideSearchPanel restores the toolbar.
    ''' </summary>
    Private Sub ShowSearchPanel(sender As Object, e As EventArgs) Handles ToolbarPanel.MouseEnter
        If Not _marqueeTimer Is Nothing Then
            _marqueeTimer.Stop()
        End If
        GetSummaryPanel5().Width = GetHoverLabel().Width + 2
        GetSummaryPanel5().Height = GetHoverLabel().Height + 3
        GetHoverLabel().Visible = True
        GetSummaryPanel5().BringToFront()
        GetToolbarPanel().Visible = False
    End Sub

    Private Sub HideSearchPanel(sender As Object, e As EventArgs) Handles HoverLabel.MouseLeave
        GetToolbarPanel().Visible = True
        GetHoverLabel().Visible = False
        ' Restores the collapsed 119×36 size and starts RefreshTimer.
        GetSummaryPanel5().Width = 119
        GetSummaryPanel5().Height = 36
        GetRefreshTimer().Start()
    End Sub

    Private Sub OnPanelIdleTick(sender As Object, e As EventArgs)
    End Sub

    Private Sub HideBannerPanel(sender As Object, e As EventArgs) Handles NoticeLabel.MouseLeave
        GetNoticeLabel().Visible = False
        GetAmountLabel2().Visible = True
        ' Restores the collapsed 204×26 size; starting AutoSaveTimer makes the marquee scroll
        ' again from the right edge.
        GetCartPanel().Width = 204
        GetCartPanel().Height = 26
        GetAmountLabel2().Visible = True
        GetAutoSaveTimer().Start()
    End Sub


    ''' <summary>
    ''' Copies the clicked row's place fields into saved fields, adds a database row for the place
    ''' name if none exists, picks the matching customer combo item, then runs the map search and
    ''' the delivery-block check.
    ''' </summary>
    Private Sub OnOrderGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles OrderGrid3.CellClick
        Dim lCount As Long
        Dim sSql As String
        Dim sSql2 As String

        If GetPrintButton7().Visible = True Then
            GetPrintButton7().Visible = False
        End If

        ContentPanel.Visible = False
        ' Each read needs a current row and non-null cell values, or the ToString call throws.
        SavedDongName = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512890)).Value.ToString
        SavedXCoordinate = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512902)).Value.ToString
        SavedYCoordinate = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512914)).Value.ToString
        SavedDistrict = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512926)).Value.ToString
        Category = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512938)).Value.ToString
        CurrentArea = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512952)).Value.ToString
        SavedLotAddress = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512966)).Value.ToString
        SavedDetailAddress = OrderGrid3.CurrentRow.Cells(StringTable.GetString(512982)).Value.ToString
        DetailAddress2 = SavedDetailAddress
        AddressDetail = SavedLotAddress
        Dim reader As SqlDataReader = Nothing
        Dim dbCon As New SqlConnection
        sSql = StringTable.GetString(513000)
        sSql = sSql & StringTable.GetString(513060) & SessionState.Title & StringTable.GetString(513094) & SqlText(SavedDongName) & StringTable.GetString(513122)
        ' Long.Parse throws if the combined text is not a whole number.
        lCount = Long.Parse(StringTable.GetString(513132) & SqlConnections.DbConnection1.GetOneValue(sSql))
        ' The insert runs only when the count of existing rows is zero, so a name that is already
        ' stored is not added again.
        If lCount > 0 Then
        Else
            sSql2 = StringTable.GetString(513138)
            sSql2 = sSql2 & StringTable.GetString(513188)
            sSql2 = sSql2 & StringTable.GetString(513334)
            sSql2 = sSql2 & StringTable.GetString(513356) & SessionState.Title & StringTable.GetString(513364)
            sSql2 = sSql2 & StringTable.GetString(513374) & SqlText(SavedDongName) & StringTable.GetString(513382)
            sSql2 = sSql2 & StringTable.GetString(513392) & SqlText(SavedXCoordinate) & StringTable.GetString(513400)
            sSql2 = sSql2 & StringTable.GetString(513410) & SqlText(SavedYCoordinate) & StringTable.GetString(513418)
            sSql2 = sSql2 & StringTable.GetString(513428) & SqlText(SavedDistrict) & StringTable.GetString(513436)
            sSql2 = sSql2 & StringTable.GetString(513446) & SqlText(Category) & StringTable.GetString(513454)
            sSql2 = sSql2 & StringTable.GetString(513464) & SqlText(CurrentArea) & StringTable.GetString(513472)
            sSql2 = sSql2 & StringTable.GetString(513482)
            sSql2 = sSql2 & StringTable.GetString(513500)
            sSql2 = sSql2 & StringTable.GetString(513516) & Format(Now, StringTable.GetString(513524)) & StringTable.GetString(513548)
            sSql2 = sSql2 & StringTable.GetString(513564)
            ' A return of -1 counts as failure, and the message shows the failing SQL.
            If SqlConnections.DbConnection1.ExecuteSQL(sSql2) = -1 Then
                MsgBox(sSql2 & StringTable.GetString(513576), MsgBoxStyle.Critical)
            End If
        End If

        HasPendingInput = False
        For i As Integer = 0 To GetCustomerComboBox().Items.Count - 1
            ' Compares each combo item, with a string-table substring removed, to the row's cell
            ' value; only the first match is selected.
            If GetCustomerComboBox().Items(i).ToString.Replace(StringTable.GetString(513640), "") = OrderGrid3.CurrentRow.Cells(StringTable.GetString(513646)).Value.ToString Then
                GetCustomerComboBox().Text = GetCustomerComboBox().Items(i).ToString
                Exit For
            End If
        Next
        _itemSelected = True
        MapX = SavedXCoordinate
        MapY = SavedYCoordinate
        PendingAddressName = MapX
        PendingAddressDetail = MapY
        다음지명검색후_결과표시하기_20240803()
        배달불가지역설정_검사(SavedDistrict)
        ' IsDeliveryBlocked is read after 배달불가지역설정_검사, so that check must run first.
        If IsDeliveryBlocked Then
            _isSearchActive = False
            지명닫기_초기화_2024()
        End If
    End Sub

    Public Sub 동설정불러오기_거리요금제()
        ' Any runtime error in this method skips to the next statement and is not reported.
        On Error Resume Next
        Dim sDong As String
        ' Runs only when RetryCount is positive; otherwise only the panel at the end is shown.
        If ConnectionConfig.RetryCount > 0 Then
            SessionState.IsDongListVisible = True
            GetCustomerComboBox().Visible = True
            HasPendingInput = True
            HasPendingInput = True
            ' Each call inserts one more item at index 0 of the customer combo.
            GetCustomerComboBox().Items.Insert(0, StringTable.GetString(513658))
            GetCustomerComboBox().SelectedItem = StringTable.GetString(513670)
            If GetCustomerComboBox().Items.Count > 0 Then
                ' Resets all 64 buttons to their index as text and hides them before the visible
                ' ones are relabelled.
                For i As Integer = 0 To 63
                    _districtButtons(i).Text = CStr(i)
                    _districtButtons(i).Visible = False
                Next
                For j As Integer = 0 To GetPaymentCombo().Items.Count - 1
                    _districtButtons(j).Visible = True
                    _districtButtons(j).Text = GetPaymentCombo().Items(j).ToString
                    sDong = _districtButtons(j).Text
                    해당동_배달불가설정_확인하기_20241018(False, sDong, j)
                    ' The exit comes after index 61 is processed, so at most 62 buttons get
                    ' labels.
                    If j > 60 Then
                        Exit For
                    End If
                Next
            End If
        End If
        GetThirdPanel().Visible = True
    End Sub

    ''' <summary>
    ''' Stops both timers so no tick fires while the reload and DoEvents run; only the animation
    ''' timer is restarted at the end, and the flag is set for the duration.
    ''' </summary>
    Private Sub OnRefreshTick(sender As Object, e As EventArgs) Handles animationTimer.Tick
        ClockTimer.Stop()
        GetAnimationTimer().Stop()

        SessionState.m_bNowAddressChange = True
        Dim sTemp As String
        ' The reload chain runs only when a pending address-change value exists.
        If SessionState.m_sNowAddressChange <> "" Then
            sTemp = ""
            배달가능동할증테이블_20220323_읽어오기(sTemp)
            ' If the surcharge read leaves sTemp non-empty, that text replaces the pending value.
            If sTemp <> "" Then
                SessionState.m_sNowAddressChange = sTemp
            End If
            배달불가동_읽어오기_20241001()
            배달가능지역넣기_거리요금제_2023()

            동설정불러오기_거리요금제()

            현재버턴_배달불가여부_확인하기_20241018()

        End If
        현재할증상태_다시읽기_20210707()
        ' Safe from re-entry here because the animation timer is stopped.
        System.Windows.Forms.Application.DoEvents()
        지연시간표시하기_20161014()
        SessionState.m_bNowAddressChange = False
        GetAnimationTimer().Start()
    End Sub

    '현재버턴 배달불가여부 확인하기
    Public Sub 현재버턴_배달불가여부_확인하기_20241018()
        ' Runs the blocked-delivery check on buttons 0 to 60, passing each button's text and
        ' index, with the flag reset to False for each button.
        Dim sDong As String = ""
        Dim bDanger As Boolean

        For i As Integer = 0 To 60
            sDong = _districtButtons(i).Text
            bDanger = False
            해당동_배달불가설정_확인하기_20241018(bDanger, sDong, i)
        Next
    End Sub

End Class
End Namespace
