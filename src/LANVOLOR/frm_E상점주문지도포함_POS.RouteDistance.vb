' Prepares and refreshes the embedded route maps for this order form and computes the distance
' between the customer and destination coordinates. RefreshRouteDisplay loads the exception-area
' data once and clears the destination coordinates and distance. It then either hides the map
' browsers (map mode 1) or seeds them with default values and multi points. The AreaDataLoaded and
' RoutesDrawn flags keep the load and the first draw from repeating. TryCalculateDistance fills
' DistanceText from a cache, a distance calculator or MapGetDistance and reports success through
' its ByRef flag. The other methods reset, show, hide or reposition panels, grids and input
' controls.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Set True only after 해당동_예외지역_DB_읽기 has run, so later refreshes skip the read.
    ''' </summary>
    Private AreaDataLoaded As Boolean
    ''' <summary>
    ''' Row count of GetHistoryGrid3 as recorded by the last RefreshRouteDisplay.
    ''' </summary>
    Private ExceptionAreaCount As Integer
    ''' <summary>
    ''' Set True at the end of both branches of RefreshRouteDisplay. Once True, the GetBrowser map
    ''' is no longer re-seeded.
    ''' </summary>
    Private RoutesDrawn As Boolean


    Public Sub 초기지도그리기준비()

        ' In map mode 1 nothing is navigated. The three navigations below run only for other
        ' values.
        If Monitoring.SessionState.국내_해외_지도_구분용_1이면_국내_그외면_해외 = 1 Then 'DaumMap

            Exit Sub
        End If

        ' fx/fy come from CustomerToken and _storeCode, sx/sy from MapX/MapY, and tx/ty stay
        ' empty. The size is 5 pixels smaller than the control, so a 400x300 browser sends
        ' width=395&height=295.
        Dim sndStr As String = "&fx=" & MAPNormalizeCoordinates(CustomerToken.Trim) & "&fy=" & MAPNormalizeCoordinates(_storeCode.Trim) & "&sx=" & MAPNormalizeCoordinates(MapX.Trim) & "&sy=" & MAPNormalizeCoordinates(MapY.Trim) & "&tx=&ty=" & "" & "&width=" & (PreviewBrowser.Width - 5) & "&height=" & (PreviewBrowser.Height - 5) & "&dvcid=" & System.Web.HttpUtility.UrlEncode(Monitoring.SessionState.접속단말기_고유식별키_대문자.Trim, System.Text.Encoding.Default)
        NavigateAndWait2(PreviewBrowser, sndStr)

        sndStr = "&fx=" & MAPNormalizeCoordinates(CustomerToken.Trim) & "&fy=" & MAPNormalizeCoordinates(_storeCode.Trim) & "&sx=" & MAPNormalizeCoordinates(MapX.Trim) & "&sy=" & MAPNormalizeCoordinates(MapY.Trim) & "&tx=&ty=" & "" & "&width=" & (GetPreviewBrowser().Width - 5) & "&height=" & (GetPreviewBrowser().Height - 5) & "&dvcid=" & System.Web.HttpUtility.UrlEncode(Monitoring.SessionState.접속단말기_고유식별키_대문자.Trim, System.Text.Encoding.Default)
        NavigateAndWait2(GetPreviewBrowser(), sndStr)

        ' The size here is taken from GetHeaderPanel3, while the navigation targets GetBrowser.
        sndStr = "&fx=" & MAPNormalizeCoordinates(CustomerToken.Trim) & "&fy=" & MAPNormalizeCoordinates(_storeCode.Trim) & "&sx=" & MAPNormalizeCoordinates(MapX.Trim) & "&sy=" & MAPNormalizeCoordinates(MapY.Trim) & "&tx=&ty=" & "" & "&width=" & (GetHeaderPanel3().Width - 5) & "&height=" & (GetHeaderPanel3().Height - 5) & "&dvcid=" & System.Web.HttpUtility.UrlEncode(Monitoring.SessionState.접속단말기_고유식별키_대문자.Trim, System.Text.Encoding.Default)
        NavigateAndWait2(GetBrowser(), sndStr)


    End Sub

    Private Sub RefreshRouteDisplay()
        GetLinesGrid().Visible = False
        If AreaDataLoaded Then
        Else
            해당동_예외지역_DB_읽기()
            AreaDataLoaded = True
        End If

        ' The count is stored before drawing, and exception areas are drawn only when the grid has
        ' rows.
        ExceptionAreaCount = GetHistoryGrid3().RowCount
        If GetHistoryGrid3().RowCount > 0 Then
            해당동_읽은DB_예외지역_지도에표시하기()
        End If
        ' The destination and distance are cleared on every refresh. TryCalculateDistance
        ' therefore sees empty MapX/MapY until they are set again.
        MapY = ""
        MapX = ""
        DistanceText = ""

        If Monitoring.SessionState.국내_해외_지도_구분용_1이면_국내_그외면_해외 = 1 Then 'DaumMap
            '처음에만 다음맵 초기화 이후는 Center_Change

            '19-01-15
            '최초로딩시 데이터  도착지정보 없음 @보정
            GetBrowser().Visible = False
            ' In map mode 1, all three browsers are hidden and RoutesDrawn is set without drawing
            ' anything.
            GetPreviewBrowser().Visible = False
            PreviewBrowser.Visible = False
            RoutesDrawn = True
        Else
            ' Without a customer token, points come from the session Name and Path2. The preview
            ' browser is re-seeded on every refresh, the secondary one only when _hasSecondaryMap
            ' is set, and the main browser only before the first draw.
            If CustomerToken = "" Then
                MapHelper.OrderSubmitter.Fnc_OM_SetMapDefaultValues(PreviewBrowser, Monitoring.SessionState.Name, Monitoring.SessionState.Path2, 0)
                MapHelper.OrderSubmitter.Fnc_OM_SetMapMultiPoints(PreviewBrowser, Monitoring.SessionState.Name, Monitoring.SessionState.Path2)
                If _hasSecondaryMap Then
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapDefaultValues(GetPreviewBrowser(), Monitoring.SessionState.Name, Monitoring.SessionState.Path2, 0)
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapMultiPoints(GetPreviewBrowser(), Monitoring.SessionState.Name, Monitoring.SessionState.Path2)
                End If


                If RoutesDrawn Then
                Else
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapDefaultValues(GetBrowser(), Monitoring.SessionState.Name, Monitoring.SessionState.Path2, 0)
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapMultiPoints(GetBrowser(), Monitoring.SessionState.Name, Monitoring.SessionState.Path2)
                End If
            Else
                If RoutesDrawn Then
                Else

                    ' With a customer token, only the main browser is seeded, and only before the
                    ' first draw.
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapDefaultValues(GetBrowser(), CustomerToken, _storeCode, 0)
                    MapHelper.OrderSubmitter.Fnc_OM_SetMapMultiPoints(GetBrowser(), CustomerToken, _storeCode)
                End If
            End If
            RoutesDrawn = True
        End If
    End Sub

    Public Sub 목적지표시_일경우_필요한_버턴초기화()
        ' GetItemGrid3 is left as it is when reservation calls are on with screen type 0, or in
        ' map mode. Otherwise it is hidden.
        If (Monitoring.SessionState.예약콜_사용여부 And Monitoring.SessionState.고객센터_주문화면구분_2종류_基本 = 0) Or IsMapMode Then


        Else


            If (GetItemGrid3().Visible = True) Then
                GetItemGrid3().Visible = False


            End If
        End If


        ' Turns address search off and hides the map, summary and delivery-option panels, while
        ' the payment panel is made visible.
        Monitoring.SessionState.출발지_도착지_주소_및주소검색_사용함 = False
        If GetMapPanel().Visible = False Then
        Else
            GetMapPanel().Visible = False

        End If

        GetSummaryPanel6().Visible = False '19-05-01

        p_요금제_추가입력_전화번호입력창_초기화_20180525()
        보이기_p_요금제_추가입력_전화번호입력창_20190117(0)

        If GetPaymentPanel2().Visible = True Then
        Else
            GetPaymentPanel2().Visible = True
        End If


        GetDeliveryOptionsPanel().Visible = False

        ' The footer is raised last so it sits above the panels whose visibility just changed.
        FooterPanel.BringToFront()



    End Sub
    Public Sub 동선택후_지명_POS용_위치조정()

        Dim 추가량1 As Integer = 0
        Dim 추가량2 As Integer = 0
        Dim 추가량4 As Integer = 0
        Dim 추가량5 As Integer = 0
        Dim 증가된height As Integer = 0
        Dim 위치보정 As Integer = 0


        ' Only 추가량1 and 추가량5 vary; 추가량2 and 위치보정 stay 0. On the default screen with a
        ' representative number over 100 and SubTabs.Height 600, Top = 202 + BaseTopOffset and
        ' Height = 600 - 234 - 4 = 362.
        If IsDefaultScreen Then
            추가량1 = BaseTopOffset
            추가량5 = 4
        Else
            추가량1 = 0
            추가량5 = 0
        End If
        위치보정 = 0
        If Monitoring.SessionState.대표번호_구분용_100보다큰수 > 100 Then

            GetItemGrid3().Top = 202 + 추가량2 + 추가량1 - 위치보정
            GetItemGrid3().Height = SubTabs.Height + 위치보정 - 234 - 추가량2 - 추가량5
            GetItemGrid3().Width = SubTabs.Width - 14
        Else
            ' Both branches set width 368. The non-default screen gives Height = 600 - 214 + 24 =
            ' 410 when SubTabs.Height is 600.
            If IsDefaultScreen Then

                GetItemGrid3().Width = 368
            Else
                GetItemGrid3().Width = 368
            End If
            GetItemGrid3().Top = 163 + 추가량2 + 추가량1 - 위치보정
            GetItemGrid3().Height = SubTabs.Height + 위치보정 - 214 + 24 - 추가량2 - 추가량5
        End If


        ' Lets the form process pending layout and paint messages before returning.
        Application.DoEvents()
    End Sub


    Private Sub OnSoundPanelReset(sender As Object, e As EventArgs) Handles cancelButton4.Click

        P설정_소리_판넬_초기화_2017(0)

    End Sub
    ''' <summary>
    ''' On Error Resume Next makes any failing step fall through to the next line. The caller reads
    ''' only hasDistance, which is True only when DistanceText ends up non-zero.
    ''' </summary>
    Private Sub TryCalculateDistance(ByRef hasDistance As Boolean)
        On Error Resume Next
        DistanceText = ""

        ' The cache and calculator path is taken only when either session flag is 1. Otherwise
        ' MapGetDistance is used directly.
        If Monitoring.SessionState.배차화면요금계산을_로드밸런스서버_사용 = 1 Or Monitoring.SessionState.경로거리계산_사용여부 = 1 Then


            ' A cached distance for this coordinate set wins. It skips the calculation below but
            ' still goes through the 거리_배율 scaling.
            DataAccess.SettingsLoader.GetValueIfExists(CustomerToken, _storeCode, MapX, MapY, DistanceText)

            ' A non-zero cached value jumps straight to scaling.
            If Val(DistanceText) = 0 Then
                hasDistance = False
            Else
                hasDistance = True
                GoTo ApplyDistanceScale
            End If

            ' Meters are tried first and truncated with Fix. Kilometers are tried only when that
            ' gives 0. If both are 0, a message is shown and the method exits with hasDistance
            ' False and no scaling.
            DistanceText = "" & Fix(DistanceCalculator.CalculateDistance(CDbl(MAPNormalizeCoordinates(CustomerToken)), CDbl(MAPNormalizeCoordinates(_storeCode)), CDbl(MAPNormalizeCoordinates(MapX)), CDbl(MAPNormalizeCoordinates(MapY)), DistanceCalculator.DistanceUnit.Meters))
            If Val(DistanceText) = 0 Then
                DistanceText = "" & Fix(DistanceCalculator.CalculateDistance(CDbl(MAPNormalizeCoordinates(CustomerToken)), CDbl(MAPNormalizeCoordinates(_storeCode)), CDbl(MAPNormalizeCoordinates(MapX)), CDbl(MAPNormalizeCoordinates(MapY)), DistanceCalculator.DistanceUnit.Kilometers))
                If Val(DistanceText) = 0 Then
                    hasDistance = False
                    MsgBox("[MESSAGE]", MsgBoxStyle.Critical, Monitoring.SessionState.Title & "[SEPARATOR1]" & Monitoring.SessionState.접속단말기_고유식별키_대문자 & "[SEPARATOR2]")
                    Exit Sub
                End If
            Else
                ' Only a non-zero meter result is submitted through SubmitReport; a kilometer
                ' result is not.
                DataAccess.SettingsLoader.SubmitReport(CustomerToken, _storeCode, MapX, MapY, DistanceText)
            End If

        Else
            DistanceText = "" & Fix(MapGetDistance(CDbl(MAPNormalizeCoordinates(CustomerToken)), CDbl(MAPNormalizeCoordinates(_storeCode)), CDbl(MAPNormalizeCoordinates(MapX)), CDbl(MAPNormalizeCoordinates(MapY))))
        End If

ApplyDistanceScale:
        ' Scaling applies only when 거리_배율 exceeds 1. For example, "1000" with 1.25 becomes "1250".
        ' Text that fails to parse counts as 1, so the rounded factor itself becomes the distance.
        If Val(DistanceText) = 0 Then
            hasDistance = False
        Else
            hasDistance = True

            If (Monitoring.SessionState.거리_배율) > 1.0F Then
                Dim scaledDistance As Single = 0.0
                If Single.TryParse(DistanceText, scaledDistance) Then
                Else
                    scaledDistance = 1.0F
                End If
                scaledDistance *= Monitoring.SessionState.거리_배율
                DistanceText = Math.Round(scaledDistance).ToString
            End If

        End If

    End Sub


    ''' <summary>
    ''' Clears two labels and unchecks two option boxes. 목적지표시_일경우_필요한_버턴초기화 calls it as part of its
    ''' reset.
    ''' </summary>
    Public Sub p_요금제_추가입력_전화번호입력창_초기화_20180525()
        GetMapLabel().Text = ""
        AmountLabel.Text = ""
        OptionCheck3.Checked = False
        OptionCheck2.Checked = False

    End Sub

End Class
End Namespace
