' Holds the address-matching state of the order form and the routines that fill it: destination
' text, jibun and road addresses, detail and apartment text, map coordinates and a match status.
' The coordinate routine looks up the destination, retries once with a rewritten lot-number form,
' orders the two converted coordinates, then splits the address and rebuilds detail text around
' the stored dong name. The dong routine scans product-grid rows for a dong name inside a
' comparison string and rewrites DongName, ApartmentName, ExtraNote and DestinationAddress. The
' display routine computes distance with connection flags cleared, then draws the route and trims
' duplicated address text from the input box.
Imports System.Security
Imports Microsoft.VisualBasic.FileIO

Imports vb = Microsoft.VisualBasic
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Text
Imports System.Web
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.Text.Encoding

Imports System.Security.Cryptography

Imports System.Threading.Timer
Imports System.Reflection.Assembly


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Set True by the display routine before its buttons are reset for destination display.
    ''' </summary>
    Private IsDestinationMode As Boolean
    ''' <summary>
    ''' Reset to False at the start of the display routine and passed to TryCalculateDistance; the
    ''' coordinate routine sets it True once both coordinates are found.
    ''' </summary>
    Private AddressParsed As Boolean
    ''' <summary>
    ''' In the code shown it is only ever cleared; a right-click while it is set resets the search
    ''' hint once.
    ''' </summary>
    Private IsHintPending As Boolean
    Private IsMapMode As Boolean
    ''' <summary>
    ''' Input to the coordinate routine, which shortens it in place to the text after the dong once
    ''' a dong is matched.
    ''' </summary>
    Private DestinationAddress As String
    Private ExtraNote As String
    Private ExtraFee As Integer
    ''' <summary>
    ''' Used as a second search key when DongName is not in the destination, and later extended with
    ''' the road-address remainder.
    ''' </summary>
    Private RemainderAddress As String
    Private DetailAddress As String
    Private ApartmentName As String
    ''' <summary>
    ''' MapXCache and EndCoordinate hold the converted coordinates, swapped so that MapXCache
    ''' carries the expected leading characters.
    ''' </summary>
    Private MapXCache As String
    Private EndCoordinate As String
    Private RoadAddress As String
    Private BuildingAddress As String
    ''' <summary>
    ''' Set to 0 when no dong is found and 2 on a full match; left unchanged when no coordinates are
    ''' found.
    ''' </summary>
    Private MatchStatus As Integer

    ''' <summary>
    ''' Resolves DestinationAddress to coordinates and split addresses, then rewrites the
    ''' destination, detail and remainder fields relative to the dong.
    ''' </summary>
    Public Sub POS_연동_구주소1_신주소_검색이안되고_문자열로주소검색가능여부()
        Dim 재검색여부 As Boolean
        Dim 검색단계, 목적지주소_갯수 As Integer
        Dim 지번주소, 미사용1, 도로명주소, 미사용2, 미사용3 As String
        Dim loc_맵상_전체목적지주소 As String = ""
        미사용1 = ""

        ' Any runtime error moves on to the next statement, so a failed lookup or string call
        ' leaves variables at their last values instead of aborting.
        On Error Resume Next
        미사용2 = ""
        지번주소 = ""
        RoadAddress = ""
        BuildingAddress = ""
        Dim arr목적지주소() As String = Trim(Monitoring.SessionState.Category).Split(","c)
        목적지주소_갯수 = arr목적지주소.Length
        ' With an empty destination it returns after RoadAddress and BuildingAddress are cleared;
        ' every other field is left as it was.
        If DestinationAddress = "" Then
            Exit Sub
        End If

        loc_맵상_전체목적지주소 = DestinationAddress
        Dim 목적지X, 목적지Y, 목적지_시도시군구_동이름 As String
        목적지X = ""
        목적지Y = ""
        목적지_시도시군구_동이름 = ""
        미사용3 = ""
        도로명주소 = ""
        검색단계 = 0
        ' Fills X and Y by reference; both must be non-empty for the address to count as found.
        DataAccess.SettingsLoader.ParseLookupResult(목적지X, 목적지Y, loc_맵상_전체목적지주소, 0)
        재검색여부 = False
        If 목적지X <> "" And 목적지Y <> "" Then
        Else
            ' Fallback: the marker must occur after index 0, and the search position moves 3
            ' characters past it; a marker at index 5 gives 8, so the front is characters 1 to 8
            ' and the rest starts at character 9.
            Dim 목적지시작 As Integer = -1
            Dim 앞부분 As String = ""
            Dim 찾는문자길이 As Integer = 3
            목적지시작 = loc_맵상_전체목적지주소.IndexOf(StringTable.StringTable.GetString(402184))
            If 목적지시작 > 0 Then
                목적지시작 = 목적지시작 + 찾는문자길이
                앞부분 = Mid(loc_맵상_전체목적지주소, 1, 목적지시작)
                If loc_맵상_전체목적지주소.Length > 목적지시작 Then
                    Dim 뒷부분 As String = Mid(loc_맵상_전체목적지주소, 목적지시작 + 1)
                    ' Val reads the leading number of the rest, so "12 B" gives 12; Str adds a
                    ' leading space that Trim removes, and every "12" is then deleted from the
                    ' rest.
                    Dim 번지번호 As Integer = CInt(Val(뒷부분))
                    If 번지번호 > 0 Then
                        Dim 번지문자 As String = Str(번지번호).Trim
                        뒷부분 = 뒷부분.Replace(번지문자, "").Trim
                        ' An empty rest and a rest starting with a given character each get their
                        ' own suffix and trigger a retry; any other rest is left alone.
                        If 뒷부분 = "" Then
                            loc_맵상_전체목적지주소 = 앞부분 & 번지문자 & StringTable.StringTable.GetString(402194)
                            재검색여부 = True
                        ElseIf Mid(뒷부분, 1, 1) = StringTable.StringTable.GetString(402200) Then
                            loc_맵상_전체목적지주소 = 앞부분 & 번지문자 & StringTable.StringTable.GetString(402206)
                            재검색여부 = True
                        End If
                    End If
                End If
            End If
        End If

        ' The second lookup runs only when the address was rewritten above.
        If 재검색여부 Then
            재검색여부 = False
            DataAccess.SettingsLoader.ParseLookupResult(목적지X, 목적지Y, loc_맵상_전체목적지주소, 0)
        End If

        If 목적지X <> "" And 목적지Y <> "" Then
            MapXCache = CStr(MAPCoordinate520(목적지X))
            EndCoordinate = CStr(MAPCoordinate520(목적지Y))
            ' If the converted X does not start with the expected three characters, X and Y are
            ' swapped.
            If MapXCache.Substring(0, 3) <> StringTable.StringTable.GetString(402212) Then
                Dim 임시좌표 As String = EndCoordinate
                EndCoordinate = MapXCache
                MapXCache = 임시좌표
            End If
            AddressParsed = True
            검색단계 = 0
            ' Splits into road and jibun parts by reference; a road part equal to a given string
            ' counts as none.
            If AddressService.AddressBuilder.TrySplitAddress(loc_맵상_전체목적지주소, AddressService.AddressBuilder.LookupType.Default, 도로명주소, 지번주소) Then
                If 도로명주소 = StringTable.StringTable.GetString(402222) Then
                    도로명주소 = ""
                End If
            End If
            BuildingAddress = 지번주소.Trim.Replace(StringTable.StringTable.GetString(402234), "")
            RoadAddress = 도로명주소.Trim.Replace(StringTable.StringTable.GetString(402240), "")
            Dim 동명_검색어 As String = StringTable.StringTable.GetString(402246)
            Dim 동명_결과 As String = ""
            POS_동명_기존_등록된_동명존재여부_확인(BuildingAddress.Trim, 동명_검색어, 동명_결과, 0)
            ' DongName is set by the check above; an empty result stores status 0 and the raw
            ' destination as ExtraNote.
            If DongName <> "" Then
                ' The text before the dong in the last jibun address is the region prefix, which
                ' is removed from both last addresses before the building number is appended.
                Dim 동위치 As Integer = Monitoring.SessionState.LastJibunAddress.IndexOf(DongName)
                If Not (동위치 < 0) Then
                    Dim 시도구 As String = Mid(Monitoring.SessionState.LastJibunAddress, 1, 동위치).Trim
                    Dim 지번_동이하 As String = Monitoring.SessionState.LastJibunAddress.Replace(시도구, "").Trim
                    Dim 도로명_동이하 As String = Monitoring.SessionState.LastRoadAddress.Replace(시도구, "").Trim
                    BuildingAddress = 지번_동이하 & StringTable.StringTable.GetString(402252) & Monitoring.SessionState.LastBuildingNumber
                    RoadAddress = 도로명_동이하 & StringTable.StringTable.GetString(402258) & Monitoring.SessionState.LastBuildingNumber
                    ' When DongName is absent from the destination, RemainderAddress is searched
                    ' for instead.
                    Dim 주소내_동위치 As Integer = DestinationAddress.IndexOf(DongName)
                    Dim 찾은동 As String = DongName
                    If 주소내_동위치 < 0 Then
                        주소내_동위치 = DestinationAddress.IndexOf(RemainderAddress)
                        찾은동 = RemainderAddress
                    End If
                    If Not (주소내_동위치 < 0) Then
                        ' Cuts the destination to start at the match, then drops the dong, a
                        ' marker and one leading character.
                        DestinationAddress = Mid(DestinationAddress, 주소내_동위치 + 1).Trim
                        DestinationAddress = DestinationAddress.Replace(DongName, "").Trim
                        DestinationAddress = DestinationAddress.Replace(StringTable.StringTable.GetString(402264), "").Trim
                        If Mid(DestinationAddress, 1, 1) = StringTable.StringTable.GetString(402272) Then
                            DestinationAddress = Mid(DestinationAddress, 2).Trim
                        End If
                        ExtraNote = DestinationAddress
                        지번_동이하 = 지번_동이하.Replace(DongName, "").Trim
                        If Mid(지번_동이하, 1, 1) = StringTable.StringTable.GetString(402278) Then
                            지번_동이하 = Mid(지번_동이하, 2).Trim
                        End If
                        Dim 상세주소 As String = DestinationAddress.Trim
                        상세주소 = DestinationAddress.Replace(DongName, "").Trim
                        ' Strips the jibun remainder from the front of the detail only when the
                        ' detail is longer; with remainder "12-3" and detail "12-3 B101" the
                        ' result is "B101".
                        If 지번_동이하 <> "" Then
                            If Mid(상세주소, 1, 지번_동이하.Length) = 지번_동이하 And 상세주소.Length > 지번_동이하.Length Then
                                상세주소 = Mid(상세주소, 지번_동이하.Length + 1, 상세주소.Length - 지번_동이하.Length).Trim
                            End If
                        End If
                        DetailAddress = 상세주소.Trim
                        ' Extends RemainderAddress with the road remainder placed between two
                        ' separator strings.
                        RemainderAddress = RemainderAddress & StringTable.StringTable.GetString(402284) & 도로명_동이하 & StringTable.StringTable.GetString(402292)
                    End If
                End If
            Else
                MatchStatus = 0
                ExtraNote = DestinationAddress
                Exit Sub
            End If
            ExtraNote = DestinationAddress
            Dim 정리주소 As String = ExtraNote.Replace(StringTable.StringTable.GetString(402298), "")
            정리주소 = 정리주소.Replace(StringTable.StringTable.GetString(402304), "").Trim
            Dim 괄호내용 As String = ""
            ' Takes from the opening marker through the closing marker inclusive: opening at index
            ' 4 and closing at 9 give Mid(ExtraNote, 5, 6), and both markers are then removed.
            Dim 여는위치 As Integer = ExtraNote.IndexOf(StringTable.StringTable.GetString(402310))
            If Not (여는위치 < 0) Then
                Dim 닫는위치 As Integer = ExtraNote.IndexOf(StringTable.StringTable.GetString(402316))
                If Not (닫는위치 < 0) Then
                    괄호내용 = Mid(ExtraNote, 여는위치 + 1, 닫는위치 - 여는위치 + 1)
                    괄호내용 = 괄호내용.Replace(StringTable.StringTable.GetString(402322), "")
                    괄호내용 = 괄호내용.Replace(StringTable.StringTable.GetString(402328), "")
                End If
            End If
            ' Unless OptionCheck1 is checked, the bracket content is put in front of the detail
            ' address.
            If Not OptionCheck1.Checked Then
                DetailAddress = 괄호내용 & StringTable.StringTable.GetString(402334) & DetailAddress
            End If
            MatchStatus = 2
        End If
    End Sub

    ''' <summary>
    ''' Scans product-grid rows for a dong name in S_비교문자 and stops at the first row that matches,
    ''' writing DongName, ApartmentName, ExtraNote and DestinationAddress.
    ''' </summary>
    Public Sub POS_동명_1가1번지를_동이름으로_원본변경(S_비교문자 As String, ByRef S_1동존재 As String, ByRef S_해당동 As String)
        Dim 위치, loc_단계, h As Integer
        Dim 동명, 원본, 찾은단어 As String
        Dim 아파트여부 As Integer
        Dim 다른단어 As String
        Dim 구분위치 As Integer
        Dim 앞부분 As String

        ' Runs only when the customer combo box has items and the comparison text is not blank,
        ' though the rows scanned come from the product grid.
        If GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim.Length > 0 Then
            For h = 0 To GetProductGrid().RowCount - 1
                원본 = GetProductGrid().Rows(h).Cells(0).Value.ToString.Trim
                동명 = 원본.Replace(StringTable.StringTable.GetString(402340), "").Trim
                loc_단계 = 0
                If 동명.IndexOf(StringTable.StringTable.GetString(402346)) >= 0 Then
                    동명 = 동명.Replace(StringTable.StringTable.GetString(402352), "").Trim
                    동명 = 동명.Replace(StringTable.StringTable.GetString(402358), "").Trim
                End If
                ' One specific row value maps to a fixed dong name.
                If 원본 = StringTable.StringTable.GetString(402364) Then 동명 = StringTable.StringTable.GetString(402378)
                ' A wrapped form of the row text in the comparison string is collapsed to the bare
                ' row text.
                S_비교문자 = S_비교문자.Replace(StringTable.StringTable.GetString(402392) & 원본 & StringTable.StringTable.GetString(402398), 원본)
                위치 = -1
                위치 = S_비교문자.IndexOf(동명)
                If 위치 >= 0 Then
                Else
                    찾은단어 = ""
                    ' When the dong is not found directly, a variant word is searched; if found,
                    ' it is removed from the comparison text and replaced by the dong name in
                    ' ExtraNote, and the position is forced to 0.
                    POS_1동2동_1가2가_검색하기(S_비교문자, S_1동존재, 동명, 찾은단어)
                    If Not (찾은단어 = "") Then
                        위치 = 0
                        S_비교문자 = S_비교문자.Replace(찾은단어, "").Trim
                        ExtraNote = ExtraNote.Replace(찾은단어, 동명).Trim
                    End If
                End If

                If 위치 >= 0 Then
                    DongName = 동명
                    다른단어 = ""
                    ' A second variant search; if it finds a word, that word is removed and
                    ' ExtraNote takes the cleaned comparison text.
                    POS_1동2동_1가2가_검색하기(S_비교문자, S_1동존재, 동명, 다른단어)
                    If DongName.Trim = "" Then DongName = 동명
                    If Not (다른단어 = "") Then
                        S_비교문자 = S_비교문자.Replace(다른단어, "").Trim
                        ' The appended string makes Mid return a character even for empty text; if
                        ' the first character matches, a string is appended and that character is
                        ' dropped.
                        If Mid(S_비교문자 & StringTable.StringTable.GetString(402404), 1, 1) = StringTable.StringTable.GetString(402412) Then
                            S_비교문자 &= StringTable.StringTable.GetString(402418)
                            S_비교문자 = Mid(S_비교문자, 2, S_비교문자.Length - 1).Trim
                        End If
                        DongName = 동명
                        ExtraNote = S_비교문자
                    End If
                    아파트여부 = 0
                    목적지에_번지가아닌_아파트동이름이포함되어있는가예1아니요0(S_비교문자, 동명, 아파트여부)
                    If 아파트여부 = 0 Then
                        ApartmentName = ""
                    Else
                        ' Takes from 1-based position dong-length to the end: with a dong of
                        ' length 3 and text of length 10, Mid(text, 3, 8) gives characters 3 to
                        ' 10.
                        ApartmentName = Mid(S_비교문자, 동명.Length, S_비교문자.Length - (동명.Length - 1))
                    End If
                    ' ApartmentName is cleared above when no apartment is found, so it is empty
                    ' here in that case.
                    ExtraNote = DongName & StringTable.StringTable.GetString(402428) & ApartmentName
                    RemainderAddress = ApartmentName
                    DestinationAddress = ExtraNote
                    Exit Sub
                End If

                구분위치 = S_비교문자.IndexOf(StringTable.StringTable.GetString(402434))
                ' If a separator appears after index 1 and the text before it starts the dong
                ' name, the rest of the text becomes the apartment name.
                If 구분위치 > 1 Then
                    앞부분 = Mid(S_비교문자, 1, 구분위치)
                    If 동명.IndexOf(앞부분) = 0 Then
                        DongName = 동명
                        ApartmentName = S_비교문자.Replace(앞부분, "").Trim
                        ExtraNote = DongName & StringTable.StringTable.GetString(402440) & ApartmentName
                        DestinationAddress = ExtraNote
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the server ids and last result in one message box, then the connection status in a
    ''' second.
    ''' </summary>
    Private Sub ShowSystemInfo(sender As Object, e As EventArgs)
        MsgBox(Monitoring.SessionState.ServerId & StringTable.StringTable.GetString(402446) & Monitoring.SessionState.ForwardingServerId & StringTable.StringTable.GetString(402462) & Monitoring.SessionState.LastResult & StringTable.StringTable.GetString(402478))
        MsgBox(Monitoring.SessionState.ConnectionManager.CheckStatus())
    End Sub

    ''' <summary>
    ''' Computes distance, shows the destination route on the browser or map and prepares the input
    ''' box for extra address text.
    ''' </summary>
    Public Sub 목적지위도경도_GPS_좌표를_가지고_위치표시하기()

        AddressParsed = False

        ' IsConnected and both order numbers are cleared only while the distance is computed; the
        ' connection flag is then restored.
        Dim m_bolIsConnected As Boolean = Monitoring.SessionState.IsConnected
        Monitoring.SessionState.IsConnected = False
        Monitoring.SessionState.OrderNumber = 0
        Monitoring.SessionState.LinkedOrderNumber = 0
        TryCalculateDistance(AddressParsed)
        Monitoring.SessionState.IsConnected = m_bolIsConnected
        ' Val turns the distance text into a number, so text with no leading digits gives 0.
        Monitoring.SessionState.OrderNumber = CLng(Val(DistanceText))

        IsDestinationMode = True

        목적지표시_일경우_필요한_버턴초기화()

        ' And binds tighter than Or, so this reads as (UseBrowserMap with MapType 0) or (MapType 2
        ' with IsMapMode); the same holds below.
        If (Monitoring.SessionState.UseBrowserMap And Monitoring.SessionState.MapType = 0) Or (Monitoring.SessionState.MapType = 2) And IsMapMode Then
            PreviewBrowser.Visible = False
        Else
            wwwmap지도위치정하기(0)
            PreviewBrowser.Visible = True
            GetHeaderPanel3().Visible = False
        End If

        If Monitoring.SessionState.Index = 1 Then
            해당상점예외지역_전체그리기()
        End If

        ' For index 1, MapY goes to PendingAddressDetail and MapX to PendingAddressName.
        If Monitoring.SessionState.Index = 1 Then
            PendingAddressDetail = MapY
            PendingAddressName = MapX
        End If


        지도검색결과_요금_표시하기_20170413()

        If (Monitoring.SessionState.UseBrowserMap And Monitoring.SessionState.MapType = 0) Or (Monitoring.SessionState.MapType = 2) And IsMapMode Then
            ' The fare shown is the order fare plus ExtraFee.
            MapHelper.OrderSubmitter.ShowRoute(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
        Else
            MapHelper.OrderSubmitter.ShowRoute(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)
        End If

        ' With no linked order on the initial screen, the initial button is pressed in code;
        ' otherwise the input box is prepared.
        If Monitoring.SessionState.LinkedOrderNumber = 0 And Monitoring.SessionState.IsInitialScreen Then
            초기화면버턴누른효과(0, 1)
        Else

            If Monitoring.SessionState.InputMode = 1 Then
                추가내용_입력창_열리기()
                InputTextBox.Focus()
            End If

            If IsAddressEditing Then

                InputTextBox.Text = Address2.Trim

                Dim strTmp = "" & GetAddressTextBox().Text.Trim
                Dim strNewValue = "" & InputTextBox.Text.Trim

                ' When the input differs from the address box and is longer, the box text is
                ' removed from it, both as it is and with a given string taken out, and then a
                ' leading match is removed; any error there is ignored.
                If strNewValue = strTmp Then
                Else
                    Dim IaM As Boolean
                    Try

                        If strNewValue.Length > strTmp.Length Then
                            strNewValue = strNewValue.Replace(strTmp.Trim, "")
                            Dim strTmp111 = strTmp.Replace(StringTable.StringTable.GetString(402488), "")
                            strNewValue = strNewValue.Replace(strTmp111.Trim, "")
                            strNewValue = CStr(앞부분일치제거_20170703(strTmp, strNewValue))
                        End If
                    Catch ex As Exception

                    End Try

                    Address2 = strNewValue.Trim
                    InputTextBox.Text = strNewValue.Trim
                    Dim m As Integer = -1
                    Dim strDong = GetCustomerComboBox().Text.Replace(StringTable.StringTable.GetString(402494), "").Trim

                    ' If the input starts with the combo-box dong, that prefix is cut off: a
                    ' 3-character dong leaves Substring(3). An empty dong also matches at 0 and
                    ' leaves the text unchanged.
                    IaM = Address2.IndexOf(strDong) = 0
                    If IaM Then
                        Address2 = Address2.Substring(strDong.Length).Trim
                    End If

                    InputTextBox.Text = Address2.Trim
                    Application.DoEvents()

                End If
            End If

            IsInputDone = True
            GetTotalLabel3().Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A right-click with a hint pending focuses the box, picks the hint text by the combo-box
    ''' value, hides the consonant panel and saves the search text; every other click only clears
    ''' the flag.
    ''' </summary>
    Private Sub OnSearchBoxMouseUp(sender As Object, e As MouseEventArgs) Handles AddressTextBox.MouseUp
        If e.Button = MouseButtons.Right Then
            If IsHintPending Then
                GetAddressTextBox().Focus()
                If GetCustomerComboBox().Text = StringTable.StringTable.GetString(402500) Then
                    GetAddressTextBox().HintDetails.HintText = StringTable.StringTable.GetString(402512)
                Else
                    GetAddressTextBox().HintDetails.HintText = StringTable.StringTable.GetString(402538)
                End If
                ConsonantSearchPanel.Visible = False
                IsHintPending = False
                _searchText = GetAddressTextBox().Text
            Else
                IsHintPending = False
            End If
        Else
            IsHintPending = False
        End If
    End Sub

    Private Sub HandleResultGridCellClick(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Each payment menu handler passes its own code, here 1, to the payment-change routine; the
    ''' handlers below pass 0 and 4 to 9.
    ''' </summary>
    Private Sub OnPayment1Clicked(sender As Object, e As EventArgs) Handles MenuItem7.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(1)
    End Sub

    Private Sub OnPayment0Clicked(sender As Object, e As EventArgs) Handles MenuItem6.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(0)
    End Sub

    Private Sub OnPayment4Clicked(sender As Object, e As EventArgs) Handles MenuItem4.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(4)
    End Sub

    Private Sub OnPayment5Clicked(sender As Object, e As EventArgs) Handles Mnu_Payment5.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(5)
    End Sub

    Private Sub OnPayment6Clicked(sender As Object, e As EventArgs) Handles Mnu_Payment6.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(6)
    End Sub

    Private Sub OnPayment7Clicked(sender As Object, e As EventArgs) Handles Mnu_Payment7.Click
        현금을_카드로_카드를현금으로_변경하기_20170816(7)
    End Sub

    ''' <summary>
    ''' This handler and the next have no Handles clause, so they run only if attached elsewhere.
    ''' </summary>
    Private Sub OnPayment8Clicked(sender As Object, e As EventArgs)
        현금을_카드로_카드를현금으로_변경하기_20170816(8)
    End Sub

    Private Sub OnPayment9Clicked(sender As Object, e As EventArgs)
        현금을_카드로_카드를현금으로_변경하기_20170816(9)
    End Sub

    Private Sub HandleGridCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub HandleGridCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

End Class
End Namespace
