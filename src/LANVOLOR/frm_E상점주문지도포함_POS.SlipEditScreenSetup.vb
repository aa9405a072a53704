' Prepares the order-slip edit screen of a partial form. It resets panel colours, captions and
' mode fields, then takes one of two paths depending on the stored customer location: a
' GPS-coordinate path or an address-bookmark path. When Latitude and Longitude are both empty, the
' stored CustomerToken and _storeCode values are copied in as coordinates and a separate display
' routine takes over. Otherwise the address is checked against the registered districts and
' retried with up to three string-table rewrites. It is then either shown on the map with its
' memos or looked up in a bookmark grid grouped by first character. Form fields such as Address,
' DetailAddress3 and the two option flags are read and rewritten along the way, so they must be
' filled before the call.
Namespace LANVOLOR

    Partial Public Class frm_E상점주문지도포함_POS
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' MapX and MapY receive Latitude and Longitude just before the destination is drawn on the
        ''' map, so they hold the coordinates shown there.
        ''' </summary>
        Dim MapX As String
        Dim MapY As String
        ''' <summary>
        ''' Bucket boundaries for the first character of an address; the lookup loop reads indices 1
        ''' through 17, so the array needs at least 18 elements.
        ''' </summary>
        Dim ConsonantTable() As String
        ''' <summary>
        ''' Fare taken from column 1 of the matched bookmark row and copied into SavedFee.
        ''' </summary>
        Dim _orderFare As Long
        ''' <summary>
        ''' Set to 1 when a bookmark row matches the session's current address name; this method
        ''' does not reset it when nothing matches.
        ''' </summary>
        Dim BookmarkMatched As Integer
        Dim HasPendingInput As Boolean
        ''' <summary>
        ''' SavedFee and SavedPriority keep copies of the matched row's fare and its column-2 value.
        ''' </summary>
        Dim SavedFee As Long
        Dim SavedPriority As Long
        ''' <summary>
        ''' PendingAddressName and PendingAddressDetail are cleared to empty once a bookmark row
        ''' matches.
        ''' </summary>
        Dim PendingAddressName As String
        Dim PendingAddressDetail As String
        Dim CustomerStatus As Integer
        ''' <summary>
        ''' CustomerToken and _storeCode serve as fallback coordinates, copied into Latitude,
        ''' Longitude and the session when both of those are empty.
        ''' </summary>
        Dim CustomerToken As String
        Dim _storeCode As String
        Dim PhoneState As Integer
        Dim IsMapSearchActive As Boolean
        Dim _phoneInputMode As Integer
        Dim DetailAddress2 As String
        ''' <summary>
        ''' DetailAddress2 and AddressDetail record which memo text filled the address box: the map
        ''' branch sets both before its fallback, the bookmark branch sets only one of them
        ''' depending on PrimaryMemo.
        ''' </summary>
        Dim AddressDetail As String
        Dim CurrentStatus As String
        Dim SearchTextA As String
        Dim Latitude As String
        Dim Longitude As String
        Dim Address As String
        ''' <summary>
        ''' Detail text that may carry option markers; a marker is stripped when its option box is
        ''' checked.
        ''' </summary>
        Dim DetailAddress3 As String
        Dim ContactPhone As String
        ''' <summary>
        ''' A value of 1 in OptionOneFlag or OptionTwoFlag checks OptionCheck3 or OptionCheck2 on
        ''' the map branch; the bookmark branch looks for the markers in DetailAddress3 instead.
        ''' </summary>
        Dim OptionOneFlag As Integer
        Dim OptionTwoFlag As Integer
        Dim PrimaryMemo As String
        Dim SearchTextB As String

        Public Sub 주문_호출전표_수정_위치GPS좌표_전화번호_추가입력_표시하기_2010629_170904()

            Dim nDriverSearch As Integer
            Dim sSearchAddressTemp, sSearchAddressArr As String

            Dim bSearchAddrDongOKNotOK As Boolean
            Dim sSearchTemp, sSearchAddress As String
            Dim bSearchAddressOk As Boolean
            Dim nArrayIndex As Integer
            Dim sAddressDong As String
            Dim nI As Integer
            Dim nRow As Integer


            ' Together with RetryCount 0 this hands off to the fixed-fare routine and skips all
            ' setup below, so later on RetryCount can be 0 only when SessionState.Index is 1.
            If DeliveryConfig.ConnectionConfig.RetryCount = 0 And Monitoring.SessionState.Index <> 1 Then
                POS_고정요금제_처리하기_20171222()
                Exit Sub
            End If

            SubTabs.SelectedIndex = 0
            PhoneState = 1

            ' Button positions are reset only when the border panel is hidden, that is, when the
            ' edit screen is not already showing.
            If GetBorderPanel().Visible = False Then
                초기_모든_버턴_위치초기화_신규고객용()
            End If

            CustomerPhoneMode = False
            CustomerStatus = 2

            GetBorderPanel().BackColor = Color.FromArgb(166, 166, 166)
            ' The caption stays empty while ContentPanel3 is visible; otherwise it is built from
            ' two string-table entries around CurrentTimestamp.
            If GetContentPanel3().Visible = True Then
                GetDetailCaption().Text = ""
            Else
                GetDetailCaption().Text = StringTable.GetString(474688) + CurrentTimestamp + StringTable.GetString(474696)

            End If

            ' A non-empty SearchTextA turns the date label black and phone mode off; an empty one
            ' turns it orange and phone mode on, and that mode is passed to the first-screen setup
            ' below.
            If SearchTextA <> "" Then
                GetDateLabel2().BackColor = Color.Black
                CustomerPhoneMode = False
            Else
                GetDateLabel2().BackColor = Color.FromArgb(255, 102, 0)
                CustomerPhoneMode = True
            End If

            GetHeaderLabel().Text = StringTable.GetString(474704)
            GetFooterLabel().Text = StringTable.GetString(474710)

            ' The first-screen setup runs only if the border panel is still hidden at this point.
            If GetBorderPanel().Visible = True Then
            Else
                제일처음_기본화면설정하기_고객전화_20150515(CustomerPhoneMode)
            End If

            GetStatusLabel3().Image = GetTimeLabel2().Image
            GetItemPanel().BackColor = Color.FromArgb(166, 166, 166)

            GetHeaderLabel().ForeColor = Color.White
            GetFooterLabel().ForeColor = Color.White

            GetHeaderLabel().Visible = True
            GetFooterLabel().Visible = True

            Monitoring.SessionState.ReprintFlag = 1

            _phoneInputMode = 2

            IsMapSearchActive = False

            고객관리_보이기_지도끄기_지도검색준비()

            nDriverSearch = 0

            ' The session coordinates start as the stored pair and are replaced with the fallback
            ' pair below if both are empty.
            Monitoring.SessionState.CurrentLatitude = Latitude
            Monitoring.SessionState.CurrentLongitude = Longitude

            If Address = "" Then

            Else
                해당동_찾기_한자인경우포함_20180717(Address)

            End If

            ' With no coordinates at all, the fallback pair is used and the routine for positions
            ' without GPS coordinates handles the display; none of the address, map or bookmark
            ' steps below run in that case, and neither does ResumeLayout.
            If Latitude = "" And Longitude = "" Then

                Monitoring.SessionState.CurrentLatitude = CustomerToken
                Monitoring.SessionState.CurrentLongitude = _storeCode

                Latitude = CustomerToken
                Longitude = _storeCode

                POS_GPS_좌표가_검색되지_않은위치_2자표시하기()

            Else


                GetCustomerComboBox().Enabled = True
                HasPendingInput = True

                ' The district result is read back from bSearchAddrDongOKNotOK after each call,
                ' and each rewrite is stored in Address before the check is repeated.
                bSearchAddrDongOKNotOK = False


                현재동이_등록된동인지_검사한다(bSearchAddrDongOKNotOK)

                sSearchTemp = Address
                sSearchAddress = Address

                ' Each of the three retries starts again from the original text in sSearchAddress,
                ' so rewrites do not stack. A retry applies only when the address is longer than
                ' three characters and ends with that retry's string-table character, and it
                ' appends a suffix before its replacements. Later retries are skipped once the
                ' check succeeds.
                If bSearchAddrDongOKNotOK = False Then
                    If bSearchAddrDongOKNotOK = False Then

                        sSearchTemp = sSearchAddress

                        If sSearchTemp.Length > 3 AndAlso sSearchTemp.Substring(sSearchTemp.Length - 1).Equals(StringTable.GetString(474716)) Then

                            sSearchTemp = sSearchTemp + StringTable.GetString(474722)
                            sSearchTemp = sSearchTemp.Replace(StringTable.GetString(474728), StringTable.GetString(474740)).Replace(StringTable.GetString(474748), StringTable.GetString(474760)).Replace(StringTable.GetString(474768), StringTable.GetString(474780)).Replace(StringTable.GetString(474788), StringTable.GetString(474800)).Replace(StringTable.GetString(474808), StringTable.GetString(474820)).Replace(StringTable.GetString(474828), StringTable.GetString(474840)).Replace(StringTable.GetString(474848), StringTable.GetString(474860)).Replace(StringTable.GetString(474868), StringTable.GetString(474880)).Replace(StringTable.GetString(474888), StringTable.GetString(474900)).Replace(StringTable.GetString(474908), StringTable.GetString(474922))
                            Address = sSearchTemp
                            현재동이_등록된동인지_검사한다(bSearchAddrDongOKNotOK)
                        End If
                    End If

                    If bSearchAddrDongOKNotOK = False Then
                        sSearchTemp = sSearchAddress
                        If sSearchTemp.Length > 3 AndAlso sSearchTemp.Substring(sSearchTemp.Length - 1).Equals(StringTable.GetString(474932)) Then
                            sSearchTemp = sSearchTemp + StringTable.GetString(474938)
                            sSearchTemp = sSearchTemp.Replace(StringTable.GetString(474944), StringTable.GetString(474954)).Replace(StringTable.GetString(474962), StringTable.GetString(474972)).Replace(StringTable.GetString(474980), StringTable.GetString(474990)).Replace(StringTable.GetString(474998), StringTable.GetString(475008)).Replace(StringTable.GetString(475016), StringTable.GetString(475026)).Replace(StringTable.GetString(475034), StringTable.GetString(475044)).Replace(StringTable.GetString(475052), StringTable.GetString(475062)).Replace(StringTable.GetString(475070), StringTable.GetString(475080)).Replace(StringTable.GetString(475088), StringTable.GetString(475098)).Replace(StringTable.GetString(475106), StringTable.GetString(475118))
                            Address = sSearchTemp
                            현재동이_등록된동인지_검사한다(bSearchAddrDongOKNotOK)
                        End If
                    End If

                    If bSearchAddrDongOKNotOK = False Then
                        sSearchTemp = sSearchAddress
                        If sSearchTemp.Length > 3 AndAlso sSearchTemp.Substring(sSearchTemp.Length - 1).Equals(StringTable.GetString(475128)) Then
                            sSearchTemp = sSearchTemp + StringTable.GetString(475134)
                            ' Unlike the two retries before it, this one deletes the listed
                            ' strings instead of swapping them.
                            sSearchTemp = sSearchTemp.Replace(StringTable.GetString(475140), "").Replace(StringTable.GetString(475150), "").Replace(StringTable.GetString(475160), "").Replace(StringTable.GetString(475170), "").Replace(StringTable.GetString(475180), "").Replace(StringTable.GetString(475190), "").Replace(StringTable.GetString(475200), "").Replace(StringTable.GetString(475210), "").Replace(StringTable.GetString(475220), "").Replace(StringTable.GetString(475230), "")
                            Address = sSearchTemp
                            현재동이_등록된동인지_검사한다(bSearchAddrDongOKNotOK)

                        End If
                    End If

                End If

                ' If no rewrite was accepted, the original address is put back, so a failed retry
                ' never leaves a rewritten Address.
                If bSearchAddrDongOKNotOK = False Then
                    Address = sSearchAddress
                End If

                GetCustomerComboBox().Text = Address

                If Latitude = "" And Longitude = "" Then
                    nDriverSearch = 0
                Else

                    ' And binds tighter than Or, so this reads (both session coordinates
                    ' non-empty) Or (Address non-empty). For example, an empty Address with both
                    ' coordinates set still gives 1; only an empty Address with a missing
                    ' coordinate gives 0.
                    If Monitoring.SessionState.CurrentLatitude <> "" And Monitoring.SessionState.CurrentLongitude <> "" Or Address <> "" Then
                        nDriverSearch = 1
                    Else
                        nDriverSearch = 0
                    End If
                End If


                sSearchAddressArr = ""
                sSearchAddressTemp = ""

                ' Map branch: the memos are cleaned and shown beside the coordinates, and the
                ' address box is disabled.
                If nDriverSearch = 1 Then

                    보이기_p_요금제_추가입력_전화번호입력창_20190117(1)
                    GetAddressListPanel().Visible = False

                    GetAddressInputBox().HintDetails.HintText = StringTable.GetString(475242)

                    ConsonantSearchPanel.Visible = False
                    GetHeaderPanel3().Visible = False
                    ' Two markers are stripped from SearchTextA before it is shown in the search
                    ' box.
                    SearchTextA = Replace(SearchTextA, StringTable.GetString(475274), "")
                    SearchTextA = Replace(SearchTextA, StringTable.GetString(475284), "")

                    If PrimaryMemo <> "" Then
                        ' The marker and any copy of the address are removed from the memo,
                        ' leaving only the extra text for the address box.
                        PrimaryMemo = PrimaryMemo.Replace(StringTable.GetString(475294), "")
                        If Address <> "" Then
                            PrimaryMemo = PrimaryMemo.Replace(Address, "").Trim
                        End If
                    End If

                    If SearchTextB <> "" Then
                        SearchTextB = SearchTextB.Replace(StringTable.GetString(475304), "")

                    End If

                    sSearchAddressTemp = PrimaryMemo.Trim

                    sSearchAddressArr = SearchTextB.Trim

                    DetailAddress2 = sSearchAddressArr
                    AddressDetail = sSearchAddressTemp

                    ' When the memo is empty, SearchTextB fills the address box instead;
                    ' DetailAddress2 and AddressDetail were saved before this fallback and keep
                    ' the unmerged values.
                    If sSearchAddressTemp = "" Then
                        sSearchAddressTemp = sSearchAddressArr
                    End If

                    GetAddressInputBox().Text = sSearchAddressTemp
                    InfoLabel5.Text = sSearchAddressArr

                    GetAddressInputBox().Enabled = False

                    InputTextBox.Text = DetailAddress3

                    GetSearchBox2().Text = SearchTextA

                    ' MapX and MapY are set ahead of the map call that draws the position from the
                    ' destination coordinates.
                    MapX = Latitude
                    MapY = Longitude

                    HasPendingInput = True

                    목적지위도경도_GPS_좌표를_가지고_위치표시하기()

                    ' InputTextBox is filled again from DetailAddress3 after the map call.
                    InputTextBox.Text = DetailAddress3

                    GetFaxPhoneBox().Text = Monitoring.SessionState.CustomerPhone
                    GetFaxPhoneBox().Text = ContactPhone

                    ' The marker is removed from DetailAddress3, and InputTextBox is filled
                    ' again afterwards with the stripped text.
                    If OptionOneFlag = 1 Then
                        OptionCheck3.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, StringTable.GetString(475314), "")
                    End If

                    If OptionTwoFlag = 1 Then
                        OptionCheck2.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, StringTable.GetString(475328), "")
                    End If

                    InputTextBox.Text = DetailAddress3

                Else

                    ' Bookmark branch: the first character of the address selects a ConsonantTable
                    ' bucket, whose bookmarks are then loaded and searched for the session's
                    ' current address name.
                    sAddressDong = ""

                    Address = Replace(Address, StringTable.GetString(475344), "")

                    If Len(Address.Trim) > 0 Then
                        sAddressDong = Address.Substring(0, 1)
                    Else
                        sAddressDong = ""
                    End If

                    nArrayIndex = 0

                    ' Finds the bucket nI where ConsonantTable(nI) <= first character <
                    ' ConsonantTable(nI + 1), using ordinary string comparison. The first match
                    ' wins; with no match, nArrayIndex stays 0.
                    For nI = 1 To 16 Step 1
                        If sAddressDong >= ConsonantTable(nI) And sAddressDong < ConsonantTable(nI + 1) Then
                            nArrayIndex = nI
                            Exit For
                        End If
                    Next


                    GetAddressListPanel().Visible = True
                    GetHeaderPanel3().Visible = False


                    ' Here the option boxes follow the markers found in DetailAddress3, not
                    ' OptionOneFlag and OptionTwoFlag, and each marker found is then stripped.
                    If DetailAddress3.IndexOf(StringTable.GetString(475356)) >= 0 Then
                        OptionCheck3.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, StringTable.GetString(475370), "")
                    End If

                    If DetailAddress3.IndexOf(StringTable.GetString(475384)) >= 0 Then
                        OptionCheck2.Checked = True
                        DetailAddress3 = Replace(DetailAddress3, StringTable.GetString(475400), "")
                    End If

                    InputTextBox.Text = DetailAddress3

                    GetFaxPhoneBox().Text = Monitoring.SessionState.CustomerPhone

                    GetSearchBox2().Text = SearchTextA

                    ' Only one of DetailAddress2 or AddressDetail is updated, depending on whether
                    ' PrimaryMemo is empty.
                    If PrimaryMemo = "" Then
                        GetAddressInputBox().Text = SearchTextA
                        DetailAddress2 = SearchTextA
                    Else
                        GetAddressInputBox().Text = PrimaryMemo
                        AddressDetail = PrimaryMemo
                    End If

                    가나다_주소즐겨찾기_읽어오기(nArrayIndex)

                    bSearchAddressOk = False

                    ' Scans the loaded bookmarks for a row whose trimmed column 0 equals the
                    ' trimmed session address name. The first such row is selected and its name
                    ' fills both boxes. Columns 1 and 2 are converted with CLng into the fare and
                    ' the session's selected value, so those cells must hold numeric values.
                    If GetLinesGrid().RowCount > 0 Then
                        For nRow = 0 To GetLinesGrid().RowCount - 1 Step 1
                            If GetLinesGrid().Rows(nRow).Cells(0).Value.ToString.Trim = Monitoring.SessionState.CurrentAddressName.Trim Then
                                GetLinesGrid().Rows(nRow).Selected = True
                                BookmarkMatched = 1

                                GetSearchBox2().Text = GetLinesGrid().Rows(nRow).Cells(0).Value.ToString()
                                GetAddressInputBox().Text = GetLinesGrid().Rows(nRow).Cells(0).Value.ToString()

                                _orderFare = CLng(GetLinesGrid().Rows(nRow).Cells(1).Value)
                                Monitoring.SessionState.SelectedAddressValue = CLng(GetLinesGrid().Rows(nRow).Cells(2).Value)
                                SavedFee = _orderFare
                                SavedPriority = Monitoring.SessionState.SelectedAddressValue
                                PendingAddressName = ""
                                PendingAddressDetail = ""
                                bSearchAddressOk = True
                                Exit For
                            End If
                        Next
                    End If

                End If

                ' With RetryCount 1 the boxes keep their current visibility; otherwise the search
                ' box is brought to the front and the address box and search button are hidden.
                If DeliveryConfig.ConnectionConfig.RetryCount = 1 Then

                Else
                    GetSearchBox2().Visible = True


                    GetSearchBox2().BringToFront()

                    GetAddressInputBox().Visible = False
                    GetSearchButton3().Visible = False


                End If
                If GetBorderPanel().Visible = True Then

                Else
                    GetBorderPanel().Visible = True
                End If
                ' DoEvents lets the newly shown panel repaint before the phone section is
                ' adjusted.
                Application.DoEvents()

                ' With no contact phone and a status equal to the string-table value,
                ' ContentPanel2 is hidden and the fax phone box and note label are shown for
                ' entry; with a phone present, ContentPanel2 is shown.
                If ContactPhone.Trim = "" Then
                    If CurrentStatus = StringTable.GetString(475416) Then
                        ContentPanel2.Visible = False
                        Application.DoEvents()

                        GetFaxPhoneBox().Visible = True

                        GetNoteLabel().Visible = True
                        Application.DoEvents()
                    End If

                Else
                    If ContactPhone = "" Then

                    Else
                        ContentPanel2.Visible = True

                    End If
                End If

                Me.ResumeLayout()

            End If


        End Sub

    End Class

End Namespace
