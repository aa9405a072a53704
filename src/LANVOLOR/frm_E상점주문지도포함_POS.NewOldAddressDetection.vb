' Splits a destination address received over the POS link into a leading number and the text after
' it, and reports the result only through form fields, not a return value. The method strips the
' form's region name and known prefix marks, looks for a city marker, then scans the leading
' digits to decide whether they form a standalone number. Callers read AddressType, DetailAddress,
' RemainderAddress, MatchedMarker, MatchStatus and UnmatchedAddress afterwards. AddressType,
' RemainderAddress and MatchedMarker are reset on each call, but DetailAddress, MatchStatus and
' UnmatchedAddress are only written, so they can keep values from an earlier call.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    '2017-08-25
    ' POS간에 주문전송시 신주소인 땐 단순하게 처리되나...
    ' 구주소인 경우는 너무 복잡한 형태로의 작성...
    '하여
    ' 도착지 변수와 해당 도착지에서 파싱을하여 사용 유무를 판단한 다음에 전송이 됨...
    ' 결국에 102번은 1원칙 => 모든 종류별로 파싱함....
    ' 신주소냐....구주소냐....
    Dim UnmatchedAddress As String
    ''' <summary>
    ''' Holds the city name found in the address, such as "안산시", or an empty string; it is removed
    ''' from the working text and later put in front of RemainderAddress.
    ''' </summary>
    Dim MatchedMarker As String
    ''' <summary>
    ''' AddressType stays 0 when no leading number is accepted, becomes 1 when DetailAddress is set,
    ''' and becomes 2 only in the 천안 dash case.
    ''' </summary>
    Public Sub POS_연동_목적지로_신주소인가_구주소인가_구분하기_20170825(S_POS_연동_목적지문자열 As String)
        MatchedMarker = ""
        AddressType = 0

        ' Turns off any error handler in this procedure, so runtime errors go straight to the
        ' caller.
        On Error GoTo 0

        ' The form's region name, with "▶" marks removed; it is cut out of the destination and
        ' chooses the 천안 and Case Else branches below.
        Dim S_해당화면_접속_대표지역 As String = DongName
        If S_해당화면_접속_대표지역 <> "" Then
            S_해당화면_접속_대표지역 = S_해당화면_접속_대표지역.Replace("▶", "")
        End If
        If S_해당화면_접속_대표지역 = "천안" Or S_해당화면_접속_대표지역 = "아산" Then
            Call 천안_예외지역검사(S_해당화면_접속_대표지역)
        End If
        Dim S_특수처리된주소제거후 As String = Replace(S_POS_연동_목적지문자열, S_해당화면_접속_대표지역, "").Trim
        RemainderAddress = ""
        '▶ 지번
        If Mid(S_특수처리된주소제거후, 1, 2) = "▶ " Then
            S_특수처리된주소제거후 = Replace(S_특수처리된주소제거후, "▶ ", "").Trim
        End If
        '▶지번
        If Mid(S_특수처리된주소제거후, 1, 3) = "▶지번" Then
            S_특수처리된주소제거후 = Replace(S_특수처리된주소제거후, "▶지번", "").Trim
        End If
        '?
        If Mid(S_특수처리된주소제거후, 1, 1) = "?" Then
            S_특수처리된주소제거후 = Replace(S_특수처리된주소제거후, "?", "").Trim
        End If
        'a)
        If (Mid(S_특수처리된주소제거후, 1, 2) = "a)") Or (Mid(S_특수처리된주소제거후, 1, 1) = ")") Then
            S_특수처리된주소제거후 = Replace(S_특수처리된주소제거후, ")", "").Trim
        End If
        ' 1)당산역 7번출구 (161-1, 당산1동)
        If Mid(S_특수처리된주소제거후, 1, 2) = "1)" Then
            S_특수처리된주소제거후 = Replace(S_특수처리된주소제거후, "1)", "").Trim
        End If
        ' Cities are tested in this fixed order and the first match wins, so an address that
        ' contains both 안성시 and 평택시 records 안성시.
        Dim B_찾았나 As Boolean = False
        If S_특수처리된주소제거후.IndexOf("안성시") >= 0 Then
            MatchedMarker = "안성시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("평택시") >= 0 Then
            MatchedMarker = "평택시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("안산시") >= 0 Then
            MatchedMarker = "안산시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("시흥시") >= 0 Then
            MatchedMarker = "시흥시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("남양주") >= 0 Then
            MatchedMarker = "남양주"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("춘천시") >= 0 Then
            MatchedMarker = "춘천시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("서산시") >= 0 Then
            MatchedMarker = "서산시"
            B_찾았나 = True
        ElseIf S_특수처리된주소제거후.IndexOf("이천시") >= 0 Then
            MatchedMarker = "이천시"
            B_찾았나 = True
        Else
        End If
        ' The helper is tried only when no city in the list above matched.
        If MatchedMarker = "" And B_찾았나 = False Then
            Call 동이름_읍일경우_리포함주소인지_확인하기(S_특수처리된주소제거후, MatchedMarker, B_찾았나, S_해당화면_접속_대표지역)
        End If
        '도착지 지역
        If B_찾았나 Then
            S_특수처리된주소제거후 = S_특수처리된주소제거후.Replace(MatchedMarker, "").Trim
        End If
        Dim B_구번지 As Boolean = False
        If S_특수처리된주소제거후.Length > 0 Then
            S_특수처리된주소제거후 = S_특수처리된주소제거후.Replace("[", "").Trim
            '맨 앞에 가능한 것들
            '3층 강서**** == > 제거후 강서***로...
            If S_특수처리된주소제거후.Length > 2 Then
                ' Removes a leading single-digit floor, 1층 to 9층, so "3층 강서..." becomes "강서...";
                ' two-digit floors are left in place.
                For i As Integer = 1 To 9
                    If Mid(S_특수처리된주소제거후, 1, 2) = i & "층" Then
                        S_특수처리된주소제거후 = S_특수처리된주소제거후.Replace(i & "층", "").Trim
                        Exit For
                    End If
                Next
            End If
            RemainderAddress = ""
            ' Collects the leading run of digits and "(" into RemainderAddress. The Else branch
            ' always ends the loop, so the suffix tests only ever see the digit run and the first
            ' character after it. The spaces padded onto the string keep the Mid windows full near
            ' its end.
            For i_도로명추출 As Integer = 1 To S_특수처리된주소제거후.Length
                Dim S_한글자 As String = Mid(S_특수처리된주소제거후 & "     ", i_도로명추출, 1).Trim
                Dim S_한글자3개 As String = Mid(S_특수처리된주소제거후 & "    ", i_도로명추출, 3).Trim
                Dim S_한글자2개 As String = Mid(S_특수처리된주소제거후 & "    ", i_도로명추출, 2).Trim
                Dim S_한글자3개2 As String = Mid(S_특수처리된주소제거후 & "    ", i_도로명추출, 3).Trim
                Dim S_한글자2개원본 As String = Mid(S_특수처리된주소제거후 & "    ", i_도로명추출, 2)
                Dim S_다음3개 As String = Mid(S_특수처리된주소제거후 & "    ", i_도로명추출 + 1, 3)
                ' A suffix such as 동 or 로 followed by a space or comma ends the scan as not a
                ' number. For example, "12로 5" stops at "로 " with B_구번지 False, so nothing after
                ' the loop is set except possibly UnmatchedAddress.
                If S_한글자2개원본 = "읍 " Or S_한글자2개원본 = "면 " Or S_한글자2개원본 = "리 " Or S_한글자2개원본 = "명 " Or S_한글자2개원본 = "동 " Or S_한글자2개원본 = "로 " Or S_한글자2개원본 = "가 " Or S_한글자2개원본 = "길 " Or S_한글자2개원본 = "갈 " Then
                    B_구번지 = False
                    Exit For
                ElseIf S_한글자2개 = "읍," Or S_한글자2개 = "면," Or S_한글자2개 = "리," Or S_한글자2개 = "명," Or S_한글자2개 = "동," Or S_한글자2개 = "로," Or S_한글자2개 = "가," Or S_한글자2개 = "길," Or S_한글자2개 = "갈," Then
                    B_구번지 = False
                    Exit For
                End If
                If S_해당화면_접속_대표지역 = "천안" Then
                    ' 묻는 형태 존재
                    If S_한글자2개 = "일" Or S_한글자2개 = "이" Then
                        B_구번지 = False
                        Exit For
                    End If
                End If
                If S_한글자2개 = "가" Or S_한글자2개 = "나" Or S_한글자2개 = "다" Or S_한글자2개 = "라" Or S_한글자2개 = "마" Or S_한글자2개 = "바" Or S_한글자2개 = "사" Or S_한글자2개 = "아" Or S_한글자2개 = "자" Then
                    B_구번지 = False
                    Exit For
                End If
                ' For "123-45 101호", the loop collects "1", "2" and "3" here and then stops at
                ' "-".
                If (S_한글자 >= "0" And S_한글자 <= "9") Or S_한글자 = "(" Then
                    RemainderAddress = RemainderAddress & S_한글자
                    B_구번지 = True
                    ' A digit followed by " 1가" to " 9가" belongs to a 가 name. For example, "12 3가"
                    ' stops at "2" with MatchStatus 2.
                    If S_다음3개 = " 1가" Or S_다음3개 = " 2가" Or S_다음3개 = " 3가" Or S_다음3개 = " 4가" Or S_다음3개 = " 5가" Or S_다음3개 = " 6가" Or S_다음3개 = " 7가" Or S_다음3개 = " 8가" Or S_다음3개 = " 9가" Then
                        B_구번지 = False
                        MatchStatus = 2
                        Exit For
                    End If
                Else
                    '4가~6가 or 8동 107-76
                    ' 119-1 101호
                    ' 119-1호
                    If B_구번지 And (S_한글자3개 = "1가" Or S_한글자3개 = "2가" Or S_한글자3개 = "3가" Or S_한글자3개 = "4가" Or S_한글자3개2 = "5길" Or S_한글자3개2 = "8길" Or S_한글자3개2 = "6길" Or S_한글자3개2 = "4길") And Not (S_한글자3개 = "길") Or S_한글자 = "삼" Or S_한글자 = "사" Or S_한글자 = "오" Or S_한글자 = "육" Then
                        B_구번지 = False
                        MatchStatus = 2
                    Else
                    End If
                    If B_구번지 And (S_한글자3개 = "5가" Or S_한글자3개 = "6가" Or S_한글자3개 = "7가" Or S_한글자3개 = " 10" Or S_한글자3개2 = "길" Or S_한글자3개2 = "로" Or S_한글자3개2 = " 11" Or S_한글자3개2 = " 12") And Not (S_한글자3개 = "로") Then
                        B_구번지 = False
                        MatchStatus = 2
                    Else
                    End If
                    Exit For
                End If
            Next
            RemainderAddress = RemainderAddress.Replace("(", "")
            If RemainderAddress.Trim = "[" Then
                B_구번지 = False
                RemainderAddress = ""
            End If
            ' Keeps only the text after the number, so "123-45 101호" leaves "-45 101호".
            If RemainderAddress.Length > 0 And B_구번지 Then
                Dim i_찾음 As Integer = S_특수처리된주소제거후.IndexOf(RemainderAddress)
                If i_찾음 >= 0 Then
                    S_특수처리된주소제거후 = S_특수처리된주소제거후.Substring(i_찾음 + RemainderAddress.Length)
                End If
                S_특수처리된주소제거후 = S_특수처리된주소제거후.Trim
                ' Only "- " with a following space is stripped here. A bare dash falls through to
                ' the region branch, so under Case Else "-45 101호" becomes DetailAddress
                ' unchanged.
                If Mid(S_특수처리된주소제거후, 1, 2) = "- " Then
                    DetailAddress = Replace(S_특수처리된주소제거후, "- ", "").Trim
                    AddressType = 1 '도로명
                Else
                    Select Case S_해당화면_접속_대표지역
                        Case "천안"
                            ' In 천안 a bare leading dash gives AddressType 2 and leaves
                            ' DetailAddress untouched.
                            If Mid(S_특수처리된주소제거후, 1, 1) = "-" Then
                                AddressType = 2
                            Else
                                DetailAddress = S_특수처리된주소제거후.Trim
                                AddressType = 1 '도로명
                            End If
                        ' Nothing is set for 레드, so AddressType stays 0.
                        Case "레드"
                            ' 목적지가.....
                        Case Else
                            DetailAddress = S_특수처리된주소제거후.Trim
                            AddressType = 1 '도로명
                    End Select
                End If

                If RemainderAddress.Length > 0 And MatchedMarker.Trim <> "" Then
                    ' For example, MatchedMarker "안산시" and RemainderAddress "123" give "안산시 123".
                    RemainderAddress = MatchedMarker.Trim & " " & RemainderAddress
                End If
            ElseIf S_해당화면_접속_대표지역 = "" Then
            Else
                ' Reached when no number was accepted and the region name is not empty; it records
                ' that region name.
                UnmatchedAddress = S_해당화면_접속_대표지역
            End If
        Else
        End If
    End Sub
End Class
End Namespace
