' Part of a module that tidies address text and works out a delivery charge for the session.
' Initialize clears the session selections, runs NormalizeAddress, and copies its results into
' SessionState only when the address yielded both extra info and a first part. CalculateCharge and
' CalculateTotal each call LookUpPlanAmount first, which sets SharedUpdateStyle, and fall back to
' QueryAmounts, whose two single-value database reads may also set SessionState.HasSurcharge and
' Surcharge. TryComputeDistance stores a whole-number distance text in
' ConnectionConfig.ServiceName, and ApplyGridReplacement swaps a store name found in the address
' for its code from the store grid.
Imports System.Text
Imports Monitoring
Imports DeliveryConfig

Namespace AddressLookup
Partial Module AddressFormatter

    ''' <summary>
    ''' Reset to False by LookUpPlanAmount and then handed to the plan lookup; both charge methods
    ''' read it right after that call to decide whether a zero plan amount with flag 0 becomes the
    ''' final charge of zero.
    ''' </summary>
    Private SharedUpdateStyle As Boolean

    ''' <summary>
    ''' Strips from the end of text the words it shares with the end of other, comparing the last
    ''' words of both and stepping backward while they are equal. For example, if the text ends in
    ''' words "B C" and other ends in "X B C", C and then B are cut and the rest of text is returned
    ''' trimmed, provided neither character check below stops the walk first.
    ''' </summary>
    Private Function TrimMatchingSuffix(ByVal text As String, ByVal other As String) As String
        Dim cutAt As Integer
        Dim textWords, otherWords As Integer
        Dim cleanOther, cleanText, otherWord, word, result As String
        cleanText = ""
        textWords = 0
        cleanOther = ""
        Dim i, j As Integer
        cutAt = 0
        word = ""
        ' Both strings get the same kind of table-driven replacement and a trim before words are
        ' counted, so the positions GetWordAt returns refer to these cleaned forms.
        cleanText = text.Replace(StringTable.StringTable.GetString(710138), StringTable.StringTable.GetString(710146)).Trim
        cleanOther = other.Replace(StringTable.StringTable.GetString(710152), StringTable.StringTable.GetString(710160)).Trim
        ' Count the words in each string, up to 100; counting stops at the first empty word, so
        ' textWords and otherWords stay 0 for an empty input.
        For i = 1 To 100
            word = GetWordAt(cleanText, i)
            If Not (word.Equals("")) Then
                textWords = i
            Else
                Exit For
            End If
        Next

        For j = 1 To 100
            word = GetWordAt(cleanOther, j)
            If Not (word.Equals("")) Then
                otherWords = j
            Else
                Exit For
            End If
        Next

        result = cleanText
        ' textWords and otherWords fall in step, one per matching pair, so each pass compares the
        ' current last word of the shortened text with the word at the same distance from the end
        ' of other.
        While textWords > 0 Or otherWords > 0
            word = GetWordAt(cleanText, textWords)
            otherWord = GetWordAt(cleanOther, otherWords)
            ' RemoveCharacters returns its input unchanged only when every character is in the
            ' table's set, so the walk stops at a word made wholly of those characters, and also
            ' at an empty word.
            If (RemoveCharacters(word, StringTable.StringTable.GetString(710166)).Equals(word)) Then
                Exit While
            End If

            ' Stops when the other word, reduced to the table's characters, equals the text word.
            If (RemoveCharacters(otherWord, StringTable.StringTable.GetString(710190)).Equals(word)) Then
                Exit While
            End If
            If (word.Equals(otherWord)) Then
                ' The matched word is the last word of result, so its last occurrence is where
                ' that trailing word starts; cutting there drops it along with the space before
                ' it, after Trim.
                cutAt = result.LastIndexOf(word)
                result = result.Substring(0, cutAt).Trim
                textWords = textWords - 1
                otherWords = otherWords - 1

            Else
                Exit While
            End If
        End While
        Return result
    End Function

    ''' <summary>
    ''' Comparing the result with the input shows whether every character of text is in allowed,
    ''' which is how TrimMatchingSuffix uses it; an empty text gives an empty result.
    ''' </summary>
    Private Function RemoveCharacters(ByVal text As String, ByVal allowed As String) As String
        ' 첫번째 문자열에서 두번째 문자열에 없는 문자는 제거하고 반환함.
        Dim kept As New StringBuilder
        Dim j As Integer
        Dim ch As String
        For j = 0 To text.Length - 1
            ch = text.Substring(j, 1)
            If allowed.IndexOf(ch) >= 0 Then
                kept.Append(ch)
            End If
        Next
        Return kept.ToString
    End Function

    ''' <summary>
    ''' Sets both InputText and DefaultAddress to the raw text and clears ExtraInfo before
    ''' normalising, so nothing left from an earlier address reaches the SessionState copy below.
    ''' </summary>
    Public Sub Initialize(ByVal addressText As String)
        InputText = addressText

        DefaultAddress = addressText
        ExtraInfo = ""
        Dim bl As Boolean = False
        '변수 클리어
        SessionState.SelectedDetail = ""
        SessionState.SelectedSearch = ""
        SessionState.SelectedMatch = ""
        SessionState.SelectedNote = ""
        SessionState.SelectedFirstPart = ""
        SessionState.SelectedExtraInfo = ""
        SessionState.SelectedRemark = ""

        NormalizeAddress(bl)

        ' When either ExtraInfo or FirstPart is empty the session selections stay cleared;
        ' otherwise six of them are filled, with SelectedNote set to empty and SelectedRemark left
        ' empty.
        If ExtraInfo = "" Or FirstPart = "" Then

        Else
            SessionState.SelectedDetail = DetailText
            SessionState.SelectedSearch = LastSearch
            SessionState.SelectedMatch = BestMatch
            SessionState.SelectedNote = ""
            SessionState.SelectedFirstPart = FirstPart
            SessionState.SelectedExtraInfo = ExtraInfo
        End If
    End Sub

    ''' <summary>
    ''' Scans StoreGrid rows in order for a store name contained in addressText; replaced stays
    ''' False unless a row's name differs from its code and a replacement is made.
    ''' </summary>
    Public Sub ApplyGridReplacement(ByRef addressText As String, ByRef replaced As Boolean)

        Dim h As String, storeCode As String, row As Integer, storeName As String
        h = ""
        replaced = False

        If My.Forms.frm_E상점주문지도포함_POS.StoreGrid.RowCount > 0 Then
            storeName = ""
            storeCode = ""

            For row = 0 To My.Forms.frm_E상점주문지도포함_POS.StoreGrid.RowCount - 1
                storeName = My.Forms.frm_E상점주문지도포함_POS.StoreGrid.Rows(row).Cells(StringTable.StringTable.GetString(710214)).Value.ToString.Trim
                If storeName <> "" AndAlso addressText.IndexOf(storeName) >= 0 Then
                    storeCode = My.Forms.frm_E상점주문지도포함_POS.StoreGrid.Rows(row).Cells(StringTable.StringTable.GetString(710224)).Value.ToString.Trim
                    ' A row whose name equals its code changes nothing, and the scan goes on to
                    ' the next row.
                    If storeName.Trim = storeCode.Trim Then

                    Else

                        '상점명이 공백이 아닌경우 '대리점약호'로 대체한다.
                        If Not (storeName.Trim = "") Then

                            ' Existing occurrences of the code are removed first, so after the
                            ' name is swapped for the code plus the table suffix, the code does
                            ' not also remain at its old place.
                            If Not (addressText.IndexOf(storeCode) < 0) Then
                                addressText = addressText.Replace(storeCode, "")
                            End If

                            addressText = addressText.Replace(storeName, storeCode & StringTable.StringTable.GetString(710236))
                            addressText = addressText.Replace(StringTable.StringTable.GetString(710242), StringTable.StringTable.GetString(710250))
                            replaced = True
                        End If

                        ' Only the first matching row with a differing code is applied; the sub
                        ' returns right after it.
                        Exit Sub
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds the charge from BaseCharge plus a step charge for the amount above BaseThreshold,
    ''' then lets a plan amount or a district amount from the database take precedence.
    ''' </summary>
    Public Sub CalculateCharge(ByVal matchedArea As String)
        SessionState.ChargeAmount = 0

        Dim stepCharge As Long, excess As Long
        excess = CurrentTotal - SessionState.BaseThreshold

        stepCharge = 0
        If excess > 0 Then
            If SessionState.StepSize > 0 Then
                ' Rounds partial steps up: CurrentTotal 2500, BaseThreshold 1000, StepSize 500 and
                ' StepCharge 300 give excess 1500, Int(1999 / 500) = 3 and a step charge of 900;
                ' an excess of 1200 also gives Int(1699 / 500) = 3, so 900.
                stepCharge = Int((excess + SessionState.StepSize - 1) / SessionState.StepSize) * SessionState.StepCharge

            End If
        End If


        ' RemainingAmount keeps the raw difference, which is negative when the total is below the
        ' threshold, while RoundedCharge keeps the step charge.
        RemainingAmount = CurrentTotal - SessionState.BaseThreshold
        RoundedCharge = stepCharge

        ' This first charge is replaced in every branch below; it reads HasSurcharge before
        ' QueryAmounts runs, and unlike CalculateTotal this method does not clear HasSurcharge
        ' first, so a flag left by an earlier call still counts.
        If SessionState.HasSurcharge = True Then
            SessionState.ChargeAmount = SessionState.BaseCharge + stepCharge + SessionState.Surcharge
        Else
            SessionState.ChargeAmount = SessionState.BaseCharge + stepCharge
        End If

        Dim lookedUpAmount As Long = 0
        Dim resultFlag As Integer = 0

        Call LookUpPlanAmount(lookedUpAmount, resultFlag)

        ' A nonzero plan amount with flag 0 wins outright; a zero plan amount with flag 0 gives a
        ' charge of zero only when the lookup set SharedUpdateStyle; every other case falls
        ' through to the district query.
        If resultFlag = 0 And lookedUpAmount <> 0 Then
            SessionState.ChargeAmount = lookedUpAmount

        ElseIf SharedUpdateStyle = True And lookedUpAmount = 0 And resultFlag = 0 Then
            SessionState.ChargeAmount = lookedUpAmount

        Else

            Dim districtAmount As Long = 0
            Dim surchargeAmount As Long = 0

            QueryAmounts(districtAmount, surchargeAmount)

            Dim extra As Long = 0

            If SessionState.HasSurcharge = True Then

                extra = SessionState.Surcharge

            Else

                extra = 0
            End If

            ' Example: district 3000, surcharge 500, plan amount 0 gives 3500; with no district
            ' amount, the base-plus-step charge stands in, plus the same extras.
            If districtAmount > 0 Then
                SessionState.ChargeAmount = districtAmount + extra + lookedUpAmount

            Else

                SessionState.ChargeAmount = SessionState.BaseCharge + stepCharge + extra + lookedUpAmount

            End If
        End If

    End Sub


    ''' <summary>
    ''' Each query is put together from table fragments plus Title, Category and BestMatch with
    ''' single quotes doubled, and each result is parsed as Long after a table prefix, so Long.Parse
    ''' throws if the combined text is not a whole number.
    ''' </summary>
    Public Sub QueryAmounts(ByRef districtAmount As Long, ByRef surchargeAmount As Long)
        Dim h, k As String
        Dim sql As String = ""
        sql = StringTable.StringTable.GetString(710256)

        '호수에 값이 설정되어 있지 않으면. 호수 조건은 추가하지 않는다.
        If Not (BestMatch = "") Then
            h = BestMatch & StringTable.StringTable.GetString(710370)
            h = h.Replace(StringTable.StringTable.GetString(710376), StringTable.StringTable.GetString(710384))

            sql = sql & StringTable.StringTable.GetString(710390) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710424) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710452) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710494) & _
                 Replace(h, "'", "''") & StringTable.StringTable.GetString(710508)
        Else
            sql = sql & StringTable.StringTable.GetString(710520) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710554) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710582) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710614)

        End If

        districtAmount = Long.Parse(StringTable.StringTable.GetString(710622) & DataAccess.Connections.SqlConnections.Database.GetOneValue(sql))
        sql = ""
        sql = StringTable.StringTable.GetString(710628)
        '호수에 값이 설정되어 있지 않으면. 호수 조건은 추가하지 않는다.
        If Not (BestMatch = "") Then
            k = BestMatch & StringTable.StringTable.GetString(710744)
            k = k.Replace(StringTable.StringTable.GetString(710750), StringTable.StringTable.GetString(710758))

            sql = sql & StringTable.StringTable.GetString(710764) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710798) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710826) & Replace(BestMatch.Trim, "'", "''") & _
                    StringTable.StringTable.GetString(710868) & Replace(k, "'", "''") & StringTable.StringTable.GetString(710882)

        Else
            sql = sql & StringTable.StringTable.GetString(710894) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710928) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710956) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710988)
        End If

        surchargeAmount = Long.Parse(StringTable.StringTable.GetString(710996) & DataAccess.Connections.SqlConnections.Database.GetOneValue(sql))

        ' A zero surcharge leaves HasSurcharge and Surcharge as they were; only callers that reset
        ' them beforehand, as CalculateTotal does, get a clean state.
        If Not (surchargeAmount = 0) Then

            SessionState.HasSurcharge = True

            SessionState.Surcharge = surchargeAmount
        End If

    End Sub


    ''' <summary>
    ''' Takes the four ConnectionConfig values as start and end coordinates, runs each through
    ''' ParseCoordinate, and sets hasDistance to say whether a nonzero truncated distance came out.
    ''' </summary>
    Public Sub TryComputeDistance(ByRef hasDistance As Boolean)

        Dim startLat, startLng, endLat, endLng As String
        startLat = ConnectionConfig.DatabaseName
        startLng = ConnectionConfig.ApplicationName
        endLat = ConnectionConfig.FilePath
        endLng = ConnectionConfig.LogPath

        Dim distanceText As String = ""

        If (SessionState.MapMode = 1 Or SessionState.RouteMode = 1) And SessionState.UseStraightLine = False Then
            ' Fix drops the fraction, so a result under one meter gives 0 and the kilometer call
            ' is tried next; when that also truncates to 0 the sub ends with no distance.
            distanceText = "" & Fix(DistanceCalculator.CalculateDistance(ApplicationExit.ValueConverter.ParseCoordinate(startLat), ApplicationExit.ValueConverter.ParseCoordinate(startLng), ApplicationExit.ValueConverter.ParseCoordinate(endLat), ApplicationExit.ValueConverter.ParseCoordinate(endLng), DistanceCalculator.DistanceUnit.Meters))
            If Val(distanceText) = 0 Then
                distanceText = "" & Fix(DistanceCalculator.CalculateDistance(ApplicationExit.ValueConverter.ParseCoordinate(startLat), ApplicationExit.ValueConverter.ParseCoordinate(startLng), ApplicationExit.ValueConverter.ParseCoordinate(endLat), ApplicationExit.ValueConverter.ParseCoordinate(endLng), DistanceCalculator.DistanceUnit.Kilometers))

                If Val(distanceText) = 0 Then
                    hasDistance = False
                    Exit Sub
                End If
            End If

        Else

            distanceText = "" & Fix(My.Forms.frm_E상점주문지도포함_POS.MapGetDistance(ApplicationExit.ValueConverter.ParseCoordinate(startLat), ApplicationExit.ValueConverter.ParseCoordinate(startLng), ApplicationExit.ValueConverter.ParseCoordinate(endLat), ApplicationExit.ValueConverter.ParseCoordinate(endLng)))
        End If

        If Val(distanceText) = 0 Then
            hasDistance = False
        Else
            hasDistance = True
            ' ServiceName is written only for a nonzero distance; a zero result leaves the earlier
            ' value in place.
            ConnectionConfig.ServiceName = distanceText
        End If
    End Sub

    ''' <summary>
    ''' Starts from DefaultCharge instead of base plus step, and resets HasSurcharge and ExtraAmount
    ''' before querying, so only a surcharge found by this call's QueryAmounts is added.
    ''' </summary>
    Public Sub CalculateTotal(ByVal matchedArea As String)
        SessionState.ChargeAmount = 0
        Dim resultFlag As Integer = 0
        BaseAmount = SessionState.DefaultCharge
        SessionState.ChargeAmount = BaseAmount

        Dim lookedUpAmount As Long = 0

        Call LookUpPlanAmount(lookedUpAmount, resultFlag)
        If resultFlag = 0 And Not (lookedUpAmount = 0) Then
            SessionState.ChargeAmount = lookedUpAmount

        ElseIf SharedUpdateStyle = True And lookedUpAmount = 0 And resultFlag = 0 Then

            SessionState.ChargeAmount = lookedUpAmount

        Else

            Dim districtAmount As Long = 0
            Dim surchargeAmount As Long = 0

            SessionState.HasSurcharge = False
            ExtraAmount = 0

            Call QueryAmounts(districtAmount, surchargeAmount)

            Dim extra As Long = 0

            If SessionState.HasSurcharge = True Then

                extra = SessionState.Surcharge

            Else

                extra = 0
            End If

            ' With no district amount, flag 1 with a nonzero plan amount adds it to DefaultCharge,
            ' for example 3000 + 500 = 3500; in any other case DefaultCharge stands and no
            ' surcharge is added.
            If districtAmount > 0 Then

                SessionState.ChargeAmount = districtAmount + extra + lookedUpAmount

            ElseIf Not (lookedUpAmount = 0) And resultFlag = 1 Then

                SessionState.ChargeAmount = SessionState.ChargeAmount + lookedUpAmount
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears SharedUpdateStyle, then asks the plan lookup using Category, Title, the FilePath and
    ''' LogPath values and ErrorCount; afterwards the code reads resultValue, resultCode,
    ''' SharedUpdateStyle and found.
    ''' </summary>
    Public Sub LookUpPlanAmount(ByRef planAmount As Long, ByRef feeMode As Integer)

        Dim matchedArea As String = BestMatch

        Dim amount As Long = 0
        Dim handled As Boolean = False
        Dim resultValue As Long = 0
        Dim resultCode As Integer = 0
        Dim otherValue As Long = 0
        Dim otherCode As Integer = 0
        Dim found As Boolean = False
        SharedUpdateStyle = False
        If Not MapHelper.OrderSubmitter.요금제검색해서_적용금액을돌려주기_20170202_변경(SessionState.Category, SessionState.Title, ConnectionConfig.FilePath, ConnectionConfig.LogPath, ConnectionConfig.ErrorCount, resultValue, otherValue, otherCode, resultCode, SharedUpdateStyle, found) Then

            resultValue = 0
            otherValue = 0
            handled = True
            feeMode = 0

            ' When the lookup fails and nothing was found, feeMode is 0 and planAmount is left unchanged.
            If Not found Then

                resultValue = 0
                otherValue = 0
                handled = True
                feeMode = 0

                Exit Sub

            End If

            ' When the lookup fails but found is set, the amount the form gives for BestMatch
            ' becomes planAmount, and feeMode is still taken from resultCode below, not from the 0
            ' set above.
            My.Forms.frm_E상점주문지도포함_POS.해당동에_설정된_금액을_읽어오기(matchedArea, amount)
            resultValue = amount

        Else
            handled = True
        End If
        feeMode = resultCode
        planAmount = resultValue
    End Sub

End Module
End Namespace
