' Reads a store's payment mode and balance from the database into session state, switches the map
' panel between a normal and a full-width layout, and keeps column widths for three grids in small
' text files next to the executable. The layout is driven by two narrow labels: hovering enlarges
' them, clicking InfoLabel6 widens the map, clicking InfoLabel7 restores it, and _isFullWidthView
' records which layout is active. Each grid's widths go through the same cycle: a read routine
' loads its file, falls back to defaults when slot 8 lacks that grid's marker value, then saves,
' and a size routine applies the array to the grid.
Imports System.Data.SqlClient
Imports Monitoring
Imports CalendarInput
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private _skipApartmentCheck As Boolean
    ''' <summary>
    ''' Set by the store lookup: 0 when no row was read or the lookup failed, 1 when the payment
    ''' mode is 선불, 2 for any other value.
    ''' </summary>
    Private _storeStatus As Integer
    Private _isFullWidthView As Boolean
    ''' <summary>
    ''' Column widths indexed by column; slot 8 holds a marker value (1011, 1000 or 1001 per grid)
    ''' that shows the saved file is in the expected layout.
    ''' </summary>
    Private _orderGridColumnWidths As Integer()
    Private _settlementGridColumnWidths As Integer()
    Private _cardGridColumnWidths As Integer()


    Private Sub HandleLoad(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Focusing PhoneTextBox opens the shared calendar helper's date picker for that box;
    ''' AmountTextBox2 gets the same treatment below.
    ''' </summary>
    Private Sub OnPhoneMaskEnter(sender As Object, e As EventArgs) Handles PhoneTextBox.Enter
        Call CalendarInputHelper.ShowDatePicker(PhoneTextBox, "")
    End Sub


    Private Sub OnPhoneMaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    Private Sub OnCardMaskEnter(sender As Object, e As EventArgs) Handles AmountTextBox2.Enter
        Call CalendarInputHelper.ShowDatePicker(AmountTextBox2, "")
    End Sub


    Private Sub OnCardMaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs)

    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Set once the form is visible, before the optional delivery-area display runs.
        _skipApartmentCheck = True
        If _isDeliveryAreaEnabled = True Then Call 배달가능지역선택표시하기()
    End Sub

    Public Function 호출전_상점현제상태읽어오기선불후불(s상점명 As String) As Boolean

        Dim ADODB_MYDB = New SqlConnection
        Dim rs As SqlDataReader = Nothing

        Dim i_Len As Integer

        Dim strConn As String


        ' Reset first so a missing row or an exception leaves the status at 0.
        _storeStatus = 0

        strConn = ""
        strConn = "SELECT "
        strConn = strConn & "결제방식_선불후불, 선불금잔액, "
        strConn = strConn & " ( select  상점사용상태 from TALMETRA_OtherCompanyStoreList_fn_vs3 where 상점아이디=A.상호"
        strConn = strConn & " and 지사=A.지사) as 상점사용상태 "
        strConn = strConn & " FROM 상점정보 as A "
        ' Single quotes are doubled so both the session title and the store name stay inside their
        ' SQL string literals.
        strConn = strConn & " WHERE A.지사= '" & Replace(SessionState.Title, "'", "''") & "' and (A.상호 = '" & Replace(s상점명, "'", "''") & "') "



        '해당 상점의 결제정보를 읽어온다.
        Try
            Call SqlConnections.Database.GetReader(ADODB_MYDB, strConn, rs)

            ' Only the first matching row is used.
            If rs.Read = True Then

                SessionState.Description = rs("상점사용상태")
                Dim s_temp이이름 As String = "" & rs("결제방식_선불후불")

                ' Comparison uses trimmed text, so a blank value or anything other than 선불 takes
                ' the postpaid branch and sets status 2.
                If s_temp이이름.Trim = "선불" Then
                    _storeStatus = 1
                    UsesTotalAmount = True
                Else
                    UsesTotalAmount = False
                    _storeStatus = 2
                End If

                ' Val reads the leading number and ignores the rest, e.g. "1500원" gives 1500 and a
                ' blank gives 0; this value drives the voucher flag below.
                i_Len = Val("" & rs("선불금잔액")) 'int 로 변환

                ' Val of a non-numeric text such as 선불 is 0, so PaymentType is numeric only when
                ' the column holds digits; a stored 1 is then mapped to 0.
                SessionState.PaymentType = Val("" & rs("결제방식_선불후불")) 'int로 변환
                If SessionState.PaymentType = 1 Then SessionState.PaymentType = 0 '선불이면 
                SessionState.PrepaidBalance = Val("" & rs("선불금잔액")) 'int로 변환
                SessionState.StoreSetting1 = Val("" & rs("")) 'int로 변환
                SessionState.StoreSetting2 = CInt(rs(""))
                SessionState.StoreSetting3 = CInt(rs(""))

                ' Only a balance of exactly 1 clears IsVoucherEnabled. Any other balance, including
                ' 0, sets it.
                If i_Len = 1 Then
                    SessionState.IsVoucherEnabled = False
                Else
                    SessionState.IsVoucherEnabled = True
                End If
            Else
                ' The reader is closed on every exit path; no row returns False without changing
                ' the session fields.
                Call SqlConnections.Database.CloseReader(ADODB_MYDB, rs)
                Return False
            End If

        Catch e As Exception

            ' An exception partway through leaves any session fields already assigned above in
            ' place and returns False.
            Call SqlConnections.Database.CloseReader(ADODB_MYDB, rs)
            Return False

        End Try

        Call SqlConnections.Database.CloseReader(ADODB_MYDB, rs)

        Return True

    End Function

    Private Sub OnCheckChangedRefresh(sender As Object, e As EventArgs) Handles TaxCheckBox4.CheckedChanged
        If TaxCheckBox4.Checked = True Then
            ' The checkbox state is stored as 1 or 0 and written to the settings files immediately
            ' on each change.
            SessionState.TaxOption = 1
            Call SettingsLoader.WriteSettingsFiles()
        Else
            SessionState.TaxOption = 0
            Call SettingsLoader.WriteSettingsFiles()
        End If
    End Sub


    Private Sub OnShowScrollBar(sender As Object, e As EventArgs) Handles InfoLabel6.MouseEnter
        InfoLabel6.BringToFront()
        ' The label grows from 12x55 to 30x150 while hovered; shifting it 28 instead of 10 keeps
        ' its right edge at MapPanel.Left + 2 in both sizes.
        InfoLabel6.Left = MapPanel.Left - 28
        InfoLabel6.Width = 30
        InfoLabel6.Height = 150
    End Sub

    Private Sub OnSmallScrollBarResize(sender As Object, e As EventArgs) Handles InfoLabel6.MouseLeave
        InfoLabel6.Left = MapPanel.Left - 10
        InfoLabel6.Width = 12
        InfoLabel6.Height = 55
    End Sub

    ''' <summary>
    ''' Expands the map to nearly the full tab width, e.g. a 1000-pixel MainTabs gives a 993-pixel
    ''' map at left 2, hides this expand handle and shows the shrink handle InfoLabel7 and
    ''' ActionButton1.
    ''' </summary>
    Private Sub OnSplitterMouseDown(sender As Object, e As MouseEventArgs) Handles InfoLabel6.MouseDown
        Dim i_temp_정보가로 As Integer

        i_temp_정보가로 = MainTabs.Width

        MapPanel.Left = 2
        MapPanel.Width = i_temp_정보가로 - 7
        MapPanel.BringToFront()

        InfoLabel6.Visible = False
        _isFullWidthView = True
        ActionButton1.Visible = True
        InfoLabel7.Visible = True

        ' Bringing the map and then InfoLabel7 to the front keeps the shrink handle drawn above
        ' the enlarged map.
        MapPanel.BringToFront()
        InfoLabel7.BringToFront()

    End Sub

    Private Sub OnExpandScrollBar(sender As Object, e As EventArgs) Handles InfoLabel7.MouseEnter
        InfoLabel7.Width = 30
        InfoLabel7.Height = 150

    End Sub

    Private Sub OnShrinkScrollBar(sender As Object, e As EventArgs) Handles InfoLabel7.MouseLeave
        InfoLabel7.Width = 12
        InfoLabel7.Height = 55
    End Sub


    Private Sub OnReceiptViewShrinkClick(sender As Object, e As MouseEventArgs) Handles InfoLabel7.MouseDown
        Call 전표보기_화면_적게하기()
    End Sub

    ''' <summary>
    ''' Restores the normal layout: the map aligns with InfoLabel8 at UserLabel's width less one,
    ''' the expand handle returns 10 pixels left of InfoLabel8 in its small size, and the full-width
    ''' flag is cleared.
    ''' </summary>
    Public Sub 전표보기_화면_적게하기()

        Dim i_temp_정보가로 As Integer

        i_temp_정보가로 = MainTabs.Width

        MapPanel.Left = InfoLabel8.Left
        MapPanel.Width = UserLabel.Width - 1


        InfoLabel7.Width = 12
        InfoLabel7.Visible = False


        InfoLabel6.Left = InfoLabel8.Left - 10
        InfoLabel6.Width = 12
        InfoLabel6.Height = 55
        InfoLabel6.Visible = True

        _isFullWidthView = False
        ActionButton1.Visible = False
        ListPanel.BringToFront()
    End Sub

    ''' <summary>
    ''' Same placement as 전표보기_화면_적게하기, but leaves _isFullWidthView True and does not raise
    ''' ListPanel, so a later call to 현재화면크기유지할것인지확인하기 reapplies the wide layout.
    ''' </summary>
    Private Sub ApplyCompactLayout(sender As Object, e As EventArgs) Handles CompactLayoutButton.Click
        Dim i_temp_정보가로 As Integer

        i_temp_정보가로 = MainTabs.Width

        MapPanel.Left = InfoLabel8.Left
        MapPanel.Width = UserLabel.Width - 1


        InfoLabel7.Width = 12
        InfoLabel7.Visible = False


        InfoLabel6.Left = InfoLabel8.Left - 10
        InfoLabel6.Width = 12
        InfoLabel6.Height = 55
        InfoLabel6.Visible = True

        _isFullWidthView = True

        ActionButton1.Visible = False
    End Sub

    ''' <summary>
    ''' Reapplies the wide layout only when the flag is set, using left 3 and width MainTabs.Width -
    ''' 11; otherwise nothing changes.
    ''' </summary>
    Public Sub 현재화면크기유지할것인지확인하기()
        Dim i_temp_정보가로 As Integer

        i_temp_정보가로 = MainTabs.Width


        If _isFullWidthView = True Then '화면 확대되어 있으면
            MapPanel.Left = 3
            MapPanel.Width = i_temp_정보가로 - 11

            MapPanel.BringToFront()

            InfoLabel6.Visible = False

            _isFullWidthView = True

            ActionButton1.Visible = True
            InfoLabel7.Visible = True
        End If
    End Sub


    Private Sub OnOrderColumnResized(sender As Object, e As DataGridViewColumnEventArgs) Handles OrderGrid4.ColumnWidthChanged

        ' Width changes made by code, such as in dbg공지size조정, also raise this event, so the file
        ' is rewritten once per resized column.
        _orderGridColumnWidths(e.Column.Index) = OrderGrid4.Columns(e.Column.Index).Width

        Call Grid공지size저장하기()

    End Sub

    ''' <summary>
    ''' Copies widths 0 to 8 from the array into OrderGrid4, so the grid needs at least nine columns
    ''' and the array must already be loaded.
    ''' </summary>
    Public Sub dbg공지size조정()

        Dim i_row As Integer

        For i_row = 0 To 8

            OrderGrid4.Columns(i_row).Width = _orderGridColumnWidths(i_row)

        Next i_row
    End Sub


    Public Sub Grid공지size읽어오기()

        Dim i_row As Integer

        ' With Resume Next a missing or short file leaves the array as it was and continues, so
        ' the marker check below decides whether defaults apply.
        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\공지화면비율.talmetra", OpenMode.Input)

        For i_row = 0 To 10
            Input(1, _orderGridColumnWidths(i_row))
        Next i_row

        FileClose(1)


        ' If slot 8 does not hold 1011, columns 0 to 7 get defaults (column 7 hidden at 0) and the
        ' marker is set, so the save below writes a file that the next read keeps.
        If _orderGridColumnWidths(8) = 1011 Then

        Else
            _orderGridColumnWidths(8) = 1011

            _orderGridColumnWidths(0) = 123
            _orderGridColumnWidths(1) = 100
            _orderGridColumnWidths(2) = 100
            _orderGridColumnWidths(3) = 481

            _orderGridColumnWidths(4) = 52
            _orderGridColumnWidths(5) = 126
            _orderGridColumnWidths(6) = 100
            _orderGridColumnWidths(7) = 0

        End If


        FileClose(1)

        Call Grid공지size저장하기()

    End Sub

    Public Sub Grid공지size저장하기()


        Dim i_row As Integer

        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\공지화면비율.talmetra", OpenMode.Output)

        For i_row = 0 To 8
            ' Write stores the nine values comma-separated, including the marker in slot 8, in the
            ' format Input reads back.
            Write(1, _orderGridColumnWidths(i_row))
        Next i_row

        FileClose(1)

    End Sub


    Public Sub dbg정산내역size조정()

        Dim i_row As Integer

        For i_row = 0 To 6


        Next i_row
    End Sub

    Public Sub Grid정산내역size읽어오기()

        Dim i_row As Integer

        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\정산내역화면비율.talmetra", OpenMode.Input)

        For i_row = 0 To 8
            Input(1, _settlementGridColumnWidths(i_row))
        Next i_row

        FileClose(1)


        ' Same scheme as the order grid, with 1000 as the settlement file's marker.
        If _settlementGridColumnWidths(8) = 1000 Then

        Else
            _settlementGridColumnWidths(8) = 1000

            _settlementGridColumnWidths(0) = 98
            _settlementGridColumnWidths(1) = 148
            _settlementGridColumnWidths(2) = 126
            _settlementGridColumnWidths(3) = DefaultColumnWidth
            _settlementGridColumnWidths(4) = 54
            _settlementGridColumnWidths(5) = 81
            _settlementGridColumnWidths(6) = 421

            _settlementGridColumnWidths(7) = 0

        End If


        FileClose(1)

        Call Grid정산내역size저장하기()

    End Sub

    Public Sub Grid정산내역size저장하기()


        Dim i_row As Integer

        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\정산내역화면비율.talmetra", OpenMode.Output)

        For i_row = 0 To 8
            Write(1, _settlementGridColumnWidths(i_row))
        Next i_row

        FileClose(1)

    End Sub


    ''' <summary>
    ''' Applies only columns 0 to 6 of the card array to ItemsGrid; slots 7 and 8 stay in the file.
    ''' </summary>
    Public Sub dbg카드결제내역size조정()

        Dim i_row As Integer

        For i_row = 0 To 6

            ItemsGrid.Columns(i_row).Width = _cardGridColumnWidths(i_row)

        Next i_row
    End Sub

    Public Sub Grid카드결제내역size읽어오기()

        Dim i_row As Integer

        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\카드결제내역화면비율.talmetra", OpenMode.Input)

        For i_row = 0 To 8
            Input(1, _cardGridColumnWidths(i_row))
        Next i_row

        FileClose(1)


        ' Marker for the card file is 1001; any other value resets columns 0 to 7 to defaults.
        If _cardGridColumnWidths(8) = 1001 Then

        Else
            _cardGridColumnWidths(8) = 1001

            _cardGridColumnWidths(0) = 77
            _cardGridColumnWidths(1) = 86
            _cardGridColumnWidths(2) = 362

            _cardGridColumnWidths(3) = 94
            _cardGridColumnWidths(4) = 94
            _cardGridColumnWidths(5) = 126
            _cardGridColumnWidths(6) = 100
            _cardGridColumnWidths(7) = 0

        End If


        FileClose(1)

        Call Grid카드결제내역size저장하기()

    End Sub

    Public Sub Grid카드결제내역size저장하기()


        Dim i_row As Integer

        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\카드결제내역화면비율.talmetra", OpenMode.Output)

        For i_row = 0 To 8
            Write(1, _cardGridColumnWidths(i_row))
        Next i_row

        FileClose(1)

    End Sub


    Private Sub OnOrderCellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub OnPanelResize2(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps OptionCheck2 and OptionCheck3 mutually exclusive on user clicks; both may be
    ''' unchecked, and changes made in code are not handled here.
    ''' </summary>
    Private Sub OnOptionCheck3Click(sender As Object, e As MouseEventArgs) Handles OptionCheck3.MouseClick
        If OptionCheck3.Checked = True Then
            OptionCheck2.Checked = False
        Else
        End If
    End Sub

    Private Sub OnOptionCheck2Click(sender As Object, e As MouseEventArgs) Handles OptionCheck2.MouseClick
        If OptionCheck2.Checked = True Then
            OptionCheck3.Checked = False
        Else
        End If
    End Sub

    Private Sub OnRefreshTimerTick3(sender As Object, e As EventArgs) Handles RefreshTimer6.Tick
        ' Stopped first so each Start yields a single reload of settings for the session date
        ' range, followed by a redisplay of the order list.
        RefreshTimer6.Stop()

        Call SettingsLoader.LoadSettings("", SessionState.gdtp_date_startDay, SessionState.gdtp_date_endDay)

        Call 전표_접수내역다시보기_20170720()
    End Sub



    Public Function 정상적인날짜인지검사(S_일자 As String) As Boolean
        Dim dtSource As DateTime

        ' Parsing uses the current culture; the parsed date is discarded and only success is
        ' returned.
        Return DateTime.TryParse(S_일자, dtSource)
        '정상적이면 True,  잘못된 날짜면 False
    End Function


End Class
End Namespace
