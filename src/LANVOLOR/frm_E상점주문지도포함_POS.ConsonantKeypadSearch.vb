' Handles the order screen's address lookup, the layout of its place-name grid and an on-screen
' Korean consonant keypad for searching address favourites. The address routine splits one
' combined lookup string into coordinates and detail fields, strips the dong and road-name value
' out of the details, and copies the results into the saved fields. The keypad handler either
' appends a consonant to the favourites input and restarts refreshTimer2, or clears the input and
' loads favourites by a numeric code. Hanja, delete and clear keys take their own paths and return
' early.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Dong name taken from the lookup result; a non-empty small-address token replaces it, and it
    ''' is then removed from both detail strings.
    ''' </summary>
    Private TargetDong As String


    Public Sub 주소검색2024_지번_도로명_해당동_및시군구_구하기(s_검색할주소 As String)

        ' Stays False on every early exit, so callers can tell a failed lookup from a parsed one.
        AddressParsed = False

        ' The builder returns all parts as one keyed string; each field below is read back from it
        ' by its token key.
        Dim s_합성 As String = AddressService.AddressBuilder.주소검색_지번_도로명_해당동_및시군구_구하기(s_검색할주소, "", "", "", "", "", "")

        ' Without this marker the result is treated as no match: both detail fields are cleared
        ' and nothing else changes.
        If s_합성.IndexOf(StringTable.StringTable.GetString(481248)) >= 0 Then

        Else
            DetailAddress2 = ""
            '2020-08-13
            AddressDetail = ""
            Exit Sub
        End If


        Dim s_지번_Y, s_지번_X, s_영세주소 As String
        Dim s_도로명_고유_변환값 As String


        '//지번_X//지번_Y//도로명_X//도로명_Y
        '//도로명_X_정밀//도로명_Y_정밀//도로명_고유_변환값//도로명_지번_Y_정밀

        s_지번_Y = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481256), "")
        s_지번_X = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481290), "")

        Category = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481324), "") '//도로명_X_정밀
        CurrentArea = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481334), "") '정밀 //도로명_Y_정밀


        s_도로명_고유_변환값 = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481346), "") '//도로명_고유_변환값
        DetailAddress2 = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481364), "") '도로명 외
        AddressDetail = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481378), "") '지번 외


        MapX = MAPCoordinate520(s_지번_Y)
        MapY = MAPCoordinate520(s_지번_X)

        TargetDong = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481390), "") '//해당동
        s_영세주소 = DataAccess.SettingsLoader.ExtractTokenValue(s_합성, StringTable.StringTable.GetString(481402), "") '//영세주소


        ' A small-address token wins over the dong: the old CurrentArea moves into Category and
        ' the token becomes both TargetDong and CurrentArea.
        If Not s_영세주소 = "" Then
            TargetDong = s_영세주소
            Category = CurrentArea

            CurrentArea = TargetDong
        End If
        ' Replace removes every occurrence, not only a prefix. For example, a detail of
        ' "Sinsa-dong 12-3" with TargetDong "Sinsa-dong" becomes "12-3" after Trim.
        If Not AddressDetail = "" Then
            If Not TargetDong = "" Then
                AddressDetail = AddressDetail.Replace(TargetDong, "").Trim
            End If
            If Not s_도로명_고유_변환값 = "" Then
                AddressDetail = AddressDetail.Replace(s_도로명_고유_변환값, "").Trim
            End If
        End If
        If Not DetailAddress2 = "" Then
            If Not TargetDong = "" Then
                DetailAddress2 = DetailAddress2.Replace(TargetDong, "").Trim
            End If
            If Not s_도로명_고유_변환값 = "" Then
                DetailAddress2 = DetailAddress2.Replace(s_도로명_고유_변환값, "").Trim
            End If
        End If

        ' Set only after every field is filled, just before the values are copied into the saved
        ' fields.
        AddressParsed = True

        SavedDongName = s_도로명_고유_변환값
        '도로명_고유_변환값
        '지번_X//지번_Y//도로명_X//도로명_Y
        SavedXCoordinate = MapX
        SavedYCoordinate = MapY
        SavedLotAddress = AddressDetail
        SavedDetailAddress = DetailAddress2

    End Sub


    ''' <summary>
    ''' Positions and sizes the place-name grid from the screen mode, the summary panel, the search
    ''' state and the map panel width. The integer argument is not read here.
    ''' </summary>
    Public Sub 동선택후_지명_TOP_LEFT_20170627(ByVal I_고객관리에서넘어온_좌표 As Integer)


        Dim I_더할것 As Integer = 0
        Dim I_HEIGHT As Integer = 0
        Dim I_VERTICAL_SCROLL As Integer = 0


        Dim I_지명_더할것 As Integer = 0
        Dim I_탄력 As Integer = 0
        Dim I_상단_보정 As Integer = 0

        If IsDefaultScreen = True Then
            I_지명_더할것 = BaseTopOffset
            I_탄력 = 4
        Else
            I_지명_더할것 = 0
            I_탄력 = 0
        End If


        ' A visible summary panel raises the grid and makes it taller by the same amount, so its
        ' bottom edge stays put.
        If GetSummaryPanel6().Visible = True Then
            If Monitoring.SessionState.MapPanelWidth > 100 Then
                I_상단_보정 = 47
            Else
                I_상단_보정 = 36
            End If

        Else
            I_상단_보정 = 0
        End If

        ' During a search the grid moves down by I_더할것 and shrinks by the same amount. I_HEIGHT
        ' and I_VERTICAL_SCROLL are set but not used below.
        If IsSearchActive = True Then '2016-07-17

            '//상단지명때문에_Center부분만크게
            If Monitoring.SessionState.MapPanelWidth > 100 Then
                I_더할것 = 67
                I_HEIGHT = 45
                I_VERTICAL_SCROLL = 55
            Else
                '//지도화면축소
                I_더할것 = 55

            End If

        End If

        If Monitoring.SessionState.MapPanelWidth > 100 Then '2016-07-17

            ' Example: non-default screen, panel visible, search active and a wide map gives Top =
            ' 202+67+0-47 = 222 and Height = SubTabs.Height+47-234-67-0 = SubTabs.Height-254.
            GetItemGrid3().Top = 202 + I_더할것 + I_지명_더할것 - I_상단_보정
            GetItemGrid3().Height = SubTabs.Height + I_상단_보정 - 234 - I_더할것 - I_탄력
            GetItemGrid3().Width = SubTabs.Width - 14

        Else

            If IsDefaultScreen = True Then
                GetItemGrid3().Width = 368 ' 지명전체보여주기위해_조정

            Else
                GetItemGrid3().Width = 368
            End If

            GetItemGrid3().Top = 188 + I_더할것 + I_지명_더할것 - I_상단_보정
            ' This works out to SubTabs.Height + I_상단_보정 - 218 - I_더할것 - I_탄력.
            GetItemGrid3().Height = SubTabs.Height + I_상단_보정 - 214 + 24 - I_더할것 - I_탄력 - 28

        End If


        ' Processes pending window messages so the new grid bounds are painted before the caller
        ' continues.
        Application.DoEvents()


    End Sub


    Public Sub 단어검색시작하기()


        ' Skips the search while another one is still running, so a keypress can't start an
        ' overlapping search.
        If IsSearchBusy = True Then
            Exit Sub
        End If
        Dim s_검색단어 = _searchText.Trim

        단어검색_동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기(s_검색단어)


    End Sub


    Private Sub OnKeyboardButtonClick(sender As Object, e As EventArgs) Handles slipPictureBox.Click, ConsonantNaButton.Click, MapPictureBox3.Click, ConsonantRaButton.Click, ConsonantMaButton.Click, ConsonantBaButton.Click, ConsonantSaButton.Click, ConsonantAButton.Click, ConsonantJaButton.Click, ConsonantChaButton.Click, ConsonantKaButton.Click, ConsonantTaButton.Click, ConsonantPaButton.Click, ConsonantHaButton.Click, ConsonantBButton.Click, ConsonantQButton.Click

        ' Mid is 1-based. Character 4 of the button name picks the key (the word starting there for
        ' hanja, delete and clear) and characters 6–7 pick the
        ' mode. Only the mode "중성" appends to the input; any other mode clears it and loads
        ' favourites by the key's code.
        Dim S_입력 As String = Mid(sender.Name, 4, 1)
        Dim S_구분 As String = Mid(sender.Name, 6, 2)


        Dim S_결과물 As String = ""
        Dim I_가나다 As Integer = 0
        가나다_기본버턴_으로설정_20170801(S_입력)
        ' Widens the key to a multi-character word when the button name carries one at position 4.
        For Each s_키 As String In New String() {"한자", "삭제", "지우기"}
            If Mid(sender.Name, 4, s_키.Length) = s_키 Then S_입력 = s_키
        Next

        ' Consonant keys map to codes 1–14 in ga-na-da order and their initial jamo. Hanja gets
        ' code 16 and no jamo, so in append mode it adds nothing and only restarts the timer.
        Select Case S_입력


            Case "가"
                S_결과물 = "ㄱ"
                I_가나다 = 1
            Case "나"
                I_가나다 = 2
                S_결과물 = "ㄴ"
            Case "다"
                I_가나다 = 3
                S_결과물 = "ㄷ"
            Case "라"
                I_가나다 = 4
                S_결과물 = "ㄹ"
            Case "마"
                I_가나다 = 5
                S_결과물 = "ㅁ"
            Case "바"
                I_가나다 = 6
                S_결과물 = "ㅂ"
            Case "사"
                I_가나다 = 7
                S_결과물 = "ㅅ"
            Case "아"
                I_가나다 = 8
                S_결과물 = "ㅇ"
            Case "자"
                I_가나다 = 9
                S_결과물 = "ㅈ"
            Case "차"
                I_가나다 = 10
                S_결과물 = "ㅊ"
            Case "카"
                I_가나다 = 11
                S_결과물 = "ㅋ"
            Case "타"
                I_가나다 = 12
                S_결과물 = "ㅌ"
            Case "파"
                I_가나다 = 13
                S_결과물 = "ㅍ"
            Case "하"
                I_가나다 = 14
                S_결과물 = "ㅎ"
            Case "한자" '16
                I_가나다 = 16
            Case "삭제"
                I_가나다 = 15

                ' Deletes one character. If exactly one character is left, it runs the code search
                ' on it and writes the result back as the input.
                If txt_주소즐겨찾기_input1().Text.Length > 1 Then

                    txt_주소즐겨찾기_input1().Text = Mid(txt_주소즐겨찾기_input1().Text, 1, txt_주소즐겨찾기_input1().Text.Length - 1)
                    _searchText = txt_주소즐겨찾기_input1().Text
                    ' Moves the caret to the end so later appends and deletes act on the last
                    ' character.
                    txt_주소즐겨찾기_input1().SelectionStart = txt_주소즐겨찾기_input1().Text.Length
                    txt_주소즐겨찾기_input1().SelectionLength = 0
                    Application.DoEvents()
                    '2012-01-11 바로 검색기능추가

                    If txt_주소즐겨찾기_input1().Text.Length = 1 Then
                        Dim s_단어임시 As String = txt_주소즐겨찾기_input1().Text
                        초성_한자_코드검색(s_단어임시, I_가나다)

                        Application.DoEvents()

                        S_결과물 = s_단어임시
                        IsHanjaLookup = True
                        IsHanjaLookup = False


                        txt_주소즐겨찾기_input1().Text = S_결과물
                        _searchText = txt_주소즐겨찾기_input1().Text
                        txt_주소즐겨찾기_input1().SelectionStart = txt_주소즐겨찾기_input1().Text.Length
                        txt_주소즐겨찾기_input1().SelectionLength = 0
                        Application.DoEvents()

                    Else

                    End If
                    ' Stopping and then starting restarts the refresh countdown, so quick
                    ' keypresses lead to a single refresh after typing pauses.
                    IsTimerPending = False '2012-01-18
                    refreshTimer2.Stop()
                    refreshTimer2.Start()

                Else
                    ' With one character or none left, the favourites input is cleared, the phone
                    ' input loses its last character and the favourites are reset.
                    txt_주소즐겨찾기_input1().Text = ""

                    If GetPhoneInput2().Text.Length = 1 Then
                        GetPhoneInput2().Text = ""
                    ElseIf GetPhoneInput2().Text.Length > 1 Then
                        GetPhoneInput2().Text = Mid(GetPhoneInput2().Text, 1, GetPhoneInput2().Text.Length - 1)

                    Else

                    End If

                    즐겨찾기_초기화_2018()

                End If

                ' Delete has done all its work, so it must not fall through to the mode branch
                ' below.
                Exit Sub

            ' Clear hides the keypad, restores the hint, returns focus to the main search box and
            ' stops the timer without restarting it, so no refresh is pending.
            Case "지우기"
                ConsonantSearchPanel.Visible = False

                txt_주소즐겨찾기_input1().HintDetails.HintText = StringTable.StringTable.GetString(481620)
                초기화면버턴누른효과(0, 1)
                GetSearchTextBox().Focus()
                IsTimerPending = False '2012-01-18

                refreshTimer2.Stop()
                Exit Sub
        End Select

        ' Any mode other than "중성" discards the input and loads favourites straight from the key's
        ' code; for example, "나" loads code 2.
        If S_구분 = "중성" Then
            txt_주소즐겨찾기_input1().Text = txt_주소즐겨찾기_input1().Text & S_결과물
            _searchText = txt_주소즐겨찾기_input1().Text
            txt_주소즐겨찾기_input1().SelectionStart = txt_주소즐겨찾기_input1().Text.Length
            txt_주소즐겨찾기_input1().SelectionLength = 0
            IsTimerPending = False '2012-01-18
            refreshTimer2.Stop()
            refreshTimer2.Start()
        Else
            txt_주소즐겨찾기_input1().Text = ""
            txt_주소즐겨찾기_input1().Text = ""

            _searchText = ""
            가나다_주소즐겨찾기_읽어오기(I_가나다)

        End If

    End Sub


    ''' <summary>
    ''' Maps a syllable key to its initial jamo and a code 100 above the keypad handler's code, so
    ''' "다" gives "ㄷ" and 103. Any other key gets 120.
    ''' </summary>
    Public Sub 초성_한자검색_인경우(ByVal S_버턴 As String)


        Dim S_결과물 As String = S_버턴
        Dim I_가나다 As Integer = 0
        Select Case S_버턴
            Case "가"
                S_결과물 = "ㄱ"
                I_가나다 = 101
            Case "나"
                I_가나다 = 102
                S_결과물 = "ㄴ"
            Case "다"
                I_가나다 = 103
                S_결과물 = "ㄷ"
            Case "라"
                I_가나다 = 104
                S_결과물 = "ㄹ"
            Case "마"
                I_가나다 = 105
                S_결과물 = "ㅁ"
            Case "바"
                I_가나다 = 106
                S_결과물 = "ㅂ"
            Case "사"
                I_가나다 = 107
                S_결과물 = "ㅅ"
            Case "아"
                I_가나다 = 108
                S_결과물 = "ㅇ"
            Case "자"
                I_가나다 = 109
                S_결과물 = "ㅈ"
            Case "차"
                I_가나다 = 110
                S_결과물 = "ㅊ"
            Case "카"
                I_가나다 = 111
                S_결과물 = "ㅋ"
            Case "타"
                I_가나다 = 112
                S_결과물 = "ㅌ"
            Case "파"
                I_가나다 = 113
                S_결과물 = "ㅍ"
            Case "하"
                I_가나다 = 114
                S_결과물 = "ㅎ"
            Case Else
                I_가나다 = 120
        End Select


    End Sub


End Class
End Namespace
