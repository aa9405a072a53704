' Drives the place-name search on the order form: it filters place-name rows from SummaryGrid into
' GetItemGrid3, builds the map name-search query, and sets the screen up before and after a map
' search. The grid filter keeps rows that start with the typed text, then narrows them by a route
' label chosen from radio buttons or by an initial-consonant range, and finally sorts the kept
' rows. The map query joins the combo box text and AddressSearchBox text into ResultKeyword before
' handing it to the map search method. After a result, the display method hides the search panels,
' recalculates distance, writes the saved address fields back into their boxes, clears the Result*
' fields, redraws fees and moves the map. The method that opens the search panel re-enables
' AddressSearchBox, which the result display disables.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.DirectoryServices.ActiveDirectory.Domain
Imports System.Management
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Web
Imports System.Web.Script.Serialization
Imports MqttLib
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Height given to every row copied into GetItemGrid3.
    ''' </summary>
    Dim Int_지명검색결과_라인높이 As Integer
    ''' <summary>
    ''' Address handed to the fee display for the chosen district and lot once a map result is
    ''' shown.
    ''' </summary>
    Dim _feeLookupAddress As String
    ''' <summary>
    ''' Written back into InputTextBox, AddressSearchBox and InfoLabel5 by the result display.
    ''' </summary>
    Dim SavedDongName As String
    Dim SavedLotAddress As String
    Dim SavedDetailAddress As String

    ''' <summary>
    ''' Copies matching rows of SummaryGrid (the first _rowCount rows) into GetItemGrid3 at index j,
    ''' which counts only kept rows. A row must first match on prefix: the first i_검색길이 characters
    ''' of its 출력_지명 must equal s_검색동명. The name is padded with X characters, so the slice compared
    ''' is always i_검색길이 characters long.
    ''' </summary>
    Sub 동선택후지명을_검색된_해당동의_지명에넣기_2016(ByVal s_검색동명 As String, ByVal i_검색길이 As Integer, ByVal I_동선택후_지명_초성조건 As Integer)
        GetItemGrid3.Rows.Clear()
        GetItemGrid3.RowCount = 0

        Dim S_동선택후지명_적용지명 As String  '동선택후지명에 사용되는 지명 설정변수
        Dim S_지명변환_지명 As String
        Dim s_지명_둘쨋자리 As String
        Dim S_번지숫자_적용지명_여부 As Boolean

        S_동선택후지명_적용지명 = ""
        ' Each checked radio button overwrites the label, so if several are checked the last
        ' matching If wins. ChoiceRadio6 leaves the label empty, and so does an inactive search.
        If IsSearchActive = True Then
            If ChoiceRadio6.Checked = True Then
                S_동선택후지명_적용지명 = ""
            End If
            If ChoiceRadio4.Checked = True Then
                S_동선택후지명_적용지명 = "송파사간선"
            End If
            If ChoiceRadio7.Checked = True Then
                S_동선택후지명_적용지명 = "송파사간선"
            End If
            If ChoiceRadio3.Checked = True Then
                S_동선택후지명_적용지명 = "가락사간선"
            End If
            If ChoiceRadio2.Checked = True Then
                S_동선택후지명_적용지명 = "강동사간선"
            End If
            If ChoiceRadio5.Checked = True Then
                S_동선택후지명_적용지명 = "강동사간선"
            End If
            If GetChannelRadioButton.Checked = True Then
                S_동선택후지명_적용지명 = "암송사간선"
            End If
            If ChoiceRadio8.Checked = True Then
                S_동선택후지명_적용지명 = "길동사간선"
            End If
        Else
            S_동선택후지명_적용지명 = ""
        End If

        If _rowCount > 0 Then
            GetItemGrid3.RowCount = _rowCount
        Else
            Exit Sub
        End If

        GetItemGrid3.SuspendLayout()

        Dim j As Integer
        Dim Ii As Integer
        j = 0

        For Ii = 0 To _rowCount - 1
            S_지명변환_지명 = ""

            S_지명변환_지명 = SummaryGrid.Rows(Ii).Cells("출력_지명").Value.ToString
            If Mid((S_지명변환_지명 & "XXXXXXXXXX"), 1, i_검색길이) = s_검색동명 Then
                S_번지숫자_적용지명_여부 = False
                ' Single-character searches keep only names that are one character long, or two
                ' characters with a digit second. For search "가", the names "가" and "가3" are kept,
                ' but "가나" is skipped. Longer searches have no such check.
                If i_검색길이 = 1 Then
                    If S_지명변환_지명.Length = 2 Then
                        s_지명_둘쨋자리 = Mid(S_지명변환_지명, 2, 1)
                        Select Case s_지명_둘쨋자리
                            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            Case Else
                                S_번지숫자_적용지명_여부 = True
                        End Select
                    ElseIf S_지명변환_지명.Length = 1 Then
                    Else
                        S_번지숫자_적용지명_여부 = True
                    End If
                Else

                End If

                If S_번지숫자_적용지명_여부 = False Then
                    ' This parses as (label = "") = False, i.e. the label is non-empty. Rows are
                    ' then kept only when their 출력_지명표시 equals that label.
                    If S_동선택후지명_적용지명 = "" = False Then
                        If S_동선택후지명_적용지명 = SummaryGrid.Rows(Ii).Cells("출력_지명표시").Value.ToString Then
                            GetItemGrid3.Rows(j).Cells("출력_지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명").Value.ToString
                            '지역번호 입력         '지명 출력
                            GetItemGrid3.Rows(j).Cells("출력_지명_초성지역").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지역").Value.ToString
                            GetItemGrid3.Rows(j).Cells("출력_지명_초성지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지명").Value.ToString
                            GetItemGrid3.Rows(j).Cells("출력_지명_숫자변환구분").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_숫자변환구분").Value.ToString
                            GetItemGrid3.Rows(j).Cells("HTTP자료구분").Value = SummaryGrid.Rows(Ii).Cells("HTTP자료구분").Value.ToString
                            GetItemGrid3.Rows(j).Cells("한글지명").Value = SummaryGrid.Rows(Ii).Cells("한글지명").Value.ToString
                            GetItemGrid3.Rows(j).Height = Int_지명검색결과_라인높이
                            j += 1
                        End If
                    Else
                        ' Consonant mode filters on the first character of 출력_지명. An empty name is
                        ' swapped for "한글" so Substring(0, 1) has a character to read.
                        If SearchMode = 1 Then '초성지역지명입력창
                            Dim S_지명비교용 As String
                            Dim B_지명포함 As Boolean
                            S_지명비교용 = ""
                            B_지명포함 = False
                            S_지명비교용 = SummaryGrid.Rows(Ii).Cells("출력_지명").Value.ToString
                            If S_지명비교용 = "" Then
                                S_지명비교용 = "한글"
                            End If
                            ' Condition 16 keeps names whose first character lies outside the
                            ' range bounded by 지명용_영어A_시작 and 지명용_기호_가_시작. Any other n keeps first
                            ' characters from ConsonantTable(n) inclusive up to ConsonantTable(n +
                            ' 1) exclusive, so the table needs an entry n + 1.
                            If I_동선택후_지명_초성조건 = 16 Then
                                If S_지명비교용.Substring(0, 1) > 지명용_기호_가_시작 Or S_지명비교용.Substring(0, 1) < 지명용_영어A_시작 Then
                                    B_지명포함 = True
                                End If
                            Else
                                If S_지명비교용.Substring(0, 1) >= ConsonantTable(I_동선택후_지명_초성조건) And S_지명비교용.Substring(0, 1) < ConsonantTable(I_동선택후_지명_초성조건 + 1) Then
                                    B_지명포함 = True
                                End If
                            End If
                            ' Condition 0 overrides the range test and keeps every prefix-matched
                            ' row.
                            If I_동선택후_지명_초성조건 = 0 Then
                                '조건없음
                                B_지명포함 = True
                            End If
                            If B_지명포함 = True Then
                                GetItemGrid3.Rows(j).Cells("출력_지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명").Value.ToString
                                '지역번호 입력         '지명 출력
                                GetItemGrid3.Rows(j).Cells("출력_지명_초성지역").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지역").Value.ToString
                                GetItemGrid3.Rows(j).Cells("출력_지명_초성지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지명").Value.ToString
                                GetItemGrid3.Rows(j).Cells("출력_지명_숫자변환구분").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_숫자변환구분").Value.ToString
                                GetItemGrid3.Rows(j).Cells("HTTP자료구분").Value = SummaryGrid.Rows(Ii).Cells("HTTP자료구분").Value.ToString
                                GetItemGrid3.Rows(j).Cells("한글지명").Value = SummaryGrid.Rows(Ii).Cells("한글지명").Value.ToString
                                GetItemGrid3.Rows(j).Height = Int_지명검색결과_라인높이
                                j += 1
                            End If
                        Else
                            ' With no route label and outside consonant mode, every prefix-matched
                            ' row is kept.
                            GetItemGrid3.Rows(j).Cells("출력_지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명").Value.ToString
                            '지역번호 입력         '지명 출력
                            GetItemGrid3.Rows(j).Cells("출력_지명_초성지역").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지역").Value.ToString
                            GetItemGrid3.Rows(j).Cells("출력_지명_초성지명").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_초성지명").Value.ToString
                            GetItemGrid3.Rows(j).Cells("출력_지명_숫자변환구분").Value = SummaryGrid.Rows(Ii).Cells("출력_지명_숫자변환구분").Value.ToString
                            GetItemGrid3.Rows(j).Cells("HTTP자료구분").Value = SummaryGrid.Rows(Ii).Cells("HTTP자료구분").Value.ToString
                            GetItemGrid3.Rows(j).Cells("한글지명").Value = SummaryGrid.Rows(Ii).Cells("한글지명").Value.ToString
                            GetItemGrid3.Rows(j).Height = Int_지명검색결과_라인높이
                            j += 1
                        End If


                    End If
                End If
            End If

            ' When the flag string is "True", copying stops once j passes 35, so at most 36 rows
            ' are shown.
            If SessionState.DuplicateRegionMode = "True" Then
                If j > 35 Then
                    Exit For
                End If
            Else

            End If

        Next

        GetItemGrid3.RowCount = j

        ' Sorting after the copy means display order follows 출력_지명_초성지역 rather than SummaryGrid
        ' order.
        GetItemGrid3.Sort(GetItemGrid3.Columns("출력_지명_초성지역"), System.ComponentModel.ListSortDirection.Ascending)

        GetItemGrid3.ResumeLayout()
        GetItemGrid3.ClearSelection()

    End Sub

    Sub 지도_명칭_검색하기_20240805()
        Dim S_명칭_검색_조건문 As String
        Dim B_스크롤표시할것인가 As Boolean

        ' The placeholder text "주소 검색" counts as empty, so only real names enter the query.
        S_명칭_검색_조건문 = GetCustomerComboBox.Text.Trim
        If S_명칭_검색_조건문 = "주소 검색" Or S_명칭_검색_조건문.Trim = "" Then
            S_명칭_검색_조건문 = ""
        Else

            S_명칭_검색_조건문 = GetCustomerComboBox.Text.Trim
            ' Line breaks are removed so the only break left is the separator added below.
            S_명칭_검색_조건문 = S_명칭_검색_조건문.Replace(vbCrLf, "")
        End If
        Dim S_지도검색조건 As String
        ' Trim also strips the leading line break when the name is empty. For example, a
        ' placeholder combo box and address "abc" give "abc".
        S_지도검색조건 = S_명칭_검색_조건문 & vbCrLf & AddressSearchBox.Text.Trim
        S_지도검색조건 = S_지도검색조건.Trim
        B_스크롤표시할것인가 = False
        ResultKeyword = S_지도검색조건
        지도_명칭_검색하기_카카오다음버전_202408(ResultKeyword)
    End Sub

    ''' <summary>
    ''' Tears down the search screen and shows the chosen result.
    ''' </summary>
    Sub 다음지명검색후_결과표시하기_20240803()
        '< 설명
        '검색하기전 정리하기
        '1. 이전에 검색된 스크롤 사라지고
        '2. 경로 사라지고
        RefreshTimer2.Stop()
        IsTimerPending = False
        GetMapPanel.Visible = False
        '3. 지역명 입력창 안보이고
        If RegionInputBox.Visible = True Then
            RegionInputBox.Visible = False
            AddressSearchBox.HintDetails.HintText = "주소 검색"
            ConsonantSearchPanel.Visible = False
        End If
        ConsonantSearchPanel.Visible = False '검색입력창 사라지고
        '4. 요금제 출력창 다시 나오게하기 호출번호 비고 넘어온 값에 취득
        GetPaymentPanel2.Visible = True
        p_요금제_추가입력_전화번호입력창_초기화_20180525()
        보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
        화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(4, False)

        FooterPanel.BringToFront() '버턴 가장 위로
        GetItemGrid3.Visible = False
        GetSummaryPanel6.Visible = False
        AddressParsed = False

        SessionState.DistanceValue = 0
        SessionState.DistanceValue2 = 0

        ' AddressParsed was just set False. DistanceText is then read with Val, which takes only
        ' the leading number (0 if there is none), and CLng rounds it. For example, "3.6km" gives
        ' 4.
        TryCalculateDistance(AddressParsed)


        SessionState.DistanceValue = CLng(Val(DistanceText))

        wwwmap지도위치정하기(0)

        '5. 지명 입력한것과 숫자 문자 아래에 표시 되도록
        PreviewBrowser.Visible = True
        InfoLabel5.Text = SavedDetailAddress
        AddressSearchBox.Text = SavedLotAddress
        InputTextBox.Text = SavedDongName
        ' Lets the restored text paint before the result fields are cleared.
        System.Windows.Forms.Application.DoEvents()

        ' Clearing the Result* fields means the next search starts without the previous keyword or
        ' index.
        ResultKeyword = ""

        ResultName = ""
        ResultFilter = ""
        ResultRegion = ""
        ResultTag = ""
        ResultIndex = 0

        해당상점예외지역_전체그리기()
        지도검색결과_동번지내_요금_표시하기20170413(_feeLookupAddress)

        MapHelper.OrderSubmitter.클래스_모듈_지도_화면이동(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)
        ' The second browser is moved only when a secondary map is enabled.
        If _hasSecondaryMap = True Then
            MapHelper.OrderSubmitter.클래스_모듈_지도_화면이동(GetPreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)
        End If

        ' The flag is reset before going to the initial screen, so the restart happens once. The
        ' restart path skips the phone and focus restore below.
        If IsRestartPending = True Then
            IsRestartPending = False
            초기화면버턴누른효과(0, 1)
        Else
            ' A pending phone number is moved into the phone box, then cleared and the mode reset,
            ' so it is used only once.
            If _phoneInputMode = 1 Then
                GetFaxPhoneBox.Text = SessionState.PendingPhoneNumber
                SessionState.PendingPhoneNumber = ""
                _phoneInputMode = 0
            End If

            ' Stays disabled until the search panel is opened again, which re-enables it.
            AddressSearchBox.Enabled = False
            '이곳에 내용추가 입력창이 보이기 되어 있으면
            If SessionState.ExtraInputMode = 1 Then
                추가내용_입력창_열리기()
                InputTextBox.Focus()
            End If

            HasPendingInput = False
            If NeedsAddressSplit = True Then
                POS_연동_주소_추가입력사항_분리하기_20170823()
            End If

            GetSearchButton3.Focus()

            ' Hides the busy label and restores the default cursor if a search left them showing.
            If GetTotalLabel3.Visible = True Then
                GetTotalLabel3.Visible = False
                Me.Cursor = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the search panel. Because of On Error Resume Next, any step below that fails is
    ''' skipped without notice.
    ''' </summary>
    Sub 지명검색_202408_다음검색으로찾기_후표시하기()
        _searchStage = 1
        On Error Resume Next
        GetItemPanel.Visible = False

        SessionState.IsRegionSearchOpen = False
        SearchMode = 0

        GetFaxPhoneBox.Text = ""
        AddressSearchBox.Enabled = True
        ' Turns the route-label filter off in the grid fill, since it applies only while
        ' IsSearchActive is True.
        IsSearchActive = False
        IsSearchActive = False

        ContentPanel.Parent = ThirdTabPage
        ContentPanel.BringToFront()
        ContentPanel.Left = 1
        ContentPanel.Visible = True

        If RegionInputBox.Visible = True Then
            ' Places the panel below the region input box and sizes it to SubTabs less margins.
            ' For example, a SubTabs height of 800 gives a panel height of 620.
            ContentPanel.Top = 161
            ContentPanel.Height = SubTabs.Height - 180
            ContentPanel.Width = SubTabs.Width - 8
            ContentPanel.Visible = True
        End If
        PreviewBrowser.Visible = False
    End Sub

End Class
End Namespace
