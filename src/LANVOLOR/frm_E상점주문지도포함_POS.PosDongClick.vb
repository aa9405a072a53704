' Handles the POS order screen's actions: picking a place name from the grid, pressing the
' order/dispatch button, building the slip search condition, and opening an order received from
' the POS for editing. Picking a grid row either selects the matching dong in the customer combo
' or fills the place, coordinate and detail-address fields, then checks the row's address against
' the combo items before showing the location. The order button turns its label and the two option
' checkboxes into a rider-dispatch decision, after checking fare, prepaid input and phone number.
' POS_접수클릭하기_20200623 sets IsEditMode and Mode to 1, which makes the order button keep the pending
' and prepaid amounts instead of zeroing them.
Imports Monitoring
Imports DeliveryConfig

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the value 1 turns on the address-to-combo check in the grid click handler.
    ''' </summary>
    Dim _searchStage As Integer
    ''' <summary>
    ''' Rebuilt from empty on each call to 전표_검색조건_추가하기_20170706, and stays empty when no source
    ''' checkbox is ticked.
    ''' </summary>
    Dim _searchConditions As String
    ''' <summary>
    ''' Set to 1 when at least one source checkbox adds a term to _searchConditions, otherwise 0.
    ''' </summary>
    Dim _orderMode As Integer
    ''' <summary>
    ''' Set to 2 only when driver search is ticked and the driver panel is visible, otherwise 0.
    ''' </summary>
    Dim _orderStage As Integer
    ''' <summary>
    ''' Compared with the place name to split off the dong; a Nothing value is treated as an empty
    ''' string before use.
    ''' </summary>
    Dim s_address1 As String
    ''' <summary>
    ''' Read through Val, so an empty or non-numeric value counts as 0 when deciding what a "배차"
    ''' press becomes.
    ''' </summary>
    Dim ImageType As String
    ''' <summary>
    ''' Cleared on every exit path of the order button routine, including each early Exit Sub.
    ''' </summary>
    Dim _isButtonBusy As Boolean

    ''' <summary>
    ''' Applies the selected grid row: a row whose place name equals GS_SPACE only selects its
    ''' v_Dong in the customer combo, while a named place fills the place, map and detail fields,
    ''' validates the row's address against the combo, and then shows the destination.
    ''' </summary>
    Public Sub DbG동선택후_지명_클릭_POS용_201805()
        Dim B_동이같은가 As Boolean
        Dim S_배달지수 As Integer
        Dim s_동 As String
        Dim i_con As Integer
        Dim i_len As Integer
        Dim i_대표동개수 As Integer
        Dim s_address_check As String
        Dim i_con_i As Integer

        ' VB evaluates And before Or, so this reads (enabled And mode 0) Or mode 2; mode 2 passes
        ' even when PosConfirmEnabled is False, and any other case leaves immediately.
        If SessionState.PosConfirmEnabled And SessionState.PosConfirmMode = 0 Or SessionState.PosConfirmMode = 2 Then
        Else
            Exit Sub
        End If
        '지명 목적지로 변경 
        If GetItemGrid3().CurrentRow.Cells("지명").Value.ToString = GS_SPACE Then
            '''지명 빈값일때임 지명 ""  동으로

            HasPendingInput = False
            ' A combo item matches once its GS_SPACE characters are removed and it equals v_Dong;
            ' the first match wins, and with no match the combo text is left unchanged.
            For i_con = 0 To GetCustomerComboBox().Items.Count - 1
                If GetCustomerComboBox().Items(i_con).ToString.Replace(GS_SPACE, "") = GetItemGrid3().CurrentRow.Cells("v_Dong").Value.ToString Then
                    GetCustomerComboBox().Text = GetCustomerComboBox().Items(i_con).ToString
                    Exit For
                End If
            Next
            _itemSelected = True
        Else
            GetPrintButton7().Visible = False
            InfoLabel5.Text = ""

            ' Reaching this point means the entry guard held, so the first branch always applies
            ' and 10 is what gets passed to the screen-layout call.
            S_배달지수 = 4
            If SessionState.PosConfirmEnabled And SessionState.PosConfirmMode = 0 Or SessionState.PosConfirmMode = 2 Then
                S_배달지수 = 10
            ElseIf SessionState.PosConfirmEnabled = True Then
                S_배달지수 = 10
            End If
            화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(S_배달지수, False)

            ' The hint depends on whether the customer panel is showing, so it must follow the
            ' layout call above, which can change panel visibility.
            If GetCustomerPanel().Visible = True Then
                GetPlaceNameBox().HintDetails.HintText = "고객전화번호"
            Else
                GetPlaceNameBox().HintDetails.HintText = "예)1234567, 07012345678"
            End If

            '''폰번호 지명  추가
            If _phoneInputMode = 1 Then GetFaxPhoneBox().Text = SessionState.StorePhoneNumber

            ' On the default screen the fax/phone box is filled with the store number and hidden;
            ' otherwise it is shown so a number can be typed.
            If IsDefaultScreen = True Then
                GetFaxPhoneBox().Text = SessionState.StorePhoneNumber
                고객관리_선택시_전화번호자동으로_보이기_메세지()
                GetFaxPhoneBox().Visible = False
                GetNoteLabel().Visible = False
            Else
                ContentPanel2.Visible = False
                GetFaxPhoneBox().Visible = True
                GetNoteLabel().Visible = True

            End If
            GetPlaceNameBox().Text = GetItemGrid3().CurrentRow.Cells("지명").Value.ToString
            GetPlaceNameBox().Enabled = False

            ' v_Address1 and v_Address3 become MapX and MapY, and the place name is copied into
            ' HostName and both detail-address fields.
            ConnectionConfig.HostName = GetPlaceNameBox().Text
            MapX = GetItemGrid3().CurrentRow.Cells("v_Address1").Value.ToString
            MapY = GetItemGrid3().CurrentRow.Cells("v_Address3").Value.ToString
            AddressDetail = ConnectionConfig.HostName
            DetailAddress2 = ConnectionConfig.HostName

            B_동이같은가 = False

            If s_address1 Is Nothing Then s_address1 = ""    '확인 지명동을가지고 변경하려구 ''s_address 에 조사
            s_동 = ""
            If IsDefaultScreen = True Then
                ' IndexOf returns 0 for an empty search string, so an empty place name passes this
                ' test.
                If s_address1.Trim.IndexOf(GetPlaceNameBox().Text) >= 0 Or s_address1.Trim.IndexOf(GetPlaceNameBox().Text.Replace(" A", "").Trim) >= 0 Then  '왜이렇게 비교하는지 모르겠음
                    s_동 = s_address1.Replace(GetPlaceNameBox().Text, "").Trim
                    ' The result of the previous line is overwritten here; the place name with "
                    ' P" removed is cut out of s_address1, and the trimmed remainder becomes the
                    ' dong shown in InputTextBox.
                    s_동 = s_address1.Replace(GetPlaceNameBox().Text.Replace(" P", "").Trim, "").Trim
                    InputTextBox.Text = s_동
                End If
            End If

            ' The combo check only runs with no favorite addresses and search stage 1; in every
            ' other case the address counts as matched.
            If _favoriteAddressCount = 0 And _searchStage = 1 Then
                s_address_check = GetItemGrid3().CurrentRow.Cells("v_Address1").Value.ToString
                i_대표동개수 = 0
                i_len = 0

                ' Digits, hyphens, the syllables 가 to 마, 동 and 지번 are stripped to leave a bare
                ' name; for example "XY12-3동A" becomes "XYA".
                s_address_check = s_address_check.Replace("9", "")
                s_address_check = s_address_check.Replace("8", "")
                s_address_check = s_address_check.Replace("7", "")
                s_address_check = s_address_check.Replace("6", "")
                s_address_check = s_address_check.Replace("5", "")
                s_address_check = s_address_check.Replace("4", "")
                s_address_check = s_address_check.Replace("3", "")
                s_address_check = s_address_check.Replace("2", "")
                s_address_check = s_address_check.Replace("1", "")
                s_address_check = s_address_check.Replace("0", "")
                s_address_check = s_address_check.Replace("-", "")
                s_address_check = s_address_check.Replace("가", "")
                s_address_check = s_address_check.Replace("나", "")
                s_address_check = s_address_check.Replace("다", "")
                s_address_check = s_address_check.Replace("라", "")
                s_address_check = s_address_check.Replace("마", "")
                s_address_check = s_address_check.Replace("동", "")
                s_address_check = s_address_check.Replace("지번", "")
                i_len = Len(Trim(s_address_check))

                ' A trailing letter A to H is dropped, so "XYA" from the example above becomes
                ' "XY"; the length comes from the trimmed text.
                If i_len > 0 AndAlso (Mid(s_address_check, i_len, 1) = "A" Or Mid(s_address_check, i_len, 1) = "B" Or Mid(s_address_check, i_len, 1) = "C" Or Mid(s_address_check, i_len, 1) = "D" Or Mid(s_address_check, i_len, 1) = "E" Or Mid(s_address_check, i_len, 1) = "F" Or Mid(s_address_check, i_len, 1) = "G" Or Mid(s_address_check, i_len, 1) = "H") Then
                    i_대표동개수 = i_len - 1
                    s_address_check = Mid(s_address_check, 1, i_대표동개수)
                End If

                ' "핸드폰" and "외부인호출" must equal a combo item exactly, but any other name only needs
                ' to be contained in one; an empty name is contained in every item, so it matches
                ' the first.
                For i_con_i = 0 To GetCustomerComboBox().Items.Count - 1
                    If s_address_check = "핸드폰" Or s_address_check = "외부인호출" Then
                        If GetCustomerComboBox().Items(i_con_i).ToString = "외부인호출" Or GetCustomerComboBox().Items(i_con_i).ToString = "핸드폰" Then
                            HasPendingInput = True
                            If SessionState.PosConfirmEnabled And SessionState.PosConfirmMode = 0 Or SessionState.PosConfirmMode = 2 Then
                            Else
                                GetItemGrid3().ClearSelection()
                            End If
                            GetCustomerComboBox().Text = GetCustomerComboBox().Items(i_con_i).ToString
                            B_동이같은가 = True
                            Exit For
                        End If

                    Else

                        If GetCustomerComboBox().Items(i_con_i).ToString.IndexOf(s_address_check) >= 0 Then
                            HasPendingInput = True
                            If SessionState.PosConfirmEnabled And SessionState.PosConfirmMode = 0 Or SessionState.PosConfirmMode = 2 Then
                            Else
                                GetItemGrid3().ClearSelection()
                            End If
                            GetCustomerComboBox().Text = GetCustomerComboBox().Items(i_con_i).ToString
                            B_동이같은가 = True
                            Exit For
                        End If

                    End If
                Next

            Else
                B_동이같은가 = True
            End If

            ' Without a matching combo item the not-deliverable notice is shown and the map
            ' display below is skipped.
            If B_동이같은가 = False Then
                '''GPS로 동을 바꾸어 주어야 함
                배달가능동이아닙니다표시_20180525()
                Exit Sub
            End If
            목적지위도경도_GPS_좌표를_가지고_위치표시하기()

            ' When no dong was split from s_address1, DetailAddress3 is shown instead if it is not
            ' blank, and DoEvents lets the box repaint at once.
            If s_동 = "" Then
                If DetailAddress3.Trim <> "" Then
                    InputTextBox.Text = DetailAddress3
                    System.Windows.Forms.Application.DoEvents()
                End If

            End If
            GetTotalLabel3().Visible = False

            ' Restores the cursor and pumps messages so the screen refreshes before control
            ' returns.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.Application.DoEvents()

        End If


    End Sub

    ''' <summary>
    ''' Turns a button label into a dispatch decision: "배차" becomes "주문" when ImageType is above 1,
    ''' stays "배차" at 1, and becomes "wait" below 1.
    ''' </summary>
    Public Sub 주문버턴_누른상태로_만들기(ByVal S_버턴 As String)
        '''주문-> 배차

        If S_버턴 = "배차" Then
            If Val(ImageType) > 1 Then
                S_버턴 = "주문"

            ElseIf Val(ImageType) = 1 Then

            Else
                OptionCheck3.Checked = False
                S_버턴 = "wait"
            End If
        End If

        GetButton110().Visible = False
        GetButton23().Visible = False

        ' With RetryCount 1 the fare is checked twice; a fare of 50000 passes both tests and asks
        ' for confirmation, while 35000 with a DistanceText of 10000 passes only the first and
        ' goes on without asking.
        If ConnectionConfig.RetryCount = 1 Then
            If SessionState.PaymentAmount > 15000 Or _orderFare > 30000 Then
                If Val(DistanceText) > 20000 Or _orderFare > 49000 Then
                    If MsgBox("금액이 실수로 " & DistanceText & "원이 입력되신건가요?" & vbCrLf & "금액은" & Format(_orderFare, "#,##0원") _
                                     & vbCrLf & vbCrLf & "다시입력하실려면<Yes>  " & vbCrLf & "배차완료후 입금확인후" _
                                     & vbCrLf & "이금액으로 요금제 50% 이내로 알아서 조정완료하시려면<No>을 선택해 주세요", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        _isButtonBusy = False
                        Exit Sub
                    Else
                    End If
                Else

                End If
            End If
        Else
            '선결제금액 있을때
            If GetSearchBox2().Text = "" Or GetSearchBox2().Visible = False Then
                ' When the search box is empty or hidden, only SessionState.Index 1 can go on, and
                ' only if the place name is non-empty, which is then copied into the search box.
                If SessionState.Index = 1 Then
                    If GetPlaceNameBox().Text = "" Then
                        _isButtonBusy = False
                        Exit Sub
                    Else
                        GetSearchBox2().Text = GetPlaceNameBox().Text
                    End If
                Else
                    _isButtonBusy = False
                    Exit Sub
                End If
            Else
                ' A visible, non-empty search box overrides the place name.
                GetPlaceNameBox().Text = GetSearchBox2().Text
            End If
        End If
        '포스가있을때
        If S_버턴 = "주문" Or OptionCheck3.Checked = True Then
            S_버턴 = "주문"
            OptionCheck3.Checked = True
            OptionCheck2.Checked = False
        ElseIf S_버턴 = "wait" Or OptionCheck2.Checked = True Then
            OptionCheck3.Checked = False
            OptionCheck2.Checked = True
        End If

        ' Phone length is checked only in phone-check mode 1 when both the customer and border
        ' panels are hidden.
        If SessionState.PhoneCheckMode = 1 And GetCustomerPanel().Visible = False And GetBorderPanel().Visible = False Then
            If 전화번호_글자수_오류확인(GetFaxPhoneBox().Text) = False Then
                MsgBox("전화번호를 확인 후 다시 접수해주세요", MsgBoxStyle.Critical)
                GetFaxPhoneBox().Focus()
                _isButtonBusy = False
                Exit Sub
            Else

            End If
        End If
        If S_버턴 = "배차해제" Or S_버턴 = "배차대기" Then
            SessionState.RiderDispatch = False
            _isCardCall = False
        Else
            ' A "배차" press with ImageType 1 and neither box ticked reaches this Else, which is the
            ' only path that sets RiderDispatch and _isCardCall to True.
            If OptionCheck3.Checked = True Or OptionCheck2.Checked = True Then
                SessionState.RiderDispatch = False
                _isCardCall = False
            Else
                SessionState.RiderDispatch = True
                _isCardCall = True
            End If
        End If

        ' Only a POS order opened through POS_접수클릭하기_20200623 (IsEditMode True, Mode 1) keeps its
        ' pending and prepaid amounts.
        If IsEditMode = True And Mode = 1 Then
        Else
            _pendingAmount = 0
            SessionState.PrepaidAmount = 0
        End If
        호출_종류에_다른_구분_일반호출_카드호출()

        _isButtonBusy = False

    End Sub

    Public Sub 전표에_POS전표전화가_있는지여부확인(ByVal B_중복여부)

    End Sub

    ''' <summary>
    ''' Builds _searchConditions as OR-joined equality tests on V.c_regi2016, one for each ticked
    ''' source in a fixed order; ticking operator and POS gives the operator term, then " Or  ",
    ''' then the POS term.
    ''' </summary>
    Public Sub 전표_검색조건_추가하기_20170706()
        _searchConditions = ""
        _orderStage = 0
        _orderMode = 0
        If GetOperatorCheck().Checked = True Then
            ' The separator is added only after a term already exists, so a single ticked box
            ' gives a condition with no leading " Or ".
            If _searchConditions <> "" Then _searchConditions = _searchConditions + " Or  "
            _searchConditions = _searchConditions + " V.c_regi2016 = " & GS_QUOTATION_MARK & GSTR_OPERATOR & GS_QUOTATION_MARK
            _orderMode = 1
        End If

        If GetCallCenterCheck().Checked = True Then
            If _searchConditions <> "" Then _searchConditions = _searchConditions + " Or  "
            _searchConditions = _searchConditions + " V.c_regi2016 = " & GS_QUOTATION_MARK & g_ONLY_CALLCENTER & GS_QUOTATION_MARK
            _orderMode = 1
        End If

        If GetPosOrderCheck().Checked = True Then
            If _searchConditions <> "" Then _searchConditions = _searchConditions + " Or  "
            _searchConditions = _searchConditions + " V.c_regi2016 = " & GS_QUOTATION_MARK & GSTR_POS_ORDER & GS_QUOTATION_MARK
            _orderMode = 1
        End If

        If GetEmergencyCheck().Checked = True Then
            If _searchConditions <> "" Then _searchConditions = _searchConditions + " Or  "
            _searchConditions = _searchConditions + " V.c_regi2016 = " & GS_QUOTATION_MARK & GSTR_EMERGENCY & GS_QUOTATION_MARK
            _orderMode = 1
        End If
        ' Driver search counts only while the driver panel is visible, whatever the checkbox
        ' state.
        If GetDriverSearchCheck().Checked = True And GetDriverPanel().Visible = True Then
            _orderStage = 2
        Else
        End If
    End Sub

    ''' <summary>
    ''' Marks the screen as holding a POS-received order, clears amounts and the map panel, then
    ''' loads the order for editing.
    ''' </summary>
    Public Sub POS_접수클릭하기_20200623()
        '''기존 주문 지우기

        POS_선택변수_초기화_202004020_1()
        _isReceiving = True 'POS에서 주문들어온것 
        IsEditMode = True '주문일때 TRUE 왜냐하면 단말기결제 [호출] 아니고 주문을 함
        Mode = 1 '주문일때
        IsLoaded = True '주문일때
        SavedTotal = 0 '주문일때
        MapPanel4.Visible = False
        IsAddressEditing = True
        _pendingAmount = 0
        SessionState.PrepaidAmount = 0

        Dim S_tel1 As String
        Dim ls_con As String = ""
        S_tel1 = ""
        ' Set before the edit routine runs so that the routine sees an edit request.
        SessionState.OrderEditRequested = True
        주문전표_수정하기_통합_20160630_XXX()

        ' These two buttons are shown again here after the order button routine hides them.
        GetButton110().Visible = True
        GetButton110().BringToFront()
        GetButton23().Visible = True
        System.Windows.Forms.Application.DoEvents()
        HasPendingInput = False


    End Sub

End Class
End Namespace
