Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim _addressFavoritesTable As DataTable
    Dim _addressFavoritesAdapter As SqlClient.SqlDataAdapter
    Dim _monthlyReceiptCount As Long
    Dim _exceptionZoneTable As DataTable
    Dim _exceptionZoneAdapter As SqlClient.SqlDataAdapter
    Dim _noticeAckSent As Boolean

    Public Sub 당월접수건수파악하기()
        Dim Dr As SqlClient.SqlDataReader = Nothing
        Dim cn As New SqlClient.SqlConnection
        On Error Resume Next

        Dim Sql As String = ""
        Dim Today_Day As String = ""
        Dim First_day As String = ""
        Dim i_New_hour As Integer = 0

        Dim S_RidingDay As String = ""
        Dim s_살리는날 As Date

        S_RidingDay = Format(Now, "yyyy-MM-dd")
        i_New_hour = SessionState.C_newday

        Today_Day = Format(Now(), "yyyy-MM-dd") & " " & Format(i_New_hour, "00") & ":00"
        If 정상적인날짜인지검사(Today_Day) = False Then
            i_New_hour = i_New_hour - 1
            Today_Day = Format(Now(), "yyyy-MM-dd") & " " & Format(i_New_hour, "00") & ":00"
            If 정상적인날짜인지검사(Today_Day) = False Then
                i_New_hour = i_New_hour - 1
                Today_Day = Format(Now(), "yyyy-MM-dd") & " " & Format(i_New_hour, "00") & ":00"
                If 정상적인날짜인지검사(Today_Day) = False Then
                    i_New_hour = i_New_hour - 1
                    Today_Day = Format(Now(), "yyyy-MM-dd") & " " & Format(i_New_hour, "00") & ":00"
                    If 정상적인날짜인지검사(Today_Day) = False Then
                        MsgBox("시작일이 존재 하지 않습니다", vbCritical)
                    End If
                End If
            End If
        End If

        s_살리는날 = DateAdd("h", 1, Today_Day & ":00")
        If s_살리는날 > Now Then
            First_day = Format(DateAdd("d", -1, s_살리는날), "yyyy-MM-dd")

        Else
            First_day = Format(s_살리는날, "yyyy-MM-dd")
        End If

        Sql = ""
        Sql = Sql & vbCrLf & " SELECT COUNT(*) AS 건수 FROM T_접수_File  "
        Sql = Sql & vbCrLf & " WHERE 공사코드 = '" & SessionState.CompanyCode & "' "
        Sql = Sql & vbCrLf & "   AND 상점코드 ='" & SessionState.Title & "'"
        Sql = Sql & vbCrLf & "   AND 배달전화 <> '' "
        Sql = Sql & vbCrLf & "   AND 접수일 BETWEEN '" & First_day & " 00:00:00.000' AND '" & First_day & " 23:59:59.000' "

        _monthlyReceiptCount = 0
        SqlConnections.DbConnection1.GetReader(cn, Sql, Dr)
        Do While (Dr.Read())
            _monthlyReceiptCount = Dr("건수")
        Loop

        SqlConnections.DbConnection1.CloseReader(cn, Dr)
    End Sub

    Public Sub 공지확인하기()
        On Error Resume Next
        Dim Sql As Object
        Dim 날짜 As String

        날짜 = SqlConnections.DbConnection1.GetSqlDateTime
        Sql = ""
        Sql = Sql & vbCrLf & " INSERT INTO T_상점 "
        Sql = Sql & vbCrLf & "  (DispID,시스템접수일시,공사코드,상점코드,상점명,이름,접수번호) "
        Sql = Sql & vbCrLf & " VALUES "
        Sql = Sql & vbCrLf & " (100,'" & 날짜 & "','" & SessionState.CompanyCode & "','" & SessionState.Title & "','업소','공지확인','공지확인') "

        If SqlConnections.DbConnection1.ExecuteSQL(Sql) = -1 Then
            MsgBox("전송오류", vbCritical)
        Else
            Exit Sub
        End If
    End Sub

    Public Sub 해당공지확인하기(L_공지번호 As Long)
        On Error Resume Next
        Dim Sql As Object
        Dim 날짜 As String

        날짜 = SqlConnections.DbConnection1.GetSqlDateTime
        Sql = ""
        Sql = Sql & vbCrLf & " INSERT INTO T_상점 "
        Sql = Sql & vbCrLf & "  (DispID,시스템접수일시,공사코드,상점코드,상점명,이름,접수번호) "
        Sql = Sql & vbCrLf & " VALUES "
        Sql = Sql & vbCrLf & " (" & L_공지번호 & ",'" & 날짜 & "','" & SessionState.CompanyCode & "','" & SessionState.Title & "','업소','공지확인','" & L_공지번호 & "') "

        _noticeAckSent = False
        If SqlConnections.DbConnection1.ExecuteSQL(Sql) = -1 Then
            MsgBox("전송오류", vbCritical)
        Else
            _noticeAckSent = True
            Exit Sub
        End If
    End Sub


    Private Sub OnNoticeRowSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrderGrid4.Click
        On Error Resume Next
        GetAddressTextBox().Text = OrderGrid4.CurrentRow.Cells(11).Value.ToString()

        Dim 공지가리기 As Integer = OrderGrid4.CurrentRow.Cells(16).Value.ToString()
        GetTotalLabel15().Text = OrderGrid4.CurrentRow.Cells(14).Value.ToString()
        TitleLabel3.Text = OrderGrid4.CurrentRow.Cells(15).Value.ToString()

        TitleLabel3.BackColor = Color.FromArgb(255, 255, 192)
        If 공지가리기 > 0 Then Exit Sub
        If OrderGrid4.CurrentRow.Cells(17).Value = "No" Then

        Else
            Exit Sub
        End If
        Dim L_공지No As Long


        L_공지No = OrderGrid4.CurrentRow.Cells(18).Value
        '공지 확인했다는 것 전달 하기 위해 
        해당공지확인하기(L_공지No)
        If Not _noticeAckSent Then Exit Sub
        OrderGrid4.CurrentRow.Cells(16).Value = 1
        OrderGrid4.CurrentRow.Cells(17).Value = "Yes"
        For i As Integer = 0 To 5
            OrderGrid4.CurrentRow.Cells(i).Style.BackColor = Color.White
        Next
        공개갯수확인하기()
    End Sub

    Private Sub OnNoticeTimerTick3(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoticeTimer3.Tick

        AutoSaveTimer.Stop()
        If MainTabs.SelectedIndex = 2 Then
            공지사항일괄읽기()
            공개갯수확인하기()

        Else
            push공지읽어오기()

            공개갯수확인하기()
        End If
    End Sub

    Public Sub 전체가나다_주소즐겨찾기_읽어오기()
        Dim Sql As String = "select a.주소코드,a.동주소,a.도로명주소,a.상세주소 from T_동배정_도로명 a,"
        Sql = Sql & vbCrLf & " (Select * from T_상점  where  공사코드 ='" & SessionState.CompanyCode & "' and 상점코드 ='" & SessionState.Title & "' and isnull(도로명주소,'') <> '' )  b"
        Sql = Sql & vbCrLf & " WHERE a.공사코드 = b.공사코드 and a.주소코드 = b.주소코드 and a.도로명주소 = b.도로명주소  " & vbCrLf & " order by a.도로명주소 "

        If Not SqlConnections.DbConnection1.GetDatatable(Sql, _addressFavoritesAdapter, _addressFavoritesTable) Then
        Else
            GetSummaryGrid().DataSource = _addressFavoritesTable
        End If
        _favoriteAddressCount = GetSummaryGrid().RowCount
    End Sub


    Public Sub 해당동_예외지역_DB_읽기()
        On Error Resume Next
        Dim Sql As String = ""
        Sql = " select 도로명주소 from T_동배정_도로명 where 공사코드 ='" & SessionState.CompanyCode & "'"
        Sql = Sql & vbCrLf & " and 상점코드 ='" & SessionState.Title & "'"
        Sql = Sql & vbCrLf & " and 등록동이름 ='" & ConnectionConfig.ErrorCount & "'"
        GetHistoryGrid3().RowCount = 0
        Sql = Sql & vbCrLf & " order by 도로명주소 "
        If Not SqlConnections.DbConnection1.GetDatatable(Sql, _exceptionZoneAdapter, _exceptionZoneTable) Then

        End If
        GetHistoryGrid3().DataSource = _exceptionZoneTable
    End Sub

    Private Sub PaintMapRegion(ByVal pweb As WebBrowser, ByVal s_script As String, ByVal s_region As String, ByVal c_color As Color)
        If SessionState.MapMode = 1 Then

        Else
            s_script = s_script & "('" & s_region & "'"
            s_script = s_script & ",'" & ColorTranslator.ToHtml(Color.FromArgb(c_color.R, c_color.G, c_color.B)) & "')"
            Dim doc As HtmlDocument = pweb.Document
            Dim s_function As String = "eval"
            Dim args(0) As String
            args(0) = s_script
            doc.InvokeScript(s_function, args)
        End If
    End Sub

    Private Sub PaintMapRegionHighlight(ByVal pweb As WebBrowser, ByVal s_script As String, ByVal s_region As String)
        If SessionState.MapMode = 1 Then

        Else
            PaintMapRegion(pweb, s_script, s_region, Color.FromArgb(0, 238, 238))
        End If
    End Sub

    Private Sub ResetSearchSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerComboBox.Leave
        If GetCustomerComboBox().Text.Trim = "" Then
            GetCustomerComboBox().SelectedItem = "등록동"
            GetItemGrid3().ClearSelection()
        End If
    End Sub

    Private Sub OnKeypadKey1Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "1"
    End Sub

    Private Sub OnKeypadKey2Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "2"
    End Sub

    Private Sub OnKeypadKey3Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "3"
    End Sub

    Private Sub OnKeypadKey4Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "4"
    End Sub

    Private Sub OnKeypadKey5Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "5"
    End Sub

    Private Sub OnKeypadKey6Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "6"
    End Sub

    Private Sub OnKeypadKey7Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "7"
    End Sub

    Private Sub OnKeypadKey8Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "8"
    End Sub

    Private Sub OnKeypadKey9Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "9"
    End Sub

    Private Sub OnKeypadKey0Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "0"
    End Sub

    Private Sub OnKeypadBackspaceClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Trim(GetKeypadTextBox().Text) <> "" Then
            If Len(GetKeypadTextBox().Text) > 1 Then
                GetKeypadTextBox().Text = Mid(GetKeypadTextBox().Text, 1, Len(GetKeypadTextBox().Text) - 1)
            Else
                GetKeypadTextBox().Text = ""
            End If
        End If
    End Sub

    Private Sub OnKeypadKeyDotClick(ByVal sender As Object, ByVal e As System.EventArgs)
        GetKeypadTextBox().Text = GetKeypadTextBox().Text & "."
    End Sub

    Public Sub 해당동_읽은DB_예외지역_지도에표시하기()
        해당상점예외지역_전체그리기()
        SubmitStoreOrder()
    End Sub

    Public Sub 지역선택버턴자동조절(ByVal i_heigh As Integer)

        GetConfirmButton3().Height = i_heigh
        GetClearButton3().Height = i_heigh
        If (i_heigh = 40) Then
            GetCancelButton5().Visible = True


        Else
            GetCancelButton5().Visible = False

        End If
    End Sub

    Public Sub 해당동에_설정된_금액을_읽어오기(ByVal s_검사동이름 As String, ByRef L_해당동금액 As Long)
        Dim index As Integer
        If GetCartGrid().RowCount > 0 Then

            For index = 0 To GetCartGrid().RowCount - 1
                If GetCartGrid().Rows(index).Cells(4).Value.ToString().Trim() = s_검사동이름 Then
                    L_해당동금액 = GetCartGrid().Rows(index).Cells(5).Value
                    Exit For
                End If
            Next

        Else
            L_해당동금액 = 0
        End If

    End Sub

    Public Sub 거리요금제선택2()
        On Error Resume Next
        GetKeypadTextBox().Text = ""
        InputTextBox.Text = ""
        cmb_동선택_text를_동선택_으로표시하기()
        GetItemGrid3().Visible = False
        RefreshRouteDisplay()
    End Sub

    Private Sub NavigateAndWait2(ByVal pweb As WebBrowser, ByVal url As String)
        _browser = pweb
        _navigationDone = False
        AddHandler _browser.DocumentCompleted, AddressOf OnBrowserDocumentCompleted
        _browser.Navigate(url)


        Dim i As Integer = 0
        While _navigationDone = False
            i += 1
            Threading.Thread.Sleep(10)
            System.Windows.Forms.Application.DoEvents()
            If i > 500 Then
                Exit While
            End If
        End While

        _navigationDone = False
    End Sub

    Private Sub OnBrowserDocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        If _browser.ReadyState = WebBrowserReadyState.Complete Then
            _navigationDone = True
            RemoveHandler _browser.DocumentCompleted, AddressOf OnBrowserDocumentCompleted
        End If
    End Sub

    Private Sub OnDongMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptionCheck1.MouseClick
        If OptionCheck1.Checked Then
            ConnectionConfig.HostName = GetCustomerComboBox().Text & "," & AddressResult
            SessionState.SortDirection = 0
            SessionState.RefreshFlag = 1
        Else
            ConnectionConfig.HostName = _lastAddress
            SessionState.SortDirection = 1
            SessionState.RefreshFlag = 1
        End If
        SettingsLoader.SaveGridSizes(SessionState.Title, SessionState.CompanyCode, SessionState.SortDirection, 1)
    End Sub

End Class


End Namespace
