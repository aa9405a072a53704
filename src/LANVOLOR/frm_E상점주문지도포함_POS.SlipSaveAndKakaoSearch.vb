Imports ApplicationExit
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim TXT_TO_Lng_T_Ulyang As String
    Dim DONG_NAME As String
    Dim ER_SGUNGU_NAME As String

    Private Sub OnSaveClick(sender As Object, e As EventArgs)
        On Error Resume Next
        IsProcessing = False
        HasCompletedVoucher = False

        묶음콜_전표인지_확인과_완료가되었는지_확인한다_20230624() '묶은콜에 일부전표가 확인됨과 완료처리가 안된것이 있는지 확인한다.
        If HasCompletedVoucher = True Then
            MsgBox(StringTable.StringTable.HvPHXslaSw0(504776), MsgBoxStyle.Critical)
            Exit Sub
        End If


        Dim STRSQL As String, S_MAX_CALLIDX As String

        STRSQL = ""
        S_MAX_CALLIDX = SqlConnections.Database.GetSqlDateTime2()

        Select Case ActionType

            Case 2
                STRSQL = StringTable.StringTable.HvPHXslaSw0(504850)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(504890)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(504936)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(504986)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505014)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505042)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505092)


                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505168) & TXT_TO_Lng_T_Ulyang & StringTable.StringTable.HvPHXslaSw0(505298)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505306)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505370)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505422)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505584)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505616)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505652) & _recordId & StringTable.StringTable.HvPHXslaSw0(505692)

                If SqlConnections.Database.ExecuteSQL(STRSQL) = 1 Then
                Else
                End If

                STRSQL = StringTable.StringTable.HvPHXslaSw0(505700)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505740)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505788) & TXT_TO_Lng_T_Ulyang & StringTable.StringTable.HvPHXslaSw0(505912)
                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505920)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(505984)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506036)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506068)

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506230)


                If DiscountType = 2 Then

                    Dim F_INFO_TO_SHOP As Integer, F_INFO_FROM_SHOP_JIDP As Integer
                    Dim F_FOR_RTN_02 As Long, F_FOR_RTN_USE As Integer,
                                            S_TX_BOON_SONGLYO_ As Long, S_TX_BOON_SONGLYO_Ori2 As Long

                    Dim F_JIDP12 As Integer
                    Dim F_USE_GIGI_YN_ As Integer
                    Dim S_FOR_RTN_03 As String = ""

                    S_TX_BOON_SONGLYO_ = 0
                    F_FOR_RTN_02 = 0
                    F_FOR_RTN_USE = 0
                    S_TX_BOON_SONGLYO_Ori2 = 0
                    F_JIDP12 = 0
                    F_USE_GIGI_YN_ = 0
                    F_INFO_TO_SHOP = ChargeAmount + PendingQuantity


                    F_INFO_FROM_SHOP_JIDP = 0


                    AccountBalanceService.SUPPORTDEliveryPROC_CALC_FEE(S_TX_BOON_SONGLYO_,
                                                                          F_FOR_RTN_02,
                                                                          F_FOR_RTN_USE,
                                                                          S_TX_BOON_SONGLYO_Ori2,
                                                                          F_JIDP12,
                                                                          S_FOR_RTN_03,
                                                                          Me.CouponCode,
                                                                          Me.DONG_NAME,
                                                                          F_USE_GIGI_YN_)

                    If F_USE_GIGI_YN_ = 1 Then
                        F_INFO_FROM_SHOP_JIDP = F_FOR_RTN_02
                    Else
                        If F_FOR_RTN_USE = 0 Then
                            F_INFO_FROM_SHOP_JIDP = F_FOR_RTN_02
                        Else
                            F_INFO_FROM_SHOP_JIDP = Int(F_INFO_TO_SHOP * F_FOR_RTN_02 / 100)
                        End If
                    End If


                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506266) & CStr(F_INFO_FROM_SHOP_JIDP) & StringTable.StringTable.HvPHXslaSw0(506290)
                Else

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506298)
                End If

                STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506326) & CurrentCallSeq & StringTable.StringTable.HvPHXslaSw0(506366)

                If SqlConnections.Database.ExecuteSQL(STRSQL) = 1 Then
                Else
                End If


            Case 3


                If SplitMode = 0 Then
                    STRSQL = StringTable.StringTable.HvPHXslaSw0(506374)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506414)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506460)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506510)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506538)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506566)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506616)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506692) & TXT_TO_Lng_T_Ulyang & StringTable.StringTable.HvPHXslaSw0(506822)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506830)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506894)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(506946)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507108)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507140)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507176) & _recordId & StringTable.StringTable.HvPHXslaSw0(507216)
                    If SqlConnections.Database.ExecuteSQL(STRSQL) = 1 Then
                    Else
                    End If


                    STRSQL = StringTable.StringTable.HvPHXslaSw0(507224)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507264)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507312)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507376)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507428)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507590) & TXT_TO_Lng_T_Ulyang & StringTable.StringTable.HvPHXslaSw0(507724)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507732)

                    If DiscountType = 2 Then

                        Dim F_INFO_TO_SHOP As Integer, F_INFO_FROM_SHOP_JIDP As Integer
                        Dim F_FOR_RTN_02 As Long, F_FOR_RTN_USE As Integer,
                                                S_TX_BOON_SONGLYO_ As Long, S_TX_BOON_SONGLYO_Ori2 As Long

                        Dim F_JIDP12 As Integer
                        Dim F_USE_GIGI_YN_ As Integer
                        Dim S_FOR_RTN_03 As String = ""

                        S_TX_BOON_SONGLYO_ = 0
                        F_FOR_RTN_02 = 0
                        F_FOR_RTN_USE = 0
                        S_TX_BOON_SONGLYO_Ori2 = 0
                        F_JIDP12 = 0
                        F_USE_GIGI_YN_ = 0
                        F_INFO_TO_SHOP = ChargeAmount + PendingQuantity


                        F_INFO_FROM_SHOP_JIDP = 0


                        AccountBalanceService.SUPPORTDEliveryPROC_CALC_FEE(S_TX_BOON_SONGLYO_,
                                                                              F_FOR_RTN_02,
                                                                              F_FOR_RTN_USE,
                                                                              S_TX_BOON_SONGLYO_Ori2,
                                                                              F_JIDP12,
                                                                              S_FOR_RTN_03,
                                                                              Me.CouponCode,
                                                                              Me.DONG_NAME,
                                                                              F_USE_GIGI_YN_)

                        If F_USE_GIGI_YN_ = 1 Then
                            F_INFO_FROM_SHOP_JIDP = F_FOR_RTN_02
                        Else
                            If F_FOR_RTN_USE = 0 Then
                                F_INFO_FROM_SHOP_JIDP = F_FOR_RTN_02
                            Else
                                F_INFO_FROM_SHOP_JIDP = Int(F_INFO_TO_SHOP * F_FOR_RTN_02 / 100)
                            End If
                        End If


                        STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507768) & CStr(F_INFO_FROM_SHOP_JIDP) & StringTable.StringTable.HvPHXslaSw0(507792)

                    Else

                        STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507800)
                    End If
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507828) & CurrentCallSeq & StringTable.StringTable.HvPHXslaSw0(507868)
                    If SqlConnections.Database.ExecuteSQL(STRSQL) = 1 Then
                    Else
                    End If

                Else

                    STRSQL = StringTable.StringTable.HvPHXslaSw0(507876)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507916)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(507962)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508012)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508040)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508068)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508118)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508194) & TXT_TO_Lng_T_Ulyang & StringTable.StringTable.HvPHXslaSw0(508334)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508342)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508406)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508458)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508620)
                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508652)

                    STRSQL = STRSQL & StringTable.StringTable.HvPHXslaSw0(508688) & _recordId & StringTable.StringTable.HvPHXslaSw0(508728)

                    If SqlConnections.Database.ExecuteSQL(STRSQL) = 1 Then
                    Else
                    End If

                    SqlConnections.Database.ExecuteSQL(StringTable.StringTable.HvPHXslaSw0(508736))

                End If

            Case Else


                Exit Sub
        End Select

        SqlConnections.Database.ExecuteSQL(StringTable.StringTable.HvPHXslaSw0(508898))

        Call 전표Push2015(S_MAX_CALLIDX)
        Call 전표_접수내역다시보기_20170720()

    End Sub

#Region "지도 명칭검색 카카오다음버전 <2024.08월>"

    Public Sub 지도_명칭_검색하기_카카오다음버전_202408(s_검색내용 As String)
        Dim 다음_ALL_data_명칭검색_최대페이지 As Integer
        다음_ALL_data_명칭검색_최대페이지 = 19900

        Dim 다음_ALL_data지역명칭검색_URI_결과 As String = KAKAO_API_ALLdata_명칭검색하기_202408(s_검색내용, CustomerToken, _storeCode, 다음_ALL_data_명칭검색_최대페이지)

        Dim pCount As String = ""

        pCount = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509060))

        If Val(pCount) <= 0 Then
            MsgBox(StringTable.StringTable.HvPHXslaSw0(509072), MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim placeName_ As String = "" '장소명
        Dim addressName_ As String = "" '전체 지번 주소
        Dim roadAddressName_ As String = "" '전체 도로명 주소

        Dim 전체주소Data As String  '명칭에 대한 주소

        Dim X좌표 As String = ""
        Dim Y좌표 As String = ""
        Dim placeUrl_ As String = ""
        Dim PHONE_ As String = ""
        Dim 전달내용 As String = ""

        Dim InJi_Cou As Integer = 0
        Dim zz_Cou As Integer
        For zz_Cou = 1 To 100
            placeName_ = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509104) & zz_Cou)
            X좌표 = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509114) & zz_Cou)
            Y좌표 = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509122) & zz_Cou)
            placeUrl_ = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509130) & zz_Cou)
            PHONE_ = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509138) & zz_Cou)
            전달내용 = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509146) & zz_Cou)

            If placeName_.Equals(String.Empty) = True Then Exit For

            전체주소Data = ""
            addressName_ = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509154) & zz_Cou)
            roadAddressName_ = ValueConverter.GET_JSON_FromServer_Auth(다음_ALL_data지역명칭검색_URI_결과, StringTable.StringTable.HvPHXslaSw0(509166) & zz_Cou)

            If roadAddressName_ <> "" Then
                전체주소Data = roadAddressName_
            Else
                전체주소Data = addressName_
            End If

            주소검색2024_지번_도로명_해당동_및시군구_구하기(전체주소Data) '<도로명우선 해야한다>

            If AddressParsed = True Then
                OrderGrid3.RowCount = InJi_Cou + 1
                MapX = MAPCoordinate520(X좌표)
                MapY = MAPCoordinate520(Y좌표)
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509180)).Value = placeName_.Trim
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509192)).Value = ER_SGUNGU_NAME.Trim
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509204)).Value = MapX
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509216)).Value = MapY
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509228)).Value = PHONE_.Trim
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509244)).Value = AddressDetail.Trim
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509260)).Value = DetailAddress2.Trim
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509278)).Value = Category
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509292)).Value = CurrentArea
                OrderGrid3.Rows(InJi_Cou).Cells(StringTable.StringTable.HvPHXslaSw0(509306)).Value =
                     placeName_.Trim & StringTable.StringTable.HvPHXslaSw0(509322) & DetailAddress2 & StringTable.StringTable.HvPHXslaSw0(509330) & AddressDetail & StringTable.StringTable.HvPHXslaSw0(509336)
                InJi_Cou = InJi_Cou + 1
            End If

        Next zz_Cou

        OrderGrid3.ClearSelection()
        지명검색_202408_다음검색으로찾기_후표시하기()

    End Sub

#End Region

End Class
End Namespace
