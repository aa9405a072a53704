Imports System.Text
Imports Monitoring
Imports DeliveryConfig

Namespace AddressLookup
Partial Module AddressFormatter

    Private SharedUpdateStyle As Boolean

    Private Function TrimMatchingSuffix(ByVal e As String, ByVal g As String) As String
        Dim h As Integer
        Dim x, ag As Integer
        Dim y, ad, ae2, af, result As String
        ad = ""
        x = 0
        y = ""
        Dim i, j As Integer
        h = 0
        af = ""
        ad = e.Replace(StringTable.StringTable.GetString(710138), StringTable.StringTable.GetString(710146)).Trim
        y = g.Replace(StringTable.StringTable.GetString(710152), StringTable.StringTable.GetString(710160)).Trim
        ' Count the words in each string, up to 100; counting stops at the first empty word, so x
        ' and ag stay 0 for an empty input.
        For i = 1 To 100
            af = GetWordAt(ad, i)
            If Not (af.Equals("")) Then
                x = i
            Else
                Exit For
            End If
        Next

        For j = 1 To 100
            af = GetWordAt(y, j)
            If Not (af.Equals("")) Then
                ag = j
            Else
                Exit For
            End If
        Next

        result = ad
        ' Walk both word lists backward from the last word, dropping trailing words of the first
        ' string while they equal the words at the same place from the end of the second.
        While x > 0 Or ag > 0
            af = GetWordAt(ad, x)
            ae2 = GetWordAt(y, ag)
            ' Stop when the current word is made up only of characters from this set, so such a
            ' word is never trimmed.
            If (RemoveCharacters(af, StringTable.StringTable.GetString(710166)).Equals(af)) Then
                Exit While
            End If

            ' Stop when the second string's word, cut down to this character set, equals the
            ' current word.
            If (RemoveCharacters(ae2, StringTable.StringTable.GetString(710190)).Equals(af)) Then
                Exit While
            End If
            If (af.Equals(ae2)) Then
                ' LastIndexOf finds the trailing copy of the word, and everything from it onward
                ' is cut off.
                h = result.LastIndexOf(af)
                result = result.Substring(0, h).Trim
                x = x - 1
                ag = ag - 1

            Else
                Exit While
            End If
        End While
        Return result
    End Function

    Private Function RemoveCharacters(ByVal e As String, ByVal g As String) As String
        ' 첫번째 문자열에서 두번째 문자열에 없는 문자는 제거하고 반환함.
        Dim y As New StringBuilder
        Dim j As Integer
        Dim s As String
        ' Checks one character at a time, so an empty first string returns an empty string.
        For j = 0 To e.Length - 1
            s = e.Substring(j, 1)
            If g.IndexOf(s) >= 0 Then
                y.Append(s)
            End If
        Next
        Return y.ToString
    End Function

    Public Sub Initialize(ByVal e As String)
        InputText = e

        DefaultAddress = e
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

        ' The selection is copied only when both ExtraInfo and FirstPart were filled in by the
        ' normalization.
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

    Public Sub ApplyGridReplacement(ByRef e As String, ByRef g As Boolean)

        Dim h As String, j As String, k As Integer, n As String
        h = ""
        g = False

        If My.Forms.frm_E상점주문지도포함_POS.StoreGrid.RowCount > 0 Then
            n = ""
            j = ""

            ' Only the first row whose name occurs in the text and differs from its code is used;
            ' rows whose name equals their code are skipped and the scan goes on.
            For k = 0 To My.Forms.frm_E상점주문지도포함_POS.StoreGrid.RowCount - 1
                n = My.Forms.frm_E상점주문지도포함_POS.StoreGrid.Rows(k).Cells(StringTable.StringTable.GetString(710214)).Value.ToString.Trim
                If n <> "" AndAlso e.IndexOf(n) >= 0 Then
                    j = My.Forms.frm_E상점주문지도포함_POS.StoreGrid.Rows(k).Cells(StringTable.StringTable.GetString(710224)).Value.ToString.Trim
                    If n.Trim = j.Trim Then

                    Else

                        '상점명이 공백이 아닌경우 '대리점약호'로 대체한다.
                        If Not (n.Trim = "") Then

                            ' Existing copies of the code are removed first so the replacement
                            ' does not leave the code twice.
                            If Not (e.IndexOf(j) < 0) Then
                                e = e.Replace(j, "")
                            End If

                            e = e.Replace(n, j & StringTable.StringTable.GetString(710236))
                            e = e.Replace(StringTable.StringTable.GetString(710242), StringTable.StringTable.GetString(710250))
                            g = True
                        End If

                        Exit Sub
                    End If
                End If
            Next

        End If

    End Sub

    Public Sub CalculateCharge(ByVal e As String)
        SessionState.ChargeAmount = 0

        Dim m As Long, rowCode As Long
        ' Step charge is the excess over the threshold rounded up to whole steps, for example
        ' excess 2500, step 1000 and step charge 500 gives 3 steps and 1500.
        rowCode = CurrentTotal - SessionState.BaseThreshold

        m = 0
        If rowCode > 0 Then
            ' A step size of zero or less adds no step charge and avoids dividing by zero.
            If SessionState.StepSize > 0 Then
                m = Int((rowCode + SessionState.StepSize - 1) / SessionState.StepSize) * SessionState.StepCharge

            End If
        End If


        RemainingAmount = CurrentTotal - SessionState.BaseThreshold
        RoundedCharge = m

        If SessionState.HasSurcharge = True Then
            SessionState.ChargeAmount = SessionState.BaseCharge + m + SessionState.Surcharge
        Else
            SessionState.ChargeAmount = SessionState.BaseCharge + m
        End If

        Dim nResultCode As Long = 0
        Dim resultFlag As Integer = 0

        Call FetchRecord(nResultCode, resultFlag)

        ' A nonzero looked-up amount with flag 0 replaces the computed charge entirely.
        If resultFlag = 0 And nResultCode <> 0 Then
            SessionState.ChargeAmount = nResultCode

        ElseIf SharedUpdateStyle = True And nResultCode = 0 And resultFlag = 0 Then
            SessionState.ChargeAmount = nResultCode

        Else

            Dim dblOtherInfoAddr1 As Long = 0
            Dim w2 As Long = 0

            QueryAmounts(dblOtherInfoAddr1, w2)

            Dim extra As Long = 0

            ' QueryAmounts can turn on HasSurcharge and set Surcharge, so they are read only after
            ' the call.
            If SessionState.HasSurcharge = True Then

                extra = SessionState.Surcharge

            Else

                extra = 0
            End If

            If dblOtherInfoAddr1 > 0 Then
                SessionState.ChargeAmount = dblOtherInfoAddr1 + extra + nResultCode

            Else

                SessionState.ChargeAmount = SessionState.BaseCharge + m + extra + nResultCode

            End If
        End If

    End Sub


    Public Sub QueryAmounts(ByRef e As Long, ByRef g As Long)
        Dim h, k As String
        Dim n As String = ""
        n = StringTable.StringTable.GetString(710256)

        '호수에 값이 설정되어 있지 않으면. 호수 조건은 추가하지 않는다.
        If Not (BestMatch = "") Then
            h = BestMatch & StringTable.StringTable.GetString(710370)
            h = h.Replace(StringTable.StringTable.GetString(710376), StringTable.StringTable.GetString(710384))

            ' Single quotes in every value are doubled before they go into the query text.
            n = n & StringTable.StringTable.GetString(710390) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710424) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710452) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710494) & _
                 Replace(h, "'", "''") & StringTable.StringTable.GetString(710508)
        Else
            n = n & StringTable.StringTable.GetString(710520) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710554) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710582) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710614)

        End If

        ' Long.Parse throws unless the combined text is a whole number.
        e = Long.Parse(StringTable.StringTable.GetString(710622) & DataAccess.Connections.SqlConnections.Database.GetOneValue(n))
        n = ""
        n = StringTable.StringTable.GetString(710628)
        '호수에 값이 설정되어 있지 않으면. 호수 조건은 추가하지 않는다.
        If Not (BestMatch = "") Then
            k = BestMatch & StringTable.StringTable.GetString(710744)
            k = k.Replace(StringTable.StringTable.GetString(710750), StringTable.StringTable.GetString(710758))

            n = n & StringTable.StringTable.GetString(710764) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710798) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710826) & Replace(BestMatch.Trim, "'", "''") & _
                    StringTable.StringTable.GetString(710868) & Replace(k, "'", "''") & StringTable.StringTable.GetString(710882)

        Else
            n = n & StringTable.StringTable.GetString(710894) & Replace(SessionState.Title, "'", "''") & StringTable.StringTable.GetString(710928) & Replace(SessionState.Category, "'", "''") & StringTable.StringTable.GetString(710956) & Replace(BestMatch.Trim, "'", "''") & StringTable.StringTable.GetString(710988)
        End If

        g = Long.Parse(StringTable.StringTable.GetString(710996) & DataAccess.Connections.SqlConnections.Database.GetOneValue(n))

        ' A zero second amount leaves HasSurcharge and Surcharge as they were, so an earlier
        ' surcharge stays unless the caller resets it.
        If Not (g = 0) Then

            SessionState.HasSurcharge = True

            SessionState.Surcharge = g
        End If

    End Sub


    Public Sub TryBuildDisplayValue(ByRef e As Boolean)

        Dim szTranCode, strCMPCode, strCmpName, strDongLo As String
        szTranCode = ConnectionConfig.DatabaseName
        strCMPCode = ConnectionConfig.ApplicationName
        strCmpName = ConnectionConfig.FilePath
        strDongLo = ConnectionConfig.LogPath

        Dim answerstr As String = ""

        If (SessionState.MapMode = 1 Or SessionState.RouteMode = 1) And SessionState.UseStraightLine = False Then
            ' Fix truncates, so a distance under one meter becomes 0 and the kilometer result is
            ' tried next.
            answerstr = "" & Fix(DistanceCalculator.CalculateDistance(ApplicationExit.ValueConverter.ParseCoordinate(szTranCode), ApplicationExit.ValueConverter.ParseCoordinate(strCMPCode), ApplicationExit.ValueConverter.ParseCoordinate(strCmpName), ApplicationExit.ValueConverter.ParseCoordinate(strDongLo), DistanceCalculator.DistanceUnit.Meters))
            If Val(answerstr) = 0 Then
                answerstr = "" & Fix(DistanceCalculator.CalculateDistance(ApplicationExit.ValueConverter.ParseCoordinate(szTranCode), ApplicationExit.ValueConverter.ParseCoordinate(strCMPCode), ApplicationExit.ValueConverter.ParseCoordinate(strCmpName), ApplicationExit.ValueConverter.ParseCoordinate(strDongLo), DistanceCalculator.DistanceUnit.Kilometers))

                If Val(answerstr) = 0 Then
                    e = False
                    Exit Sub
                End If
            End If

        Else

            answerstr = "" & Fix(My.Forms.frm_E상점주문지도포함_POS.MapGetDistance(ApplicationExit.ValueConverter.ParseCoordinate(szTranCode), ApplicationExit.ValueConverter.ParseCoordinate(strCMPCode), ApplicationExit.ValueConverter.ParseCoordinate(strCmpName), ApplicationExit.ValueConverter.ParseCoordinate(strDongLo)))
        End If

        ' ServiceName is written only for a nonzero distance; otherwise it keeps its earlier
        ' value.
        If Val(answerstr) = 0 Then
            e = False
        Else
            e = True
            ConnectionConfig.ServiceName = answerstr
        End If
    End Sub

    Public Sub CalculateTotal(ByVal e As String)
        SessionState.ChargeAmount = 0
        Dim h As Integer = 0
        BaseAmount = SessionState.DefaultCharge
        SessionState.ChargeAmount = BaseAmount

        Dim newcmpcode As Long = 0

        Call FetchRecord(newcmpcode, h)
        If h = 0 And Not (newcmpcode = 0) Then
            SessionState.ChargeAmount = newcmpcode

        ElseIf SharedUpdateStyle = True And newcmpcode = 0 And h = 0 Then

            SessionState.ChargeAmount = newcmpcode

        Else

            Dim w2 As Long = 0
            Dim ma As Long = 0

            ' Reset the surcharge so that only QueryAmounts can set it for this total.
            SessionState.HasSurcharge = False
            ExtraAmount = 0

            Call QueryAmounts(w2, ma)

            Dim a2 As Long = 0

            If SessionState.HasSurcharge = True Then

                a2 = SessionState.Surcharge

            Else

                a2 = 0
            End If

            ' If neither branch applies, the charge stays at DefaultCharge with no surcharge
            ' added.
            If w2 > 0 Then

                SessionState.ChargeAmount = w2 + a2 + newcmpcode

            ElseIf Not (newcmpcode = 0) And h = 1 Then

                SessionState.ChargeAmount = SessionState.ChargeAmount + newcmpcode
            End If
        End If

    End Sub

    Public Sub FetchRecord(ByRef e As Long, ByRef g As Integer)

        Dim w2 As String = BestMatch

        Dim amount As Long = 0
        Dim handled As Boolean = False
        Dim resultValue As Long = 0
        Dim resultCode As Integer = 0
        Dim otherValue As Long = 0
        Dim otherCode As Integer = 0
        Dim found As Boolean = False
        ' Cleared before each lookup so a value from an earlier call does not carry over.
        SharedUpdateStyle = False
        If Not MapHelper.OrderSubmitter.요금제검색해서_적용금액을돌려주기_20170202_변경(SessionState.Category, SessionState.Title, ConnectionConfig.FilePath, ConnectionConfig.LogPath, ConnectionConfig.ErrorCount, resultValue, otherValue, otherCode, resultCode, SharedUpdateStyle, found) Then

            resultValue = 0
            otherValue = 0
            handled = True
            g = 0

            ' When the lookup fails and nothing was found, g is 0 and e is left unchanged.
            If Not found Then

                resultValue = 0
                otherValue = 0
                handled = True
                g = 0

                Exit Sub

            End If

            ' When the lookup fails but a record was found, the amount comes from the form's
            ' lookup by BestMatch.
            My.Forms.frm_E상점주문지도포함_POS.해당동에_설정된_금액을_읽어오기(w2, amount)
            resultValue = amount

        Else
            handled = True
        End If
        g = resultCode
        e = resultValue
    End Sub

End Module
End Namespace
