' Rewrites one address into a district-qualified form, looks up its two region parts, and writes
' the results into module-level fields: FirstPart, ExtraInfo, DetailText, LastSearch,
' FormattedAddress and CurrentAddress. Each comma-separated entry of the session Category is tried
' in turn as the leading dong. The first entry whose lookup yields both parts wins and ends the
' call. When the lookup fails, BestMatch picks a text substitution and a retry. CurrentAddress is
' read by those substitutions and rewritten at the end, so each call depends on the output of the
' one before.
Namespace AddressLookup
Partial Module AddressFormatter
	
	''' <summary>
	''' Mode 1 builds the candidate from district and detail. Mode 2 never prefixes the district,
	''' and only mode 2 calls ParseDongSegment and ParseCommand.
	''' </summary>
	Public Sub ConvertAddress(ByVal mode As Integer, ByVal district As String, ByVal detail As String, ByVal address As String)
		Dim dongName As String
		Dim tdj_old As String
		Dim tdj_new As String
		Dim 변경후_주소 As String
		Dim 변경전_동 As String
		Dim categoryParts() As String
		Dim ii As Integer
		
		Dim s_시도 As String
		Dim s_시군구 As String
		Dim s_동 As String
		Dim categoryName As String
		Dim swap As String
		Dim ss5 As String
		Dim cleanDetail As String
		Dim cleanInput As String
		Dim ss8 As String
		
		s_시도 = ""
		s_시군구 = ""
		변경후_주소 = ""
		변경전_동 = ""
		
		' A failing statement is skipped and execution continues, so a failed lookup leaves the
		' fields cleared just below.
		On Error Resume Next
		
		ss8 = ""
		tdj_new = ""
		DetailText = ""
		LastSearch = ""
		ExtraInfo = ""
		FirstPart = ""
		
		
		' Keeps InputText before any rewriting; mode 1 later trims this copy so it starts at
		' BestMatch.
		tdj_old = InputText
				
		' Removing spaces lets district compare exactly against the fixed names below, so "하남 시"
		' matches "하남시".
		district = district.Replace(" ", "")
		
		변경후_주소 = Trim(Monitoring.SessionState.Category)
		' An empty Category still splits into one empty element, so the loop runs once with no
		' leading dong.
		categoryParts = 변경후_주소.Split(",")
		ii = categoryParts.Length
		
		
		' detail falls back to address; if both are blank the method returns with the output
		' fields already cleared.
		If detail = "" Then
			If address.Trim = "" Then
				Exit Sub
			End If
			
			detail = address
		End If
		
		For i1 = 1 To ii
			변경전_동 = categoryParts(i1 - 1)
			
			dongName = ""
			' A non-empty value found for the district in the exception grid replaces the category
			' entry as the leading dong.
			Call GeoService.TextHelpers.FindRowValue(LANVOLOR.frm_E상점주문지도포함_POS.GD_DBG_예외지역설정동, district, dongName)
			If dongName = "" Then
			Else
				변경전_동 = dongName
			End If
			
			' In mode 1 the address text is cut from the district-plus-detail string: district
			' "A", detail "B C" and address "C" give the entry followed by " A B".
			If mode = 1 Then
				
				If district = "하남시" Or district = "성남시" Then
					categoryName = ""
					Call AddressFormatter.ResolveCategory(categoryName, address, district)
					tdj_new = categoryName & " " & detail
				Else
					tdj_new = district & " " & detail
				End If
				
				변경후_주소 = 변경전_동 & " " & Replace(tdj_new, address, "").Trim
				
			Else
				
				If district <> "" Then
					If district = "전체" Then
						tdj_new = address
					Else
						tdj_new = address.Replace(district, "")
					End If
				Else
					
				End If
				
				
				If 변경전_동 <> "" Then
					변경후_주소 = 변경전_동 & " " & address.Replace(변경전_동, "").Trim
				Else
					변경후_주소 = (변경전_동 & " " & address).Trim
				End If
				
				' IndexOf of an empty district returns 0, so an empty district is never prefixed;
				' when it is prefixed, no space is added.
				If 변경후_주소.IndexOf(district) < 0 And mode <> 2 Then
					변경후_주소 = district & 변경후_주소
				End If
				
			End If
			
			s_시도 = ""
			s_시군구 = ""
			s_동 = ""
			
			' Both parts were just reset, so the Else branch runs on every pass.
			If s_시도 <> "" And s_시군구 <> "" Then
				
				
			Else
				
				
				If mode = 1 Then
					
					If 변경전_동.Trim <> "" Then
						
						' For an entry containing "기타지역", address gets one leading "[신주소 제외]" with
						' every "[" removed from the rest; only address changes, not the candidate
						' that is looked up.
						If 변경전_동.IndexOf("기타지역") >= 0 Then
							
							If address.Trim <> "" Then
								
								address = address.Replace("[신주소 제외]", "")
								
								If address.Trim <> "" Then
									address = address.Replace("[", "")
								End If
								
								address = "[신주소 제외]" & address
								
							End If
							
						End If
						
					End If
					
					Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, 변경후_주소, 0)
					
					
				Else
					
					Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, 변경후_주소, 0)
					
				End If
				
			End If
			
			' For known BestMatch values the candidate is edited and looked up again; in mode 1 a
			' further retry on address replaces the candidate when it succeeds.
			If s_시도 = "" And s_시군구 = "" Then
				
				Select Case BestMatch
					
					Case "죽동"
						
						변경후_주소 = 변경후_주소.Replace("중부지구", "충주지구")
						Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, 변경후_주소, 0)
						
						If s_시도 <> "" And s_시군구 <> "" Then
							
						Else
							If mode = 1 Then
								address = address.Replace("중부지구", "충주지구")
								Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, address, 0)
								If s_시도 <> "" And s_시군구 <> "" Then
									변경후_주소 = address
								End If
							End If
							
						End If
						
					' These values are replaced with CurrentAddress, the text stored by the
					' previous successful call.
					Case "서초구", "해운대구", "계양구", "정자동", "파주지사", "마전지사"
						
						변경후_주소 = 변경후_주소.Replace(BestMatch, CurrentAddress)
						Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, 변경후_주소, 0)
						If s_시도 <> "" And s_시군구 <> "" Then
							
						Else
							If mode = 1 Then
								address = address.Replace(BestMatch, CurrentAddress)
								Call DataAccess.SettingsLoader.ParseLookupResult(s_시도, s_시군구, address, 0)
								If s_시도 <> "" And s_시군구 <> "" Then
									변경후_주소 = address
								End If
							End If
							
						End If
						
					Case Else
						
				End Select
				
			End If
			
			
			
			
			If s_시도 <> "" And s_시군구 <> "" Then
				FirstPart = ApplicationExit.ValueConverter.Normalize(s_시도)
				ExtraInfo = ApplicationExit.ValueConverter.Normalize(s_시군구)
				
				' The parts are swapped unless the first starts with "강원특".
				If FirstPart.Substring(0, 3) <> "강원특" Then
					swap = ExtraInfo
					ExtraInfo = FirstPart
					FirstPart = swap
				End If
				
				dongName = ""
				
				' Cleared before TryGetDong, so only text set during this call is stripped further
				' down.
				Monitoring.SessionState.ExcludedText = ""
				Select Case Monitoring.SessionState.Title
					
					Case "진천면", "연수3동", "오정면", "남한산성면"
						
						If AddressService.AddressBuilder.TryGetDong(변경후_주소, AddressService.AddressBuilder.LookupMode.Dong, dongName, ss8) Then
							
							If dongName = "소이" Then
								dongName = ""
							End If
							
						Else
							
						End If
						
						
					Case Else
						
						
						
						If AddressService.AddressBuilder.TryGetDong(변경후_주소, AddressService.AddressBuilder.LookupMode.Dong, dongName, ss8) Then
							
							
							
							If dongName = "소이" Then
								dongName = ""
							End If
							
						Else
							
						End If
				End Select
				
				' For the listed values DetailText starts from SecondaryAddress, not
				' PrimaryAddress; LastSearch starts from SecondaryAddress in both cases.
				Select Case BestMatch
					Case "송림", "고색", "태흥", "우음1리", "오잠", "북성동", "덕산", "청주지사", "분당지사"
						DetailText = Monitoring.SessionState.SecondaryAddress
						LastSearch = Monitoring.SessionState.SecondaryAddress
					Case Else
						DetailText = Monitoring.SessionState.PrimaryAddress
						LastSearch = Monitoring.SessionState.SecondaryAddress
				End Select
				
				
				Dim matchIndex As Integer = 0
				' Default text passed to BuildFormattedAddress when mode is not 1 or the mode-1
				' trim fails.
				Dim strtdj_old_tmp As String = tdj_old & " 홍길동 샘플 "
				
				'변경전 동 자르기
				Select Case mode
					
					Case 1
						' This strips the text before BestMatch. For example, "AB CD 5" with
						' BestMatch "CD" gives matchIndex = 3, so "AB " is removed and "CD 5" remains. If
						' matchIndex is -1 or 0, Mid or Replace fails, and the sample default is kept.
						matchIndex = tdj_old.IndexOf(BestMatch)
						strtdj_old_tmp = tdj_old.Replace(Mid(tdj_old, 1, matchIndex), "")
					Case 2
						If Monitoring.SessionState.PrimaryAddress <> "" Then
							Call AddressFormatter.ParseDongSegment(DetailText, "", BestMatch, 0)
						End If
				End Select
				
				' The appended suffix lets a BestMatch found only there still count, and Mid then
				' returns all of PrimaryAddress. With PrimaryAddress "AB CD" and BestMatch "CD",
				' ii is 3, so the prefix "AB " is later cut from DetailText and LastSearch. An
				' empty BestMatch gives ii = 0 and an empty prefix.
				ii = (Monitoring.SessionState.PrimaryAddress & " 그외 ").IndexOf(BestMatch)
				
				tdj_old = ""
				
				If ii >= 0 Then
					tdj_old = Mid(Monitoring.SessionState.PrimaryAddress, 1, ii)
				End If
				
				If tdj_old <> "" Then
					Select Case BestMatch
						Case "송림", "고색", "태흥", "우음1리", "오잠", "북성동", "덕산", "청주지사", "분당지사"
							DetailText = DetailText.Replace(tdj_old, "")
						Case Else
							DetailText = Monitoring.SessionState.PrimaryAddress.Replace(tdj_old, "")
					End Select
					LastSearch = Monitoring.SessionState.SecondaryAddress.Replace(tdj_old, "")
				End If
				
				If Monitoring.SessionState.ExcludedText <> "" Then
					DetailText = DetailText.Replace(Monitoring.SessionState.ExcludedText, "")
					LastSearch = LastSearch.Replace(Monitoring.SessionState.ExcludedText, "")
				End If
				
				FormattedAddress = ""
				
				Call AddressFormatter.BuildFormattedAddress(tdj_old, DetailText, LastSearch, strtdj_old_tmp, FormattedAddress)
				
				' An empty mode-1 result falls back to InputText minus DetailText, its marker-free
				' form and LastSearch, but only when the marker-free detail starts beyond index 5
				' of the marker-free input.
				If mode = 1 And FormattedAddress = "" Then
					cleanInput = InputText.Replace("[신주소 제외]", "")
					cleanDetail = DetailText.Replace("[신주소 제외]", "")
					
					
					
					ss5 = InputText
					
					If cleanInput.IndexOf(cleanDetail) > 5 Then
						
						FormattedAddress = InputText.Replace(DetailText, "")
						FormattedAddress = FormattedAddress.Replace(cleanDetail, "")
						FormattedAddress = FormattedAddress.Replace(LastSearch, "")
						
						
						
					End If
				End If
				
				
				
				If mode = 2 And BestMatch <> "" And Monitoring.SessionState.PrimaryAddress <> "" Then
					Dim strdj_tmp As String = ""
					Dim strdj_before As String = ""
					Call AddressFormatter.ParseCommand(DetailText, BestMatch, CurrentAddress, strdj_tmp, strdj_before)
				End If
				
				' Read by the BestMatch substitutions of later calls.
				CurrentAddress = DetailText & " " & LastSearch & " 그외 "
				
				' The first entry that resolves ends the method. If none resolves, DetailText,
				' LastSearch, ExtraInfo and FirstPart stay empty and CurrentAddress keeps its old
				' value.
				Exit Sub
			End If
		Next
	End Sub
	
		
	
End Module
End Namespace
