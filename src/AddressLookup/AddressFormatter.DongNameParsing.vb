' Matches a district name from a form's grid against an address string and spreads the matched
' parts into module-level fields such as BestMatch, CurrentAddress, LastSearch and DetailText.
' ResolveAddress drives the main path: it picks the input address, calls ParseDongSegment to find
' the region name and cut the address down to start at it, passes the result to ParseCommand, and
' then splits _fallbackInput and _fullAddress around the match. MatchGridRow is a separate scan
' that fills the same fields straight from the columns of the first matching grid row.
' ParseDongSegment returns early while MatchStage is 1 and BestMatch is set, so ResolveAddress
' clears both before calling it.
Namespace AddressLookup
Partial Module AddressFormatter

    ''' <summary>
    ''' Sets the ByRef flag to True when a row matches, but never sets it to False, so the caller
    ''' must start it at False to tell a miss from a hit.
    ''' </summary>
    Public Sub MatchGridRow(ByRef p_pass_조건만족_동이름 As Boolean, ByVal p_during_주소창주소 As String)
        If p_during_주소창주소 = "" Then
            Exit Sub
        End If

        LastSearch = ""
        DetailText = ""
        Dim l_동이름_조건통과여부 As String = CStr(p_pass_조건만족_동이름)
        Dim l_동 As String = ""

        ' Rows are tried in grid order, and only the first row whose comparison cell occurs
        ' anywhere in the address is used.
        If My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().RowCount > 0 Then
            Dim l_동이름_후보 As String = ""
            For r As Integer = 0 To My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().RowCount - 1
                l_동이름_후보 = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.동이름비교_BF).Value.ToString.Trim
                If p_during_주소창주소.IndexOf(l_동이름_후보) >= 0 Then
                    Dim l_찾는동의위치 As Integer = 0
                    l_찾는동의위치 = p_during_주소창주소.IndexOf(l_동이름_후보)

                    l_동 = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.지역명).Value.ToString.Trim

                    ' IndexOf is zero-based and Mid is one-based. For a 10-character address with
                    ' the match at index 3, Mid starts at character 3 and takes 9 characters of
                    ' the 12-character string padded with "전체".
                    If l_찾는동의위치 > 1 Then
                        CurrentAddress = Mid(p_during_주소창주소 & "전체", l_찾는동의위치, p_during_주소창주소.Length - l_찾는동의위치 + 2)
                    Else
                        ' A match at index 0 or 1 keeps the whole address plus the appended
                        ' suffix.
                        CurrentAddress = Mid(p_during_주소창주소 & "전체", 1, p_during_주소창주소.Length + 2)
                    End If

                    LastSearch = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.지역명To동명자리한글문자).Value.ToString.Trim
                    DetailText = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.동거리).Value.ToString.Trim
                    BestMatch = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.동이름).Value.ToString.Trim
                    FirstPart = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.주소).Value.ToString.Trim
                    ExtraInfo = My.Forms.frm_E상점주문지도포함_POS.GetDataGridView1().Rows(r).Cells(동이름비교_BF_2020.총거리).Value.ToString.Trim

                    ' Exit For stops the scan, so a later row can never overwrite these fields.
                    p_pass_조건만족_동이름 = True

                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs with no arguments and works only through module fields. Its results are BestMatch,
    ''' CurrentAddress, FormattedAddress, SecondaryAddress, DefaultAddress, LastSearch and
    ''' DetailText.
    ''' </summary>
    Public Sub ResolveAddress()
        MatchStage = 0
        BestMatch = ""
        CurrentAddress = ""
        FormattedAddress = ""
        SecondaryAddress = ""
        ' From here on, any runtime error moves to the next statement, so a failing step leaves
        ' its fields at the values set before it.
        On Error Resume Next
        ' A non-empty _fallbackInput replaces DefaultAddress as the text to parse.
        If _fallbackInput <> "" Then
            DefaultAddress = _fallbackInput
        End If

        Dim l_우리동네_지번주소 As String = DefaultAddress.Trim

        Dim l_지역명 As String
        Dim l_동 As String

        l_지역명 = ""
        l_동 = ""
        ' A distance of 0 is passed. When a region is found, the ByRef address comes back cut to
        ' start at that region.
        ParseDongSegment(l_우리동네_지번주소, l_동, l_지역명, 0)

        ' An empty region means no grid row matched, and the match fields stay as cleared above.
        If l_지역명 <> "" Then
            CurrentAddress = ""
            FormattedAddress = ""
            MatchStage = 0
            ' Defaults for FirstPart and ExtraInfo, used unless a later step changes them.
            FirstPart = _primaryZoneDefault
            ExtraInfo = _bindingText

            Dim l_지역명_원본 As String
            Dim l_새주소 As String
            Dim l_상세주소_대장리 As String = ""
            l_지역명_원본 = l_지역명
            ParseCommand(l_우리동네_지번주소, l_지역명, CurrentAddress, FormattedAddress, l_상세주소_대장리)
            ' A region that ParseCommand could not expand into CurrentAddress is dropped, and the
            ' untrimmed DefaultAddress is kept instead of the cut-down text.
            If l_지역명 <> "" And CurrentAddress = "" Then
                l_지역명 = ""
                l_우리동네_지번주소 = DefaultAddress
            End If

            BestMatch = l_지역명
            SecondaryAddress = l_우리동네_지번주소
            ' DefaultAddress now holds the parsed form, so a later call starts from it whenever
            ' _fallbackInput is empty.
            DefaultAddress = SecondaryAddress

            l_새주소 = (CurrentAddress + " 동일아파.").Replace("location", "").Trim
            Dim l_상세주소_정리 As String = (DefaultAddress + " 동일아.").Replace("751동", "").Trim

            l_지역명 = l_지역명.Trim
            DataAccess.SettingsLoader.ElapsedTicks = 0
            Dim l_위치 As Integer = 0
            Dim l_우리동네 As String = _fallbackInput & ""

            ' Finds where the region starts in the raw input. With an empty BestMatch, IndexOf
            ' gives 0, the prefix is empty and neither field below is set.
            l_위치 = _fallbackInput.IndexOf(BestMatch)
            l_우리동네 = _fallbackInput.Replace(Mid(_fallbackInput, 1, l_위치), "")

            Dim l_상세주소 As String = ""

            ' The text before the region is removed from _fullAddress and _fallbackInput. For
            ' example, a prefix "X " turns "X Y 1" into "Y 1".
            If l_위치 >= 0 Then l_상세주소 = Mid(_fallbackInput, 1, l_위치)
            If l_상세주소 <> "" Then
                LastSearch = _fullAddress.Replace(l_상세주소, "")
                DetailText = _fallbackInput.Replace(l_상세주소, "")
            End If

            ' Overwrites the FormattedAddress that ParseCommand produced.
            FormattedAddress = _fallbackAddress
        Else
            Select Case 0
                Case 1
                    DataAccess.SettingsLoader.IsEnabled = True
                    FirstPart = DataAccess.SettingsLoader.ErrorText
                    ExtraInfo = DataAccess.SettingsLoader.SecondaryKey
                    DetailText = DataAccess.SettingsLoader.ClientEmail
                    LastSearch = DataAccess.SettingsLoader.ClientName

                    DataAccess.SettingsLoader.ResetState2()

                    MatchStage = 5
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The search is ByRef and is shortened in place. On success the region goes to p_지역명. p_거리 is
    ''' not read here.
    ''' </summary>
    Public Sub ParseDongSegment(ByRef p_찾을_주소 As String, ByRef p_동추출 As String, ByRef p_지역명 As String, ByVal p_거리 As Integer)
        If MatchStage = 1 And BestMatch <> "" Then
            Exit Sub
        End If

        ' Nothing is searched until the delivery-area combo box has items and the address is not
        ' blank.
        If LANVOLOR.frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count > 0 And p_찾을_주소.Trim.Length > 0 Then

        Else
            Exit Sub
        End If

        Dim l_찾을동 As String = ""
        Dim l_후보번호 As Integer
        Dim l_위치 As Integer
        Dim l_동_후보 As String
        For r As Integer = 0 To LANVOLOR.frm_E상점주문지도포함_POS.dbg_동이름비교BF_2020.RowCount - 1
            l_동_후보 = LANVOLOR.frm_E상점주문지도포함_POS.dbg_동이름비교BF_2020.Rows(r).Cells(0).Value.ToString.Trim
            ' Candidates are compared without "동". The few names below get their 면/읍/리 suffix back
            ' so that they match addresses written with that suffix.
            l_동_후보 = l_동_후보.Replace("동", "").Trim

            l_후보번호 = 0

            If l_동_후보 = "비봉" Then l_동_후보 = "비봉면"
            If l_동_후보 = "문준" Then l_동_후보 = "문준면"
            If l_동_후보 = "문산" Then l_동_후보 = "문산읍"
            If l_동_후보 = "주교" Then l_동_후보 = "주교면"
            If l_동_후보 = "평릉" Then l_동_후보 = "평릉리"
            If l_동_후보 = "문창" Then l_동_후보 = "문창면"
            ' An empty candidate becomes "가", because "" & "면" starts with "면". So does any
            ' candidate that already starts with 면 or 리.
            If Mid(l_동_후보 & "면", 1, 1) = "면" Or Mid(l_동_후보 & "리", 1, 1) = "리" Then l_동_후보 = "가"

            p_찾을_주소 = p_찾을_주소.Replace("" + l_동_후보 + "", l_동_후보)
            l_위치 = -1
            l_위치 = p_찾을_주소.IndexOf(l_동_후보)
            If p_찾을_주소 = "" And l_동_후보 = "가" Then l_위치 = -1

            ' An address containing "국화 N로" for N from 1 to 20 ends the whole search with no
            ' region, not just this row.
            If l_위치 >= 0 And l_동_후보 = "국화" Then
                Dim l_국화지점 As Boolean = False
                For r1 As Integer = 1 To 20
                    Dim l_국화역이없으면 As String = "국화 " + CStr(r1) + "로"
                    If p_찾을_주소.IndexOf(l_국화역이없으면) >= 0 Then l_위치 = -1 : p_지역명 = "" : Exit Sub
                Next
            End If

            If l_위치 >= 0 And l_동_후보 = "기린" Then
                Dim l_동뒤에그냥면 As Integer = -1
                l_동뒤에그냥면 = p_찾을_주소.IndexOf("기린면")
                If l_동뒤에그냥면 >= 0 Then l_동_후보 = "기린면"
            End If

            ' A candidate found only as the start of a road name ("candidate로") is searched again
            ' with that road name removed. If nothing is left, the position becomes -1 and the row
            ' falls to the suffix and prefix checks below.
            If l_위치 >= 0 Then
                Dim l_동_후보_보완 As String = p_찾을_주소.Replace("동", "")
                If l_동_후보_보완.IndexOf(l_동_후보 + "로") >= 0 Then
                    l_동_후보_보완 = l_동_후보_보완.Replace(l_동_후보 + "로", "")
                    l_위치 = l_동_후보_보완.IndexOf(l_동_후보)
                End If
            End If

            If l_위치 >= 0 Then

                Dim l_거리_후보 As Integer = -1
                Dim l_거리_동_후보_앞 As String

                ' Keeps the candidate as it was before NormalizeAddress, so it can be restored
                ' below.
                l_거리_동_후보_앞 = l_동_후보

                NormalizeAddress(l_동_후보, l_거리_후보, l_위치)

                ' The pre-normalised name wins when it holds any of the listed unit or road
                ' endings and differs from the current region.
                If l_거리_동_후보_앞 <> p_지역명 Then
                    Dim t_앞한글자_동or면_리 As Boolean = False
                    If l_거리_동_후보_앞.IndexOf("동") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("면") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("리") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("읍") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("가") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("로") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("길") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    ElseIf l_거리_동_후보_앞.IndexOf("대로") >= 0 Then
                        t_앞한글자_동or면_리 = True
                    End If

                    If t_앞한글자_동or면_리 = True Then
                        p_지역명 = l_거리_동_후보_앞
                        l_동_후보 = l_거리_동_후보_앞

                    End If
                End If

                ' These road names always keep their pre-normalised form.
                Select Case l_거리_동_후보_앞
                    Case "무량로", "성미로", "어은로", "선주로", "도청로", "교육로", "여정로", "애월로", "평화로"
                        l_동_후보 = l_거리_동_후보_앞
                    Case Else
                End Select

                Dim t_파싱된동 As String = l_동_후보

                ' A bare "산" or "읍" becomes "산로" or "읍로" only if the address really contains that
                ' road ending.
                Select Case t_파싱된동
                    Case "산"
                        If p_찾을_주소.IndexOf("산로") >= 0 Then
                            l_동_후보 = "산로"
                        End If
                    Case "0.50.9"
                        If p_찾을_주소.IndexOf("읍로") >= 0 Then
                            l_동_후보 = "읍로"
                        End If
                    Case "읍"
                        l_동_후보 = "읍"
                    Case "0.10.5"

                End Select
            Else
                ' No direct hit. If FindNumberedSuffix reports a numbered form in the address,
                ' that text is swapped for the candidate and the position is searched again.
                Dim t_파악된_O10동 As String = ""
                FindNumberedSuffix(p_찾을_주소, p_동추출, l_동_후보, t_파악된_O10동)
                If t_파악된_O10동 <> "" Then
                    l_위치 = 0
                    Dim l_치환주소 As String = p_찾을_주소.Replace(t_파악된_O10동, l_동_후보).Trim
                    p_찾을_주소 = l_치환주소
                    l_위치 = l_치환주소.IndexOf(l_동_후보)
                End If
            End If

            ' The first hit sets the region and returns. Only when the InputText test on 251
            ' passes is the region cleared and the next row tried.
            If l_위치 >= 0 Then
                p_지역명 = l_동_후보
                ' The one-based start lands on the match, and the length runs past the end, so
                ' everything from the region onward is kept.
                p_찾을_주소 = Mid(p_찾을_주소, l_위치 + 1, p_찾을_주소.Length - l_위치 + 2)
                If InputText.IndexOf("서산") >= 0 And InputText.IndexOf("전하") >= 0 And InputText = "한빛시 새길로1길 12" Then
                    p_지역명 = ""
                Else
                    Exit Sub
                End If
            Else
                ' Last attempt: does the address begin with the candidate, minus a trailing digit?
                Dim l_뒤에숫자제거적용 As String = ""

                Select Case l_동_후보
                    Case "가"
                        l_뒤에숫자제거적용 = l_동_후보
                    Case Else
                        ' A trailing 1–5 is dropped only for names of three or more characters
                        ' that are not "읍내". For example, a four-character name ending in "2" is
                        ' tested as its first three characters.
                        If Mid(l_동_후보, l_동_후보.Length, 1) = "1" Or Mid(l_동_후보, l_동_후보.Length, 1) = "2" Or Mid(l_동_후보, l_동_후보.Length, 1) = "3" Or Mid(l_동_후보, l_동_후보.Length, 1) = "4" Or Mid(l_동_후보, l_동_후보.Length, 1) = "5" Then
                            If l_동_후보.Replace("읍", "").Trim() = "읍내" Then
                                l_뒤에숫자제거적용 = l_동_후보
                            Else
                                If l_동_후보.Trim.Length < 3 Then

                                    l_뒤에숫자제거적용 = l_동_후보
                                Else
                                    l_뒤에숫자제거적용 = Mid(l_동_후보, 1, l_동_후보.Length - 1)
                                End If
                            End If
                        Else
                            l_뒤에숫자제거적용 = l_동_후보
                        End If

                End Select

                ' Only a prefix counts, and not one followed straight away by 길, 가 or 로, because
                ' that would make it part of a road or street name.
                If Mid(p_찾을_주소, 1, l_뒤에숫자제거적용.Length) = l_뒤에숫자제거적용 _
                    And Mid(p_찾을_주소, 1, l_뒤에숫자제거적용.Length + 1) <> l_뒤에숫자제거적용 + "길" _
                    And Mid(p_찾을_주소, 1, l_뒤에숫자제거적용.Length + 1) <> l_뒤에숫자제거적용 + "가" _
                    And Mid(p_찾을_주소, 1, l_뒤에숫자제거적용.Length + 1) <> l_뒤에숫자제거적용 + "로" Then

                    Dim l_임시주소 As String = p_찾을_주소
                    Dim l_뒤에오는문자 As Integer

                    ' Digits are masked in a copy so that any "동" still left in the address can be
                    ' found.
                    For l_뒤에오는문자 = 0 To 9
                        l_임시주소 = l_임시주소.Replace("" & CStr(l_뒤에오는문자), "-")
                    Next
                    l_임시주소 = l_임시주소.Replace("", "")

                    ' A remaining "동" means a different district is named, so the search ends with
                    ' no region.
                    If l_임시주소.IndexOf("동") >= 0 Then
                        p_지역명 = ""
                        Exit Sub
                    End If

                    ' Drops the prefix. With prefix "가" and address "가 12", Mid from character 2
                    ' with length 3 gives " 12", which trims to "12".
                    p_찾을_주소 = Mid(p_찾을_주소, l_뒤에숫자제거적용.Length + 1, p_찾을_주소.Length - l_뒤에숫자제거적용.Length).Trim
                    p_지역명 = l_동_후보
                    Exit Sub
                End If
            End If

        Next
    End Sub

End Module
End Namespace
