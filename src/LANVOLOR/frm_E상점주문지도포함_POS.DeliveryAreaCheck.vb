' A partial form checks whether a searched dong name falls inside a delivery-area string, and
' shows the selected customer's location and fares on the map. The check reports its result only
' through a ByRef flag. The display method copies session values into the form's map and address
' fields, calculates distance, draws the store's exception areas and fares, and then renders one
' map, or two. If the session has no building name, it warns, resets the screen and stops early.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' The flag is cleared first, so it ends True only when the cleaned name occurs anywhere inside
    ''' S_배달가능지역. A search of "역삼" therefore matches "역삼동,논현동".
    ''' </summary>
    Public Sub 해당동존재여부_검사하기_20180516(S_검색동명, S_배달가능지역, ByRef B_선택된내용비교OK) '배달가능지역검색

        B_선택된내용비교OK = False
        Dim Ls_주소변환 As Integer
        Dim Ls_누적 As Integer
        Dim LS_완료 As Integer

        Ls_누적 = 0
        LS_완료 = 0

        ' The length is measured on the trimmed text before any characters are removed, so it
        ' points at the original last position, not the cleaned one.
        Ls_주소변환 = Len(Trim(S_검색동명))
        S_검색동명 = S_검색동명.Replace(Chr(34), "")
        S_검색동명 = S_검색동명.Replace(Chr(10), "")
        S_검색동명 = S_검색동명.Replace(Chr(13), "")
        S_검색동명 = S_검색동명.Replace(Chr(9), "")
        S_검색동명 = S_검색동명.Replace(Chr(39), "")
        S_검색동명 = S_검색동명.Replace(Chr(34), "")
        S_검색동명 = S_검색동명.Replace(Chr(10), "")
        S_검색동명 = S_검색동명.Replace(Chr(13), "")
        S_검색동명 = S_검색동명.Replace(Chr(9), "")
        S_검색동명 = S_검색동명.Replace(Chr(39), "")
        S_검색동명 = S_검색동명.Replace(Chr(92), "")
        S_검색동명 = S_검색동명.Replace(Chr(42), "")
        S_검색동명 = S_검색동명.Replace(Chr(44), "")
        S_검색동명 = S_검색동명.Replace(Chr(124), "")
        S_검색동명 = S_검색동명.Replace(Chr(63), "")
        S_검색동명 = S_검색동명.Replace(Chr(60), "")
        S_검색동명 = S_검색동명.Replace(Chr(62), "")
        S_검색동명 = S_검색동명.Replace(Chr(58), "")
        S_검색동명 = S_검색동명.Replace(Chr(59), "")

        Dim Ls_체크문자 As Boolean

        ' If the character at that position is still one of the listed symbols, the name is cut to
        ' everything before it. For "역삼동" the length is 3 and Mid returns "동", so nothing is cut.
        If Ls_주소변환 > 0 Then Ls_체크문자 = (Mid(S_검색동명, Ls_주소변환, 1) = Chr(34)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(10)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(13)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(9)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(39)) _
                 Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(92)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(42)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(44)) Or (Mid(S_검색동명, Ls_주소변환, 1) = Chr(124)) 'chr(34)=큰따옴표 chr(9)=tab chr(39)=따옴표
        If Ls_체크문자 Then Ls_누적 = Ls_주소변환 - 1
        If Ls_체크문자 Then S_검색동명 = Mid(S_검색동명, 1, Ls_누적)

        If S_배달가능지역.IndexOf(S_검색동명) >= 0 Then
            B_선택된내용비교OK = True
        End If

    End Sub

    Public Sub 고객관리_DB내용_선택지역_화면표시하기()
        Dim Ls_전화번호X As String = ""
        ' From here on, any runtime error skips its statement and execution goes on, so later
        ' steps still run after a failure.
        On Error Resume Next

        Dim Ls_주소 As String   '사용안함
        Dim Ls_주소_다시마지막숫자변환금지 As String '사용안함
        '<목적지 사용변수>-------------------------------------
        Ls_주소 = ""
        Ls_주소_다시마지막숫자변환금지 = ""


        GetCustomerComboBox().Text = Monitoring.SessionState.PhoneNumber

        ' Only mode 0 checks OptionCheck1; every other value unchecks it.
        If Monitoring.SessionState.BranchNumberMode = 0 Then
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If

        Ls_주소 = GetCustomerComboBox().Text '----------------------------


        ' With no building name, both branches reset the screen and exit. The session coordinates
        ' below are then never copied into MapX or MapY.
        If Monitoring.SessionState.BuildingName = "" Then ' 검색결과가 먼저일때
            If Not MapX = "" And Not MapY = "" Then
                목적지위도경도_GPS_좌표를_가지고_위치표시하기()

                초기화면버턴누른효과(0, 1) '//그리드<LW_주문리스트>의 내용이 전혀없을때는 초기화면버턴누른효과(0,1)//
                MsgBox("지도위치를 확인하십시요", MsgBoxStyle.Critical, Monitoring.SessionState.Title & vbCrLf & "" & Monitoring.SessionState.StoreName & "지도위치경고")
            Else
                MsgBox("지도상점찾기로부터 주문을 할 경우" & vbCrLf & "위치가 지정되어 있지 않으면 주문등록할 수가 없습니다" & vbCrLf & "<e>를 클릭하여 지도위치를 등록하십시요", MsgBoxStyle.Critical, Monitoring.SessionState.Title & vbCrLf & "" & Monitoring.SessionState.StoreName & "지도위치경고")
                초기화면버턴누른효과(0, 1) '//그리드<LW_주문리스트>의 내용이 전혀없을때는 초기화면버턴누른효과(0,1)//
            End If
            Exit Sub
        End If

        ' The payment panel and the map-position call are reached only when there are no favorite
        ' addresses.
        If _favoriteAddressCount = 0 Then
            If GetPaymentPanel2().Visible = False Then
            Else
                GetPaymentPanel2().Visible = True
                If FooterPanel.Visible Then '보이고 있으면
                Else
                    보이기_p_요금제_추가입력_전화번호입력창_20190117(0)
                End If
            End If

            wwwmap지도위치정하기(0)

        Else

        End If


        ' These fields are assigned before the distance is calculated and the maps are rendered.
        MapX = Monitoring.SessionState.CoordX
        MapY = Monitoring.SessionState.CoordY
        AddressResult = Monitoring.SessionState.LotNumber
        _lastAddress = Monitoring.SessionState.BuildingName
        AddressParsed = False
        Monitoring.SessionState.LinkedOrderNo = 0
        Monitoring.SessionState.LinkedMateNo = 0

        TryCalculateDistance(AddressParsed)
        ' Val reads the leading number of the distance text, so "3.5km" becomes 3.5, and text with
        ' no leading digits becomes 0.
        Monitoring.SessionState.LinkedOrderNo = Val(DistanceText)

        GetItemGrid3().Visible = False

        '내 상점위치 배달가능지역 지도에 표시
        해당상점예외지역_전체그리기()

        지도검색결과_동번지내_요금_표시하기20170413(Monitoring.SessionState.PhoneNumber)
        ' Only this map receives the sum with ExtraFee; the second map gets _orderFare
        ' alone.
        MapHelper.OrderSubmitter.RenderOrderMap(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare + ExtraFee)

        If _hasSecondaryMap Then
            MapHelper.OrderSubmitter.RenderOrderMap(GetPreviewBrowser(), CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)
        End If

        ' The flag is cleared before the reset, so one pending request causes exactly one reset.
        If IsRestartPending Then
            IsRestartPending = False
            초기화면버턴누른효과(0, 1)
        Else
        End If
    End Sub

End Class
End Namespace
