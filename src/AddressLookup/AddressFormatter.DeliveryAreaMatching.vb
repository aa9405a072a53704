' Matches free-text address fragments against the delivery-area combo box and the apartment search
' grid on the store order form, and builds the cleaned address text the rest of the module reads.
' Results go out through shared module fields more than through return values: BestMatch,
' CurrentAddress, FormattedAddress and MatchStage are written here and cleared together by
' ResetState. ResolveCurrentAddress matches a grid row and then calls FindComboItemMatch, which
' calls FindNumberedSuffix. FindNumberedSuffix clears BestMatch on entry, so a caller that still
' needs the earlier value saves it first. The matching routines stop at the first hit, so item and
' row order on the form decides which candidate wins.
Imports LANVOLOR

Namespace AddressLookup
Partial Module AddressFormatter

    ''' <summary>
    ''' Returns, through ret_sBAEMIN배달가능지역 and BestMatch, the first combo item that starts with
    ''' sList; if nothing qualifies, both are left unchanged. A one-character query needs the item,
    ''' after gm_ksMapSgmGugunDong is removed, to be that character alone or that character followed
    ''' by gm_ksMapDong, gm_ksMapLi or gm_ksMapRo. A longer query accepts any item it prefixes.
    ''' </summary>
    Public Sub FindMatchingItem(ByVal sList As String, ByRef ret_sBAEMIN배달가능지역 As String)

        Dim i As Integer
        Dim sTVal As String

        If (frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count > 0 And sList.Trim.Length > 0) Then

            If (sList = "세종") Then
                sList = "세종시"
            End If

            For i = 0 To frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count - 1

                ' IndexOf = 0 is a prefix test: the query must begin the item, not just occur
                ' somewhere inside it.
                If (frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i).IndexOf(sList) = 0) Then

                    If (sList.Length = 1) Then
                        'one word searching: 동/리/로

                        sTVal = frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i)

                        sTVal = sTVal.Replace(gm_ksMapSgmGugunDong, "")

                        If (sTVal.Length = 1) Then
                            BestMatch = frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i)
                            ret_sBAEMIN배달가능지역 = BestMatch
                            Exit Sub
                        ElseIf (sTVal.Length = 2) Then
                            If (Mid(sTVal, 2, 1) = gm_ksMapDong Or Mid(sTVal, 2, 1) = gm_ksMapLi Or Mid(sTVal, 2, 1) = gm_ksMapRo) Then
                                BestMatch = frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i)
                                ret_sBAEMIN배달가능지역 = BestMatch
                                Exit Sub
                            End If
                        End If

                    Else

                        ' Equal length after trimming means the item is the query plus spaces
                        ' only, so the query itself is stored. Otherwise the longer item is
                        ' returned whole; for example, query 'AB' against item 'ABC' returns
                        ' 'ABC'.
                        If (frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i).Trim.Length = sList.Length) Then
                            BestMatch = sList
                            ret_sBAEMIN배달가능지역 = BestMatch
                            Exit Sub
                            'complete searching
                        Else
                            BestMatch = frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(i)
                            ret_sBAEMIN배달가능지역 = BestMatch
                            Exit Sub
                            'complete searching
                        End If

                    End If

                End If
            Next

        End If
    End Sub


    ''' <summary>
    ''' Walks the apartment grid and stops at the first row whose cleaned name makes
    ''' CheckNumberSuffix report iFound = 1, leaving that cleaned name in BestMatch. If no row
    ''' qualifies, BestMatch is untouched. The combo box only guards entry: when it is empty, the
    ''' grid is not scanned.
    ''' </summary>
    Public Sub MatchGridRows(ByVal sList As String)

        Dim ii As Integer, aptindex As Integer, iFound As Integer
        Dim soneAptName As String, sparseAptName As String

        If (frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count > 0 And sList.Trim.Length > 0) Then


            For ii = 0 To frm_E상점주문지도포함_POS.dbg아파트검색_202005.RowCount - 1

                '신율 2차 성정자이(e편한세상목련아파트)

                soneAptName = frm_E상점주문지도포함_POS.dbg아파트검색_202005.Rows(ii).Cells(gm_knMapCol기본주소).Value.ToString.Trim
                ' Cleaning removes gm_ksMapSgmGugunDong and, when an opening parenthesis is
                ' present, every '(' and ')', so a bracketed alternate name joins the main name.
                sparseAptName = soneAptName.Replace(gm_ksMapSgmGugunDong, "").Trim

                aptindex = 0
                If (sparseAptName.IndexOf("(") >= 0) Then
                    sparseAptName = sparseAptName.Replace("(", "").Trim
                    sparseAptName = sparseAptName.Replace(")", "").Trim
                End If

                ' This one grid value is compared by a fixed longer name instead of its cleaned
                ' form.
                If (soneAptName = "진위면") Then
                    sparseAptName = "진위면톡운중면"
                End If


                ' Folds ' (name)' in the query into 'name' so it lines up with the
                ' parenthesis-free cleaned form. The change to sList carries into later rows.
                sList = sList.Replace(" (" & soneAptName & ")", soneAptName)

                ' Reset before each call so only the current row's check can trigger the exit.
                iFound = 0
                Call CheckNumberSuffix(sList, sparseAptName, iFound)

                If (iFound = 1) Then
                    BestMatch = sparseAptName
                    Exit Sub
                End If

            Next


        End If
    End Sub


    ''' <summary>
    ''' Returns in ret_sBAEMIN배달가능지역 the first combo item whose cleaned name occurs in sList, or
    ''' whose numbered form FindNumberedSuffix finds there. The output is emptied first, so an empty
    ''' result means no match. ret_ssmallList holds the digit text from the most recent
    ''' FindNumberedSuffix call.
    ''' </summary>
    Public Sub FindComboItemMatch(ByVal sList As String, ByRef ret_ssmallList As String, ByRef ret_sBAEMIN배달가능지역 As String)

        Dim ii As Integer, aptindex As Integer, iFound As Integer
        Dim soneAptName As String, sparseAptName As String, sGugun As String

        ret_sBAEMIN배달가능지역 = ""

        If (frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count > 0 And sList.Trim.Length > 0) Then

            ' Counting starts at 1, so the item at index 0 is not compared.
            For ii = 1 To frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items.Count - 1

                '신율 2차 성정자이(e편한세상목련아파트)

                soneAptName = frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020.Items(ii).ToString.Trim
                sparseAptName = soneAptName.Replace(gm_ksMapSgmGugunDong, "").Trim

                aptindex = 0
                If (sparseAptName.IndexOf("(") >= 0) Then
                    sparseAptName = sparseAptName.Replace("(", "").Trim
                    sparseAptName = sparseAptName.Replace(")", "").Trim
                End If

                If (soneAptName = "진위면") Then
                    sparseAptName = "진위면톡운중면"
                End If


                sList = sList.Replace(" (" & soneAptName & ")", soneAptName)

                iFound = -1

                ' Direct test: the cleaned item occurs anywhere in the query. For example, query
                ' 'XY가나동 12' contains item '가나동' at index 2.
                iFound = sList.IndexOf(sparseAptName)

                If (iFound >= 0) Then

                Else

                    ' Cleared before the call because FindNumberedSuffix leaves this output
                    ' unchanged when it finds nothing.
                    sGugun = ""
                    ' Fallback for numbered variants, such as item '가나동' against query text
                    ' '가나3동'. This call also clears BestMatch every time it runs.
                    Call FindNumberedSuffix(sList, ret_ssmallList, sparseAptName, sGugun)

                    If (sGugun <> "") Then
                        iFound = 0
                        ' The matched numbered fragment is cut from the working copy of the query,
                        ' and iFound = 0 marks success for the check below.
                        sList = sList.Replace(sGugun, "").Trim
                    End If

                End If

                If (iFound >= 0) Then
                    ret_sBAEMIN배달가능지역 = sparseAptName
                    Exit Sub
                End If

            Next


        End If
    End Sub

    ''' <summary>
    ''' Finds the first grid row whose cleaned name contains, or is contained in, sAptName, ignoring
    ''' case. It then copies DefaultAddress into CurrentAddress, refines BestMatch through
    ''' FindComboItemMatch and sets MatchStage to 3. If MatchStage is still 0 at the end, the input
    ''' becomes CurrentAddress and the formatted parts are cleared. MatchStage is not reset here, so
    ''' a nonzero value from earlier keeps those fields as they were.
    ''' </summary>
    Public Sub ResolveCurrentAddress(sAptName As String)

        ' A runtime error, such as calling ToString on a Nothing cell value, skips only that
        ' statement and execution continues.
        On Error Resume Next

        Dim ii As Integer
        Dim iRow As Integer = 0

        ii = 0

        If sAptName = "" Then Exit Sub

        ' Blanking this input makes sAptNameNoPreDong empty. IndexOf of an empty string returns 0,
        ' so the first non-empty grid row then matches.
        If (sAptName = "서해") Then
            sAptName = ""
        End If

        Dim soneAptName As String, sparseAptName As String, sAptNameNoPreDong As String

        For ii = 0 To frm_E상점주문지도포함_POS.dbg아파트검색_202005.RowCount - 1

            '신율 2차 성정자이(e편한세상목련아파트)

            soneAptName = frm_E상점주문지도포함_POS.dbg아파트검색_202005.Rows(ii).Cells(gm_knMapCol기본주소).Value.ToString
            sparseAptName = soneAptName.Replace(gm_ksMapSgmGugunDong, "")
            sAptNameNoPreDong = sAptName.Replace(gm_ksMapSgmGugunDong, "")

            If (sparseAptName <> "") Then

                ' The containment test runs in both directions: grid text 'ABC' matches input 'B'
                ' and input 'ABCD' alike.
                If (sparseAptName.IndexOf(sAptNameNoPreDong, StringComparison.OrdinalIgnoreCase) >= 0 Or sAptNameNoPreDong.IndexOf(sparseAptName, StringComparison.OrdinalIgnoreCase) >= 0) Then

                    CurrentAddress = DefaultAddress

                    Dim ssmallList As String, sGugun2 As String, sFound As String, sPrevMatch As String

                    ssmallList = DefaultAddress
                    sGugun2 = BestMatch
                    sFound = ""
                    ' Saved because FindComboItemMatch reaches FindNumberedSuffix, which clears
                    ' BestMatch. The saved value is restored when no combo item is found.
                    sPrevMatch = BestMatch
                    If (sGugun2 <> "") Then
                        Call FindComboItemMatch(sGugun2.Trim, ssmallList, sFound)
                        If sFound <> "" Then
                            BestMatch = sFound
                        Else
                            BestMatch = sPrevMatch
                        End If
                    End If

                    ' 3 records that a grid row matched, and the check after the loop depends on
                    ' it.
                    MatchStage = 3
                    Exit For
                End If
            End If
        Next

        If (MatchStage = 0) Then
            CurrentAddress = sAptName
            FormattedAddress = ""
            FirstPart = ""
            ExtraInfo = ""
        End If
    End Sub

    ''' <summary>
    ''' Searches sList for a numbered form of sGugun, whose last character must be 동, 리, 로, 가 or 읍.
    ''' On a hit it writes the digit plus a space to ssmallList and the matched fragment to sGugun1.
    ''' BestMatch and ssmallList are cleared on entry, while sGugun1 keeps its old value when
    ''' nothing matches.
    ''' </summary>
    Public Sub FindNumberedSuffix(ByVal sList As String, ByRef ssmallList As String, ByVal sGugun As String, ByRef sGugun1 As String)

        BestMatch = ""
        ssmallList = ""

        ' sGugun 동/리/로/가/읍 유무 체크 후 숫자 유무 체크
        Dim sAptName As String = ""
        Dim iFirstNum As Integer, iSecondNum As Integer, iThirdNum As Integer
        If (Mid(sGugun, sGugun.Length, 1) = "동" Or Mid(sGugun, sGugun.Length, 1) = "리" Or Mid(sGugun, sGugun.Length, 1) = "로" Or Mid(sGugun, sGugun.Length, 1) = "가" Or Mid(sGugun, sGugun.Length, 1) = "읍") Then
            ' Drops the suffix character, so '가나동' becomes the stem '가나'.
            sAptName = Mid(sGugun, 1, sGugun.Length - 1)
        Else
            Exit Sub
        End If

        For iFirstNum = 1 To 9
            ' Str puts a leading space before a positive number, hence the Trim. This pattern is
            ' stem, digit, space, as in '가나3 ', and only digits 1 to 9 are tried.
            If (sList.IndexOf(sAptName & Str(iFirstNum).Trim & " ") >= 0) Then
                ssmallList = Str(iFirstNum).Trim & " " : sGugun1 = sAptName & Str(iFirstNum).Trim & " "
                Exit For
            End If
        Next

        ' A hit on the first pattern ends the search. Otherwise both later loops run, and a hit in
        ' the third overwrites one from the second.
        If (ssmallList <> "") Then
            Exit Sub
        End If

        For iSecondNum = 1 To 9
            ' The pattern is stem, digit, 동. For example, '가나동' finds '가나3동' and yields ssmallList
            ' '3 ' and sGugun1 '가나3동'.
            If (sList.IndexOf(sAptName & Str(iSecondNum).Trim & "동") >= 0) Then
                ssmallList = Str(iSecondNum).Trim & " " : sGugun1 = sAptName & Str(iSecondNum).Trim & "동"
                Exit For
            End If
        Next

        For iThirdNum = 1 To 9
            ' This pattern is the full name, then a digit, then a space, as in '가나동3 '.
            If (sList.IndexOf(sGugun & Str(iThirdNum).Trim & " ") >= 0) Then
                ssmallList = Str(iThirdNum).Trim & " " : sGugun1 = sGugun & Str(iThirdNum).Trim & " "
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs only when iLength exceeds the length of sNowSung, and then starts ikounttlo at iLength.
    ''' When a digit test passes, it strips 'N동' and 'N로' for N from 1 to 9 and rewrites each gs단위
    ''' constant into its paired constant. It then sets ikounttlo to the position of the result in
    ''' the first grid row that contains it and returns. sNowSung is ByRef, so the caller receives
    ''' the stripped text.
    ''' </summary>
    Public Sub NormalizeAddress(ByRef sNowSung As String, ByRef ikounttlo As Integer, ByVal iLength As Integer)

        If (iLength > sNowSung.Length) Then
            ikounttlo = iLength
        Else
            Exit Sub
        End If

        ' From here on, errors are skipped statement by statement.
        On Error Resume Next

        Dim i As Integer, ii As Integer, sTAptName As String, bOverGap As Boolean
        Dim bFlag As Boolean = False

        For i = 1 To 9 '동/로/가 숫자가 포함된 경우 9 동까지만

            bOverGap = False

            If (sNowSung.IndexOf(i) > 0) Then
                sNowSung = sNowSung.Replace("1동", "")
                sNowSung = sNowSung.Replace("2동", "")
                sNowSung = sNowSung.Replace("3동", "")
                sNowSung = sNowSung.Replace("4동", "")
                sNowSung = sNowSung.Replace("5동", "")
                sNowSung = sNowSung.Replace("6동", "")
                sNowSung = sNowSung.Replace("7동", "")
                sNowSung = sNowSung.Replace("8동", "")
                sNowSung = sNowSung.Replace("9동", "")
                sNowSung = sNowSung.Replace("1로", "")
                sNowSung = sNowSung.Replace("2로", "")
                sNowSung = sNowSung.Replace("3로", "")
                sNowSung = sNowSung.Replace("4로", "")
                sNowSung = sNowSung.Replace("5로", "")
                sNowSung = sNowSung.Replace("6로", "")
                sNowSung = sNowSung.Replace("7로", "")
                sNowSung = sNowSung.Replace("8로", "")
                sNowSung = sNowSung.Replace("9로", "")
                sNowSung = sNowSung.Replace(gs1단위, gs10단위)
                sNowSung = sNowSung.Replace(gs2단위, gs20단위)
                sNowSung = sNowSung.Replace(gs3단위, gs30단위)
                sNowSung = sNowSung.Replace(gs4단위, gs40단위)
                sNowSung = sNowSung.Replace(gs5단위, gs50단위)

                For ii = 0 To frm_E상점주문지도포함_POS.dbg아파트검색_202005.RowCount - 1

                    '신율 2차 성정자이(e편한세상목련아파트)

                    sTAptName = frm_E상점주문지도포함_POS.dbg아파트검색_202005.Rows(ii).Cells(gm_knMapCol기본주소).Value.ToString.Trim
                    ' Reset for each row. If no row contains the text, ikounttlo ends as -1 and
                    ' the next digit is tried.
                    ikounttlo = -1

                    ikounttlo = sTAptName.IndexOf(sNowSung)
                    If ikounttlo >= 0 Then

                        bOverGap = True

                        Exit For

                    End If

                Next

                ' A match ends the whole routine, leaving ikounttlo at the match position.
                If (bOverGap = True) Then
                    Exit Sub
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds FormattedAddress, also returned through sALLADDR_PREVIOUS_RESULT. It cuts leading
    ''' text off sAddress, then deletes the two known address strings, their forms without
    ''' gm_kimsAAsterisk, and the two apartment unit patterns. Prefix detection runs only when
    ''' sOtherAddr arrives empty; a supplied value is used as given.
    ''' </summary>
    Public Sub BuildFormattedAddress(ByVal sAddress As String, ByVal sOtherAddr As String, ByVal sALLADDR_OTHERLESSNO As String, ByVal sALLADDR_PREVIOUS As String, ByRef sALLADDR_PREVIOUS_RESULT As String)

        '지번아파트기번호 제거(당산서로1가 35-29 벽산큰마을아파트106동 304호 => 벽산큰마을아파트 106동 304호
        On Error Resume Next

        ' Cleared first so the previous call's result is not carried over.
        FormattedAddress = ""

        '다른주소에서 기본주소, 예비주소 제거
        Dim index_1 As Integer = -1
        Dim index_2 As Integer = -1
        Dim index_3 As Integer = -1
        Dim index_4 As Integer = -1
        Dim stmp = ""
        Dim sAllAddrOtherBasic = ""
        Dim sAllAddrOtherPrevious = ""

        If sOtherAddr = "" Then

            '도로명 터진 주소도 부분일치로 찾아서 다른주소에서 제거하되, 동명검색 포기했으므로 인덱스 1에서만 판단.
            If (sALLADDR_OTHERLESSNO.Trim <> "") Then
                index_1 = sAddress.IndexOf(sALLADDR_OTHERLESSNO)
                ' An index above 1 needs at least two characters before the match. That leading
                ' text becomes sOtherAddr and every occurrence of it is removed; for example, 'AB
                ' CD 12' with 'CD' gives sOtherAddr 'AB ' and sAddress 'CD 12'.
                If index_1 > 1 Then
                    sOtherAddr = Mid(sAddress, 1, index_1)
                    sAddress = sAddress.Replace(sOtherAddr, "").Trim
                End If

                ' A second try with the asterisk-free form runs on the already shortened sAddress
                ' and can replace sOtherAddr.
                sAllAddrOtherBasic = sALLADDR_OTHERLESSNO.Replace(gm_kimsAAsterisk, "")
                index_2 = sAddress.IndexOf(sAllAddrOtherBasic)
                If index_2 > 1 Then
                    sOtherAddr = Mid(sAddress, 1, index_2)
                    sAddress = sAddress.Replace(sOtherAddr, "").Trim
                End If
            End If

            ' The same two-step prefix cut is repeated with the previous-address string.
            If (sALLADDR_PREVIOUS.Trim <> "") Then
                index_3 = sAddress.IndexOf(sALLADDR_PREVIOUS)
                If index_3 > 1 Then
                    sOtherAddr = Mid(sAddress, 1, index_3)
                    sAddress = sAddress.Replace(sOtherAddr, "").Trim
                End If

                sAllAddrOtherPrevious = sALLADDR_PREVIOUS.Replace(gm_kimsAAsterisk, "")
                index_4 = sAddress.IndexOf(sAllAddrOtherPrevious)
                If index_4 > 1 Then
                    sOtherAddr = Mid(sAddress, 1, index_4)
                    sAddress = sAddress.Replace(sOtherAddr, "").Trim
                End If
            End If

        End If

        If (sOtherAddr <> "") Then
            ' Continuing the example, 'CD 12 ' with 'AB ' removed trims to 'CD 12'.
            FormattedAddress = (sAddress & " ").Replace(sOtherAddr, "").Trim
        Else
            FormattedAddress = sAddress
        End If

        If (sALLADDR_OTHERLESSNO.Trim <> "") Then
            ' A space is appended before each Replace and trimmed afterwards, so a pattern ending
            ' in a space can still match at the end of the text. In the example, removing 'CD'
            ' leaves '12'.
            FormattedAddress = FormattedAddress & " "
            FormattedAddress = FormattedAddress.Replace(sALLADDR_OTHERLESSNO, "").Trim
            stmp = sALLADDR_OTHERLESSNO.Replace(gm_kimsAAsterisk, "").Trim
            FormattedAddress = FormattedAddress & " "
            FormattedAddress = FormattedAddress.Replace(stmp, "").Trim
        End If

        If (sALLADDR_PREVIOUS.Trim <> "") Then
            FormattedAddress = FormattedAddress & " "
            FormattedAddress = FormattedAddress.Replace(sALLADDR_PREVIOUS, "").Trim
            stmp = sALLADDR_PREVIOUS.Replace(gm_kimsAAsterisk, "").Trim
            ' This guard keeps an empty pattern out of String.Replace, which rejects an empty old
            ' value.
            If stmp <> "" Then
                FormattedAddress = FormattedAddress & " "
                FormattedAddress = FormattedAddress.Replace(stmp, "").Trim
            End If

        End If

        'SK아파트동호 제거
        If (FormattedAddress <> "") Then
            ' The unit-number patterns are removed last, after the address strings are already
            ' gone.
            FormattedAddress = (FormattedAddress & gm_ksMapSpace).Replace(gm_ksSpaceSKAptDongHo, "").Trim
        End If
        'BANANA아파트동호 제거
        If (FormattedAddress <> "") Then
            FormattedAddress = (FormattedAddress & gm_ksMapSpace).Replace(gm_ksSpaceBananAptDongHo, "").Trim
        End If

        sALLADDR_PREVIOUS_RESULT = FormattedAddress

    End Sub

    ''' <summary>
    ''' Resets the module's match fields and the shared session, settings and connection values to
    ''' empty, False or zero before a new lookup. Setting MatchStage to 0 lets a later
    ''' ResolveCurrentAddress call reach its no-match branch.
    ''' </summary>
    Public Sub ResetState()

        HasResult = False
        PendingText = ""

        HasResult = False

        InputText = ""

        DefaultAddress = ""
        SearchToken = ""
        PreviousQuery = ""

        ComparedValue = ""

        BuildingNumber = ""
        UnitNumber = ""
        MatchStage = 0
        RegionName = ""
        StreetName = ""

        BestMatch = ""

        CurrentAddress = ""

        FormattedAddress = ""
        SecondaryAddress = ""
        FirstPart = ""
        ExtraInfo = ""
        LastSearch = ""
        DetailText = ""
        NoteText = ""

        Monitoring.SessionState.LastStatus = ""
        Monitoring.SessionState.LastDetail = ""
        Monitoring.SessionState.LastCode = ""

        DataAccess.SettingsLoader.ErrorText = ""
        DataAccess.SettingsLoader.SecondaryKey = ""
        DataAccess.SettingsLoader.ClientEmail = ""
        DataAccess.SettingsLoader.ClientName = ""

        DeliveryConfig.ConnectionConfig.HostName = ""

        Monitoring.SessionState.RequestCount = 0


        DeliveryConfig.ConnectionConfig.HostName = ""

        DataAccess.SettingsLoader.IsEnabled = False
        DataAccess.SettingsLoader.BatchName = ""

        DataAccess.SettingsLoader.ErrorText = ""
        DataAccess.SettingsLoader.SecondaryKey = ""
        DataAccess.SettingsLoader.Label = ""
        DataAccess.SettingsLoader.ClientName = ""
        DataAccess.SettingsLoader.ClientEmail = ""
        DataAccess.SettingsLoader.CustomerCode = ""
        DataAccess.SettingsLoader.Region = ""
        DataAccess.SettingsLoader.Note = ""

        DataAccess.SettingsLoader.ElapsedTicks = 0

    End Sub

End Module
End Namespace
