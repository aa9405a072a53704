Imports Monitoring
Imports DeliveryConfig

Namespace AddressLookup
Partial Module AddressFormatter

    ''' <summary>
    ''' The main address tag of the order text ProcessReceiptXml is working on.
    ''' </summary>
    Dim MainAddress As String = ""
    ''' <summary>
    ''' The street name of the last location parse; empty when it had none.
    ''' </summary>
    Dim Thoroughfare As String = ""
    ''' <summary>
    ''' The call status SubmitSalesVoucher compares the stored one against and writes with the slip.
    ''' </summary>
    Dim _callStatus As String = ""
    ''' <summary>
    ''' The district that replaces a placeholder match in SubmitSalesVoucher.
    ''' </summary>
    Dim _defaultMatch As String = ""

    ' Markers of the map's area names: the dong, li and ro endings, the separator, and the asterisk
    ' that flags an address key.
    Const gm_ksMapDong As String = "동"
    Const gm_ksMapLi As String = "리"
    Const gm_ksMapRo As String = "로"
    Const gm_ksMapSpace As String = " "
    Const gm_kimsAAsterisk As String = "*"
    ''' <summary>
    ''' Column of the base address in the apartment search grid, the name column the other lookups
    ''' read as Cells(0).
    ''' </summary>
    Const gm_knMapCol기본주소 As Integer = 0
    ' The texts of these markers are not in the code, like the hidden strings: they answer "", and
    ' the callers' error handling skips a Replace that gets an empty search text.
    Const gm_ksMapSgmGugunDong As String = ""
    Const gm_ksSpaceSKAptDongHo As String = ""
    Const gm_ksSpaceBananAptDongHo As String = ""
    Const gs1단위 As String = ""
    Const gs2단위 As String = ""
    Const gs3단위 As String = ""
    Const gs4단위 As String = ""
    Const gs5단위 As String = ""
    Const gs10단위 As String = ""
    Const gs20단위 As String = ""
    Const gs30단위 As String = ""
    Const gs40단위 As String = ""
    Const gs50단위 As String = ""

    ''' <summary>
    ''' Columns of the district comparison grid that MatchGridRow reads.
    ''' </summary>
    Friend Enum 동이름비교_BF_2020
        동이름비교_BF = 0
        지역명 = 1
        지역명To동명자리한글문자 = 2
        동거리 = 3
        동이름 = 4
        주소 = 5
        총거리 = 6
    End Enum

    ''' <summary>
    ''' found is True when the delivery area list holds an item for the name (FindMatchingItem).
    ''' </summary>
    Private Sub FindListItem(ByVal name As String, ByRef found As Boolean)
        Dim listed As String = ""
        FindMatchingItem(name, listed)
        found = (listed <> "")
    End Sub

    ''' <summary>
    ''' Removes the last occurrence of part from text. An empty part, or one not found, leaves the
    ''' text as it is.
    ''' </summary>
    Private Function RemoveLastOccurrence(ByVal text As String, ByVal part As String) As String
        If part = "" Then Return text
        Dim pos As Integer = text.LastIndexOf(part)
        If pos < 0 Then Return text
        Return text.Remove(pos, part.Length)
    End Function

    ''' <summary>
    ''' Finds a numbered unit of the group in the text: the first word made of digits followed by the
    ''' group text, such as "2" and the group, becomes matchNumber and found turns True. An empty
    ''' group finds nothing and leaves both as they were.
    ''' </summary>
    Private Sub DetectFormat(ByVal text As String, ByRef matchNumber As String, ByRef found As Boolean, ByVal group As String)
        If group = "" Then Return
        For Each word As String In text.Split(" "c)
            If word.Length > group.Length AndAlso word.EndsWith(group) Then
                Dim number As String = word.Substring(0, word.Length - group.Length)
                If number.Length > 0 AndAlso number.All(AddressOf Char.IsDigit) Then
                    matchNumber = word
                    found = True
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Section pricing: the base charge plus the extra fee of the distance band (start, end, fee in
    ''' ConnectionConfig, read from the company settings) that holds CurrentTotal, the start counted
    ''' in and the end not. A looked-up or district amount then takes over as in CalculateCharge.
    ''' </summary>
    Private Sub ComputeTotal(ByVal matchedArea As String)
        SessionState.ChargeAmount = 0

        Dim bandFee As Long = 0
        For i As Integer = 0 To ConnectionConfig.DistanceBandFees.Length - 1
            If CurrentTotal >= ConnectionConfig.DistanceBandStarts(i) And CurrentTotal < ConnectionConfig.DistanceBandEnds(i) Then
                bandFee = ConnectionConfig.DistanceBandFees(i)
                Exit For
            End If
        Next

        RemainingAmount = CurrentTotal
        RoundedCharge = bandFee

        If SessionState.HasSurcharge = True Then
            SessionState.ChargeAmount = SessionState.BaseCharge + bandFee + SessionState.Surcharge
        Else
            SessionState.ChargeAmount = SessionState.BaseCharge + bandFee
        End If

        Dim lookedUpAmount As Long = 0
        Dim resultFlag As Integer = 0
        Call LookUpPlanAmount(lookedUpAmount, resultFlag)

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
            End If

            If districtAmount > 0 Then
                SessionState.ChargeAmount = districtAmount + extra + lookedUpAmount
            Else
                SessionState.ChargeAmount = SessionState.BaseCharge + bandFee + extra + lookedUpAmount
            End If
        End If
    End Sub

End Module
End Namespace
