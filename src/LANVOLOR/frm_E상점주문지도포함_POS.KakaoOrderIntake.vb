' Handles events on an order-taking POS form: switching sub-tabs, phone entry, map and grid
' clicks, intake of a Kakao order, and the printer port lists. Much of the state lives in shared
' fields such as Monitoring.SessionState and the form's address and coordinate fields, and these
' methods read and write it in turn. The Kakao intake fills MapXCache, EndCoordinate, RoadAddress
' and BuildingAddress first, then calls the address cleanup that reads them, and then saves the
' order slip. The printer setup fills one of two combo boxes with either the printer list or
' serial ports.
Option Strict Off
Option Explicit On

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
	Inherits Form

	Dim IsAddressFixed As Boolean
	''' <summary>
	''' Its items are listed when USB mode is chosen in printer setup. It must be assigned before
	''' that call, because .Length is read on it.
	''' </summary>
	Dim _printerList() As String
	''' <summary>
	''' The Kakao intake sets this to the address text after the "(보정됨)" marker is removed.
	''' </summary>
	Dim _savedExtraNote As String
	Dim _kakaoOrderSource As String
	''' <summary>
	''' This first holds the raw Kakao order kind. The intake then replaces it with a status label.
	''' </summary>
	Dim _mapDetail As String
	''' <summary>
	''' The intake sets this to a team label chosen from the Kakao order kind.
	''' </summary>
	Dim _buildingNumber As String
	''' <summary>
	''' The add-new handler sets this to 1, and the show-extra-info and edit-phone handlers set it
	''' to 2, each before opening the extra-content window.
	''' </summary>
	Dim _extraInputMode As Integer
	Dim _kakaoBuildingName As String

	Private Sub OnSelectionIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SubTabs.SelectedIndexChanged
		ConsonantSearchPanel.Visible = False
		GetSearchHintBox().HintDetails.HintText = ""

		' When _isHandled is set, one tab change is absorbed. The flag is cleared and the
		' tab-specific resets are skipped, though the search panel and hint were already cleared
		' above.
		If _isHandled = True Then
			_isHandled = False
			Exit Sub
		End If

		GetProductPanel().Visible = False

		Select Case SubTabs.SelectedIndex

			' On the first tab, the fare and fixed-address flag are reset. The button effect is
			' skipped once when the change came from a direct phone search.
			Case 0
				_orderFare = 0
				IsAddressFixed = False
				SearchByPhoneRequested = False

				If _isDirectPhoneSearch Then
					_isDirectPhoneSearch = False
				Else
					Call 초기화면버턴누른효과(0, 1)
				End If

				' The caller phone is kept only while an address is being edited.
				If Not IsAddressEditing Then
					Monitoring.SessionState.CallerPhone = ""
				End If

				_phoneInputMode = 0

			' On the second tab, the phone and input boxes are cleared and the received-call list
			' is reloaded, with focus returned to the phone input.
			Case 1
				GetItemPanel().Visible = False
				GetButtonPanel5().Visible = False

				InputTextBox.Text = ""
				GetFaxPhoneBox().Text = ""
				p_요금제_추가입력_전화번호입력창_초기화_20180525()

				Monitoring.SessionState.CallerPhone = ""
				_phoneInputMode = 0
				GetPhoneInput().Text = ""
				GetListPanel().Visible = False

				GetDateBox().Text = Format(Now, "yyyy-MM-dd")
				' Today's date: the call list read takes the day after it as its upper bound.
				ZipCodeBox.Text = Format(Now, "yyyy-MM-dd")

				고객관리_수신전화_내역읽기()
				GetPhoneInput().Focus()


		End Select

	End Sub
	''' <summary>
	''' Clears the map and amount labels, warns that the location is outside the delivery area, and
	''' restores the default cursor.
	''' </summary>
	Public Sub 배달가능동이아닙니다표시_20180525()

		GetMapLabel().Text = ""
		AmountLabel.Text = ""

		MsgBox("해당위치는 배달하지 않는 지역입니다.", vbCritical, "지역제한")

		GetTotalLabel3().Visible = False
		Cursor = Cursors.Default
	End Sub

	Private Sub OnGridCellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemGrid3.CellDoubleClick
		' Header cells report index -1, so double-clicks on them are ignored.
		If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub


		' And binds tighter than Or, so this exits when the map is enabled with MapType 0, or
		' whenever MapType is 2. For example, IsMapEnabled False with MapType 2 still exits.
		If Monitoring.SessionState.IsMapEnabled And Monitoring.SessionState.MapType = 0 Or Monitoring.SessionState.MapType = 2 Then Exit Sub


		Dim Idx As Integer = e.RowIndex
		' The row index is passed to the POS handler only in dong-select mode with a nonblank
		' search hint, and that path also clears the mode flag. Every other case uses the generic
		' handler.
		If Monitoring.SessionState.IsPosDongSelect Then
			If GetSearchHintBox().Text = "" Then
				DbG동선택후_지명_더블클릭선택()
			Else
				Monitoring.SessionState.IsPosDongSelect = False
				POS_DbG동선택후_지명_더블클릭선택_20170920(Idx)
			End If

		Else
			DbG동선택후_지명_더블클릭선택()
		End If

	End Sub

	Private Sub OnUnusedEventOne(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub OnAddNewClick(ByVal sender As Object, ByVal e As EventArgs)
		_extraInputMode = 1

		추가내용_입력창_열리기()

	End Sub

	Private Sub OnShowExtraInfoClick(ByVal sender As Object, ByVal e As EventArgs)
		_extraInputMode = 2


		추가내용_입력창_열리기()

	End Sub

	Private Sub OnEditPhoneClick(ByVal sender As Object, ByVal e As EventArgs)
		_extraInputMode = 2

		추가내용_입력창_열리기()

	End Sub

	''' <summary>
	''' Toggles ContentPanel2 against the fax phone box and the note label, so only one side is
	''' shown after each click.
	''' </summary>
	Private Sub OnToggleFieldsClick(ByVal sender As Object, ByVal e As EventArgs)

		If ContentPanel2.Visible = False Then
			ContentPanel2.Visible = True
			GetFaxPhoneBox().Visible = False
			GetNoteLabel().Visible = False
		Else
			ContentPanel2.Visible = False
			GetFaxPhoneBox().Visible = True
			GetNoteLabel().Visible = True
		End If

	End Sub

	Private Sub OnPhoneInputLeave(ByVal sender As Object, ByVal e As EventArgs) Handles FaxPhoneBox.Leave

		' A blank box is never validated.
		If GetFaxPhoneBox().Text.Trim = "" Then Exit Sub

		If 전화번호_글자수_오류확인(GetFaxPhoneBox().Text) = False Then
			_invalidPhoneAttempts += 1

			' The first invalid leave pulls focus back; the second in a row lets focus go and
			' resets the counter. In both cases the panel step below is skipped.
			If _invalidPhoneAttempts > 1 Then
				_invalidPhoneAttempts = 0
				Exit Sub
			End If


			GetFaxPhoneBox().Focus()
			Exit Sub
		End If

		' On the default screen, a valid number becomes the caller phone and caption, and the form
		' switches to the panel the same way the toggle does. DoEvents lets the change paint at
		' once.
		If IsDefaultScreen Then
			If GetFaxPhoneBox().Text <> "" Then

				Monitoring.SessionState.CallerPhone = GetFaxPhoneBox().Text
				GetCaptionLabel().Text = Monitoring.SessionState.CallerPhone

				ContentPanel2.Visible = True
				GetFaxPhoneBox().Visible = False
				GetNoteLabel().Visible = False

				Call Application.DoEvents()
			End If

		End If


	End Sub

	Public Sub 상세_p상세위치_버턴_모음_닫기_20171205()
		' Grouped by precedence, this reads (map enabled And MapType 0) Or (MapType 2 And product
		' panel visible).
		If Monitoring.SessionState.IsMapEnabled And Monitoring.SessionState.MapType = 0 Or Monitoring.SessionState.MapType = 2 And GetProductPanel().Visible = True Then
			GetItemGrid3().Visible = True
			GetItemGrid3().BringToFront()
			GetItemPanel().Visible = False
			GetButtonPanel5().Visible = False

			Call Application.DoEvents()
		ElseIf Not PreviewBrowser.Visible Then

			' The browser is shown for ViewMode 1 or finished input. Otherwise a RetryCount of 0
			' brings the lines grid forward, and any other value locates the destination by GPS
			' coordinates.
			If Monitoring.SessionState.ViewMode = 1 Then
				PreviewBrowser.Visible = True
			Else
				If IsInputDone Then
					PreviewBrowser.Visible = True
				Else
					If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then

						Call GetLinesGrid().BringToFront()
						GetItemGrid3().Visible = False
					Else
						Call 목적지위도경도_GPS_좌표를_가지고_위치표시하기()
					End If

				End If

			End If

		End If


		' The item and button panels are hidden whichever branch ran.
		GetItemPanel().Visible = False
		GetButtonPanel5().Visible = False

		Call Application.DoEvents()
		If FooterPanel.Visible = True Then Exit Sub


	End Sub

	Public Sub 고객관리_선택시_전화번호자동으로_보이기_메세지()
		' A panel taller than 100 places ContentPanel2 at top 77; otherwise it goes at top 62.
		If Monitoring.SessionState.PanelHeight > 100 Then
			ContentPanel2.Top = 77
			ContentPanel2.Left = 1
		Else
			ContentPanel2.Top = 62
			ContentPanel2.Left = 1

		End If

		If Mode = 1 Then
			ContentPanel2.Visible = True
		Else
			QuantityInput.Text = "포스 시작하기버턴 클릭시 전화번호가 자동적으로 보입니다."
		End If
	End Sub

	Private Sub OnLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Public Sub 전표_검색조건_변경_초기화하기_20230825()
		' Errors are ignored from here on, so a failure to open or write the file leaves the
		' checkboxes cleared with nothing reported.
		On Error Resume Next

		GetOrderSortCheck1().Checked = False
		GetOrderSortCheck2().Checked = False

		GetOrderSortCheck3().Checked = False
		GetOrderSortCheck4().Checked = False
		GetOrderSortCheck5().Checked = False

		' Writes the five now-False checkbox states in order 1 to 5 to file number 1, overwriting
		' the file.
		FileOpen(1, System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "ORDER_SUNSE변경.dat", OpenMode.Output)

		Write(1, GetOrderSortCheck1().Checked)
		Write(1, GetOrderSortCheck2().Checked)

		Write(1, GetOrderSortCheck3().Checked)
		Write(1, GetOrderSortCheck4().Checked)
		Write(1, GetOrderSortCheck5().Checked)

		FileClose(1)
	End Sub

	Private Sub OnUnusedEventThree(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Private Sub OnUnusedEventFour(ByVal sender As Object, ByVal e As EventArgs)

	End Sub

	Public Sub 카카오_주문접수_20180726()


		_kakaoOrderSource = App.Reporting.ReportUtilities.KakaoOrderSource

		' A nonblank Kakao slip number is preferred; otherwise the customer name is used as the
		' slip candidate.
		If App.Reporting.ReportUtilities.KakaoSlipNumber.Trim <> "" Then
			_orderSlipNo = App.Reporting.ReportUtilities.KakaoSlipNumber.Trim
		Else
			_orderSlipNo = App.Reporting.ReportUtilities.CustomerName
		End If

		' The road address is preferred, and the lot address is the fallback.
		If App.Reporting.ReportUtilities.KakaoRoadAddress.Trim <> "" Then
			ExtraNote = App.Reporting.ReportUtilities.KakaoRoadAddress
		Else
			ExtraNote = App.Reporting.ReportUtilities.KakaoLotAddress
		End If

		RawPhoneNumber = App.Reporting.ReportUtilities.ProductName

		_mapDetail = App.Reporting.ReportUtilities.KakaoOrderKind

		ExtraNote = ExtraNote.Replace("(보정됨)", "").Trim
		_savedExtraNote = ExtraNote


		' A slip is kept only if it is longer than 8 characters and starts with "2". For example,
		' "20180726001" is kept, while "1234567890" and "2018" become blank.
		If _orderSlipNo.Length > 8 Then
			If Mid(_orderSlipNo, 1, 1) = "2" Then
			Else
				_orderSlipNo = ""
			End If
		Else
			_orderSlipNo = ""
		End If

		' Nothing is imported when both the slip and the address are empty.
		If _orderSlipNo = "" And ExtraNote = "" Then Exit Sub

		_kakaoBuildingName = ""
		RemainderAddress = ""

		' The coordinates and addresses must be set before the cleanup call, which reads these
		' fields.
		MapXCache = App.Reporting.ReportUtilities.KakaoCoordinateX
		EndCoordinate = App.Reporting.ReportUtilities.KakaoCoordinateY
		DongName = ""
		DetailAddress = ""

		Monitoring.SessionState.LastResult = ""

		RoadAddress = App.Reporting.ReportUtilities.KakaoRoadAddress
		BuildingAddress = App.Reporting.ReportUtilities.KakaoLotAddress

		Call 카카오_주소정리_하기()
		' The cleanup's result is overwritten here with the import path joined to the customer
		' code.
		DetailAddress = App.Reporting.ReportUtilities.ImportPath & App.Reporting.ReportUtilities.CustomerCode


		Monitoring.SessionState.LastResult = "【 매장 배달상점전화번호 : " & CType(App.Reporting.ReportUtilities.KakaoStorePhone, String) & " 】"

		' A kind of "배달미정" maps to status 접수완료, while any unlisted kind maps to status 배달미정. Both
		' go to 상담팀.
		Select Case App.Reporting.ReportUtilities.KakaoOrderKind
			Case "주문"
				_mapDetail = "주문완료"
				_buildingNumber = "가구팀"

			Case "선물"
				_mapDetail = "선물완료"
				_buildingNumber = "선물팀"

			Case "배달미정"
				_mapDetail = "접수완료"
				_buildingNumber = "상담팀"

			Case Else
				_mapDetail = "배달미정"
				_buildingNumber = "상담팀"
		End Select

		Call POS_Serial_해당내용을_고객관리주문전표에저장하기_170908()

	End Sub

	Public Sub 카카오_주소정리_하기()
		Dim Nom_Do As String = ""
		Dim 두번째_동명 As String = ""

		On Error Resume Next

		Dim tempAddress As String
		Dim tempDong As String

		tempAddress = ""
		tempDong = ""
		Dim 좌표확인_카운트 As Integer = 0

		'목적지_주소를_검색
		Dim startCoord = MapXCache
		Dim endCoord = EndCoordinate
		Dim searchRoad = ""
		Dim searchJibun = ""
		Dim resultCount = 0

		' Cleanup runs only when both coordinates are nonblank. Otherwise the addresses stay as
		' the intake set them.
		If startCoord <> "" And endCoord <> "" Then
			' 좌표가 맞으면.....

			MapXCache = CStr(MAPCoordinate520(startCoord))
			EndCoordinate = CStr(MAPCoordinate520(endCoord))

			Dim dongResult, positionType As String
			' If the converted X does not start with "127", X and Y are exchanged. For example, X
			' "37…" and Y "127…" end up swapped.
			If MapXCache.Substring(0, 3) <> "127" Then
				Dim swapTemp = EndCoordinate
				EndCoordinate = MapXCache
				MapXCache = swapTemp
			End If

			AddressParsed = True
			positionType = "출발지"
			dongResult = ""
			POS_동명_기존_등록된_동명존재여부_확인(BuildingAddress.Trim, positionType, dongResult, 0)


			' DongName is read right after the lookup above.
			If DongName <> "" Then
				' IndexOf is zero-based, so Mid(…, 1, dongLoc) takes exactly the text before the
				' dong. For "서울시 강남구 역삼동 123" with DongName "역삼동", the prefix "서울시 강남구" is
				' removed, giving "역삼동 123," followed by BuildingDetail. The same prefix is
				' removed from the road address.
				Dim dongLoc As Integer = BuildingAddress.IndexOf(DongName)
				If dongLoc >= 0 Then

					Dim 자르고남은도로명 As String
					Dim 동명 = Mid(BuildingAddress, 1, dongLoc).Trim
					자르고남은도로명 = If(동명 = "", BuildingAddress.Trim, BuildingAddress.Replace(동명, "").Trim)

					Dim 도로명주소추가명 = If(동명 = "", RoadAddress.Trim, RoadAddress.Replace(동명, "").Trim)

					BuildingAddress = 자르고남은도로명 & "," & Monitoring.SessionState.BuildingDetail
					RoadAddress = 도로명주소추가명 & "," & Monitoring.SessionState.BuildingDetail
				End If

			Else

				If 좌표확인_카운트 = 2 Then
					MatchStatus = 0
					ExtraNote = _savedExtraNote
				End If

			End If

		Else
			' 좌표 없음

		End If
	End Sub

	Private Sub OnPaintPanel(ByVal sender As Object, ByVal e As PaintEventArgs)

	End Sub

	Private Sub OnPaintOverlay(ByVal sender As Object, ByVal e As PaintEventArgs)

	End Sub

	''' <summary>
	''' A setting value of 2 targets the category combo and the amount label, and any other value
	''' targets the payment combo and TotalLabel4. A port value of 1 lists the printers under
	''' "BIXOLON"; any other value lists serial ports.
	''' </summary>
	Public Sub 프린트포트_프린트종류_선택설정하기_20160818(ByVal I_프린트설정1_2 As Integer, ByVal I_포트_0_USB프린트_1 As Integer)

		If I_프린트설정1_2 = 2 Then
			If I_포트_0_USB프린트_1 = 1 Then
				GetCategoryComboBox().Items.Clear()
				GetAmountLabel().Text = "BIXOLON"
				For i As Integer = 0 To _printerList.Length - 1
					GetCategoryComboBox().Items.Add(_printerList(i))
				Next

			Else
				GetAmountLabel().Text = "시리얼"
				GetCategoryComboBox().Items.Clear()
				' The placeholder sits at index 0, so COMn lands at index n.
				GetCategoryComboBox().Items.Add("포트 선택하세요")
				GetCategoryComboBox().Items.Add("COM1")
				GetCategoryComboBox().Items.Add("COM2")
				GetCategoryComboBox().Items.Add("COM3")
				GetCategoryComboBox().Items.Add("COM4")
				GetCategoryComboBox().Items.Add("COM5")
				GetCategoryComboBox().Items.Add("COM6")
				GetCategoryComboBox().Items.Add("COM7")

			End If
		Else

			If I_포트_0_USB프린트_1 = 1 Then
				GetPaymentComboBox().Items.Clear()
				GetTotalLabel4().Text = "BIXOLON"
				For i As Integer = 0 To _printerList.Length - 1
					GetPaymentComboBox().Items.Add(_printerList(i))
				Next

			Else
				GetTotalLabel4().Text = "시리얼"
				GetPaymentComboBox().Items.Clear()
				GetPaymentComboBox().Items.Add("포트 선택하세요")
				GetPaymentComboBox().Items.Add("COM1")
				GetPaymentComboBox().Items.Add("COM2")
				GetPaymentComboBox().Items.Add("COM3")
				GetPaymentComboBox().Items.Add("COM4")
				GetPaymentComboBox().Items.Add("COM5")
				GetPaymentComboBox().Items.Add("COM6")
				GetPaymentComboBox().Items.Add("COM7")
			End If
		End If

	End Sub

	Private Sub OnPrinterPortTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RegionComboBox.TextChanged
		' Nothing is rebuilt when the text equals the last recorded region text.
		If GetRegionComboBox().Text = Monitoring.SessionState.LastRegionText Then Exit Sub


		' Only "USB주방" selects the printer list, and every other text selects serial ports. Both
		' go to setting 2, followed by the settings check.
		If GetRegionComboBox().Text = "USB주방" Then
			프린트포트_프린트종류_선택설정하기_20160818(2, 1)
		Else
			프린트포트_프린트종류_선택설정하기_20160818(2, 0)
		End If

		프린트설정확인()
	End Sub

End Class
End Namespace
