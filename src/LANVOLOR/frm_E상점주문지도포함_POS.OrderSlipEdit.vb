Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim ProductCode As String
    Dim PrefixBackup As String
    Dim CleanedAddress As String
    Dim OriginalOrderId As Long

    Public Sub 주문전표_수정하기_통합_20220718()
        Dim Str_SQL As String = ""
        Dim DR As System.Data.SqlClient.SqlDataReader = Nothing
        Dim DCon1 As New System.Data.SqlClient.SqlConnection



        Call POS_주문전표에있는_변수초기화20200414()


        IsEditMode = True

        Mode = 1

        _recordId = Dgv_S출력.CurrentRow.Cells("idx_주문전표").Value

        OrderId = Dgv_S출력.CurrentRow.Cells("idx_고객정보").Value
        OriginalOrderId = OrderId '우선 고객정보번호로 변경

        SessionState.SelectedStatus = Dgv_S출력.CurrentRow.Cells(StringTable.StringTable.GetString(454184)).Value
        CurrentTimestamp = Format(Dgv_S출력.CurrentRow.Cells("배송매장시간").Value, "yyyy-MM-dd tt HH:mm:ss")

        SessionState.SelectedShopId = Dgv_S출력.CurrentRow.Cells(StringTable.StringTable.GetString(454242)).Value



        If OrderId = 0 Then
            MsgBox("0..errors", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If _recordId = 0 Then
            MsgBox("나이스...errors", MsgBoxStyle.Critical)
            Exit Sub
        End If


        DetailAddress2 = ""
        AddressDetail = ""
        ExtraNote = ""

        Str_SQL = StringTable.StringTable.GetString(454412)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454504)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454568)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454626)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454680)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454740)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454792)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454850)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454910)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(454970)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455030)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455102)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455174)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455246)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455314)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455376) & EscapeSqlText(SessionState.OriginAddress) & StringTable.StringTable.GetString(455408) & EscapeSqlText(SessionState.Title) & StringTable.StringTable.GetString(455444)
        Str_SQL = Str_SQL & StringTable.StringTable.GetString(455460) & OrderId

        Call DataAccess.Connections.SqlConnections.Database.GetReader(DCon1, Str_SQL, DR)

        If DR.Read Then
            RoadAddress = DR(StringTable.StringTable.GetString(455494))
            Latitude = DR(StringTable.StringTable.GetString(455504))
            Longitude = DR(StringTable.StringTable.GetString(455512))
            Address = DR(StringTable.StringTable.GetString(455520))
            DetailAddress3 = DR(StringTable.StringTable.GetString(455530))
            ContactPhone = DR(StringTable.StringTable.GetString(455542))
            AreaCode = DR(StringTable.StringTable.GetString(455554))

            OptionOneFlag = Val(StringTable.StringTable.GetString(455566) & DR(StringTable.StringTable.GetString(455572)))
            OptionTwoFlag = Val(StringTable.StringTable.GetString(455582) & DR(StringTable.StringTable.GetString(455588)))
            PrimaryMemo = DR(StringTable.StringTable.GetString(455600))
            SearchTextB = DR(StringTable.StringTable.GetString(455616))
            ImageType = DR(StringTable.StringTable.GetString(455632))

            If Val(ImageType) > 1 Then
                GetButton110().BackgroundImage = GetButton42().BackgroundImage
            Else
                If Val(ImageType) = 1 Then
                    GetButton110().BackgroundImage = GetButton52().BackgroundImage
                Else
                    GetButton110().BackgroundImage = Pic_흰색바탕이미지.BackgroundImage
                End If
            End If
            GetButton110().BringToFront()

            CurrentStatus = DR(StringTable.StringTable.GetString(455644))


            If DetailAddress3.Trim <> "" Then
                DetailAddress3 = Replace(DetailAddress3, "주차비 없음", "").Trim
            End If

            If DetailAddress3.Trim <> "" Then
                DetailAddress3 = Replace(DetailAddress3, "주차비없음", "").Trim
            End If



            SessionState.ReceiptOriginAddress = SessionState.OriginAddress

            SessionState.OriginContact = Dgv_S출력.CurrentRow.Cells("출발지담당자").Value.ToString
            SessionState.ReceiptTitle = SessionState.Title
            SessionState.SelectedShopId = Dgv_S출력.CurrentRow.Cells(StringTable.StringTable.GetString(455710)).Value
            SessionState.MapLongitude = Longitude
            SessionState.MapLatitude = Latitude
            SessionState.MapMode = 3

            SessionState.OriginJibunAddress = ""
            SessionState.OriginBuildingName = ""

            ProductCode = Dgv_S출력.CurrentRow.Cells(StringTable.StringTable.GetString(455724)).Value.ToString.Trim
            SessionState.AddressConfirmed = False

            If CustomerToken = "" Then
                SessionState.CenterLatitude = SessionState.Name
                SessionState.CenterLongitude = SessionState.Path2
            Else
                SessionState.CenterLatitude = Latitude
                SessionState.CenterLongitude = Longitude
            End If


            If SessionState.MapLongitude <> "" And SessionState.MapLatitude <> "" And RoadAddress = "" And DetailAddress3 <> "" Then
                RoadAddress = DetailAddress3
                DetailAddress3 = ""

                If RoadAddress.IndexOf(Address) = 0 Then
                    If Address <> "" And RoadAddress <> "" Then
                        RoadAddress = RoadAddress.Replace(Address, "")
                    End If
                End If
            End If

            SessionState.DestinationRoadAddress = RoadAddress
            PrefixBackup = Address

            If Address = "" Or SessionState.MapLongitude = "" And SessionState.MapLatitude = "" Then

                Dim Str_위도 As String = ""
                Dim Str_경도 As String = ""
                Dim Str_검색주소 As String = RoadAddress
                Dim Str_검색결과 As String = ""

                Str_검색결과 = AddressService.AddressBuilder.SearchAddress(Str_검색주소, "", "", "", "", "", "")

                PrimaryMemo = DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455740), "")
                SearchTextB = DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455752), "")

                Dim Str_동1 As String = PrimaryMemo.Replace(StringTable.StringTable.GetString(455766), "")
                Dim Str_동2 As String = SearchTextB.Replace(StringTable.StringTable.GetString(455772), "")

                If Str_검색주소.Trim <> "" Then
                    Dim 주소일치 As Boolean = False
                    Dim Str_비교주소 As String = Str_검색주소.Replace(StringTable.StringTable.GetString(455778), "")

                    If Str_동1.Trim <> "" Then
                        If Str_비교주소.IndexOf(Str_동1) >= 0 Then
                            주소일치 = True
                        Else
                            If Str_동2.Trim <> "" AndAlso Str_비교주소.IndexOf(Str_동2) >= 0 Then
                                주소일치 = True
                            End If
                        End If
                    End If

                    If 주소일치 Then
                        Str_위도 = MAPCoordinate520(DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455784), ""))
                        Str_경도 = MAPCoordinate520(DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455818), ""))

                        Latitude = Str_위도
                        Longitude = Str_경도

                        Address = DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455852), "")

                        Dim Str_지번 As String = DataAccess.SettingsLoader.ExtractTokenValue(Str_검색결과, StringTable.StringTable.GetString(455864), "")

                        If Str_지번.Trim <> "" Then
                            Dim Str_동 As String = ""
                            Dim Str_동주소 As String = ""
                            Dim int_구분 As Integer = 0

                            Call AddressLookup.AddressFormatter.ParseDongSegment(Str_지번, Str_동, Str_동주소, int_구분)

                            Address = Str_동주소
                        End If
                    Else
                        Dim Str_전체주소 As String = Address & StringTable.StringTable.GetString(455872) & RoadAddress
                        Dim Str_지역목록 As String = Trim(SessionState.Category)

                        Dim Arr_지역() As String = Str_지역목록.Split(","c)
                        Dim int_개수 As Integer = Arr_지역.Length
                        Dim Str_지역 As String = ""

                        For i As Integer = 0 To int_개수 - 1
                            Str_지역 = Arr_지역(i)

                            Dim Str_조회주소 As String = Str_지역 & StringTable.StringTable.GetString(455878) & Str_전체주소

                            Call DataAccess.SettingsLoader.ParseLookupResult(Str_위도, Str_경도, Str_조회주소, 0)

                            If Str_위도 <> "" And Str_경도 <> "" Then
                                Latitude = MAPCoordinate520(Str_위도)
                                Longitude = MAPCoordinate520(Str_경도)

                                SessionState.MapLongitude = Longitude
                                SessionState.MapLatitude = Latitude

                                AddressDetail = Str_전체주소

                                Dim Str_참고 As String = ""

                                If AddressService.AddressBuilder.ConvertAddress(Str_전체주소, AddressService.AddressBuilder.AddressType.Road, AddressResult, Str_참고) Then
                                    If AddressResult <> "" Then
                                        DetailAddress2 = AddressResult
                                    End If
                                End If

                                PrimaryMemo = StringTable.StringTable.GetString(455884) & Str_전체주소
                                SearchTextB = StringTable.StringTable.GetString(455894) & DetailAddress2

                                Exit For
                            End If
                        Next
                    End If
                End If


                If RoadAddress.Trim.Length > Address.Trim.Length Then
                    RoadAddress = RoadAddress.Trim
                    If Mid(RoadAddress, 1, Address.Length) = Address.Trim Then
                        RoadAddress = Mid(RoadAddress, Address.Trim.Length + 1, RoadAddress.Trim.Length - Address.Trim.Length).Trim


                        RoadAddress = RoadAddress.Trim
                    End If
                End If
            Else
                Call AddressLookup.AddressFormatter.ParseAddressLine(RoadAddress)
            End If

            Dim Str_시도 As String = ""

            If RoadAddress.Trim.Length > 2 Then
                RoadAddress = RoadAddress.Trim

                Str_시도 = Mid(RoadAddress.Trim, 1, 2)
                Select Case Str_시도
                    Case StringTable.StringTable.GetString(455904), StringTable.StringTable.GetString(455912), StringTable.StringTable.GetString(455920),
                    StringTable.StringTable.GetString(455928), StringTable.StringTable.GetString(455936), StringTable.StringTable.GetString(455944),
                    StringTable.StringTable.GetString(455952), StringTable.StringTable.GetString(455960), StringTable.StringTable.GetString(455968)

                        RoadAddress = Mid(RoadAddress, 3, RoadAddress.Length - 2).Trim
                        RoadAddress = RoadAddress.Trim
                End Select

            End If

            If RoadAddress.Length > 1 Then
                If Mid(RoadAddress, 1, 1) = "시" Then
                    RoadAddress = Mid(RoadAddress, 2, RoadAddress.Length - 1).Trim
                End If
            End If

            CleanedAddress = RoadAddress

            RawAddress = DetailAddress3


            If PrimaryMemo.IndexOf("식당") >= 0 And SearchTextB.IndexOf("식당") >= 0 Then
            Else
                If PrimaryMemo.IndexOf("모스버거") >= 0 And SearchTextB.IndexOf("모스버거") >= 0 Then
                    Dim ttmmpp약어 As String = PrimaryMemo

                    PrimaryMemo = SearchTextB
                    SearchTextB = ttmmpp약어

                End If

            End If

        End If

        DR.Close()
        DCon1.Close()

        _pendingAmount = 0


        Call DataAccess.SettingsLoader.ParseItemList(AreaCode, _pendingAmount, StatusMessage)


        quantityInput.Text = Format(_pendingAmount, "#,##0")

        SessionState.AmountLimit = 9999999

        IsLoaded = True
        SavedTotal = _pendingAmount

        If GetContentPanel3().Visible Then GetDetailCaption().Text = "" Else GetDetailCaption().Text = "[" & CurrentTimestamp & "]"

        주문_호출전표_수정_위치GPS좌표_전화번호_추가입력_표시하기_2010629_170904()

        SessionState.LastContactPhone = ContactPhone

        GetCaptionLabel().Text = ContactPhone

        HasPendingInput = False
        IsModified = True
    End Sub
End Class

End Namespace
