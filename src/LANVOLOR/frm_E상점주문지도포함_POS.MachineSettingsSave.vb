' Holds part of an order-entry form: a lookup that matches a typed place name against the customer
' combo box entries, a save routine that copies the form's check boxes and radio buttons into the
' shared Monitoring.SessionState settings and then writes them out through
' DataAccess.SettingsLoader.WriteReportFile, and a routine that shows a fare with no destination
' given. The lookup hands back its result through its ByRef argument. The save routine also sets
' the form-level flag when setting 16 changes, so the flag is only meaningful after a save has
' run.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared at the start of every save and set to True only when that save changes
    ''' Monitoring.SessionState.n_설정16 between 1 and 2.
    ''' </summary>
    Dim b_신고운행시_자동배차 As Boolean

    ''' <summary>
    ''' Replaces the argument with the first combo box item whose text begins with it, or leaves the
    ''' argument unchanged when no item qualifies.
    ''' </summary>
    Sub 해당동_찾기_한자인경우포함_20180717(ByRef s_찾을동이름 As String)
        ' The prefix comparison below uses the length of the trimmed text, while the one-character
        ' rule further down uses the untrimmed length.
        Dim n_글자길이 As Integer = s_찾을동이름.Trim.Length

        Dim n_처리번호 As Integer
        Dim n_루프끝 As Integer = GetCustomerComboBox.Items.Count - 1
        Dim s_출발지 As String = ""

        s_출발지 = s_찾을동이름

        For n_처리번호 = 0 To n_루프끝
            ' A table string is removed from each item before it is compared, but a match hands
            ' back the item's full text.
            Dim s_검증용후보 As String = GetCustomerComboBox.Items(n_처리번호).ToString.Replace(StringTable.StringTable.GetString(405756), "")

            '출발지에 찾을글자 존재시.
            If Mid(s_검증용후보 & StringTable.StringTable.GetString(405762), 1, n_글자길이) = s_찾을동이름 Then

                ' Marks a candidate that matched the prefix but fails the extra rule for
                ' one-character searches.
                Dim b_나쁜글자로잠김 As Boolean = False

                ' Only a one-character search gets the extra filter; a longer search accepts the
                ' first prefix match as it stands.
                Select Case s_찾을동이름.Length
                    Case Is = 1
                        ' For a one-character search, a one-character candidate is accepted, a
                        ' three-character candidate is rejected, and a two-character candidate is
                        ' accepted only if its second character is in one of the two lists below.
                        Select Case s_검증용후보.Length
                            Case Is = 2
                                Dim s_둘째글자 As String = Mid(s_검증용후보, 2, 1)
                                Select Case s_둘째글자
                                    ' A second character from this first list falls through with
                                    ' the flag still False, so the candidate is accepted.
                                    Case Is = StringTable.StringTable.GetString(405786), _
                                        StringTable.StringTable.GetString(405792), _
                                        StringTable.StringTable.GetString(405798), _
                                        StringTable.StringTable.GetString(405804), _
                                        StringTable.StringTable.GetString(405810), _
                                        StringTable.StringTable.GetString(405816), _
                                        StringTable.StringTable.GetString(405822), _
                                        StringTable.StringTable.GetString(405828), _
                                        StringTable.StringTable.GetString(405834)
                                    Case Else
                                        ' A second character from neither list rejects the
                                        ' candidate.
                                        Select Case s_둘째글자
                                            Case Is = StringTable.StringTable.GetString(405840), _
                                                StringTable.StringTable.GetString(405846), _
                                                StringTable.StringTable.GetString(405852), _
                                                StringTable.StringTable.GetString(405858), _
                                                StringTable.StringTable.GetString(405864), _
                                                StringTable.StringTable.GetString(405870), _
                                                StringTable.StringTable.GetString(405876), _
                                                StringTable.StringTable.GetString(405882), _
                                                StringTable.StringTable.GetString(405888)
                                            Case Else : b_나쁜글자로잠김 = True
                                        End Select
                                End Select

                            Case Is = 1
                            Case Else : b_나쁜글자로잠김 = True
                        End Select
                End Select

                If b_나쁜글자로잠김 = False Then
                    ' Exits on the first accepted item, so item order in the combo box decides
                    ' which match is returned.
                    s_찾을동이름 = GetCustomerComboBox.Items(n_처리번호).ToString
                    Exit Sub
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Both branches copy the same controls into the session settings, and then the safe-number
    ''' value is stored and the settings file is written.
    ''' </summary>
    Sub 환경설정_컴퓨터본체_저장하기()
        ' This branch runs when the computer name, the internet phone number and the call center
        ' number each equal their stored counterparts.
        If Monitoring.SessionState.s_컴퓨터명칭 = Monitoring.SessionState.s_컴퓨터명칭_인터넷전화기 And Monitoring.SessionState.s_인터넷전화번호 = Monitoring.SessionState.s_인터넷전화번호9 And Monitoring.SessionState.s_콜센터번호 = Monitoring.SessionState.s_콜센터번호9 Then
            Monitoring.SessionState.n_고객유형 = 714
            Monitoring.SessionState.s_사업장명칭 = Monitoring.SessionState.s_인터넷전화번호
            Monitoring.SessionState.s_전화번호 = Monitoring.SessionState.Title
            Monitoring.SessionState.s_매니저연락처 = Monitoring.SessionState.s_콜센터번호
            Monitoring.SessionState.s_부서담당자 = Monitoring.SessionState.s_컴퓨터명칭

            ' Check boxes are stored as 1 when checked and 0 when not.
            If GetShowStockCheck.Checked = True Then Monitoring.SessionState.n_설정1 = 1 Else Monitoring.SessionState.n_설정1 = 0
            If GetShowTaxCheck.Checked = True Then Monitoring.SessionState.n_설정3 = 1 Else Monitoring.SessionState.n_설정3 = 0
            If chk_출발지전화번호검색여부.Checked = True Then Monitoring.SessionState.n_설정4 = 1 Else Monitoring.SessionState.n_설정4 = 0

            If GetIncludeMapCheck.Checked = True Then Monitoring.SessionState.n_설정6 = 1 Else Monitoring.SessionState.n_설정6 = 0
            If chk수동출력사용여부.Checked = True Then Monitoring.SessionState.n_설정7 = 1 Else Monitoring.SessionState.n_설정7 = 0
            If GetShowDiscountCheck.Checked = True Then Monitoring.SessionState.n_설정8 = 1 Else Monitoring.SessionState.n_설정8 = 0

            If GetShowNotesCheck.Checked = True Then Monitoring.SessionState.n_설정9 = 1 Else Monitoring.SessionState.n_설정9 = 0
            ' These three are inverted: a checked control stores 0 and an unchecked one stores 1.
            If GetCashRadio4.Checked Then Monitoring.SessionState.n_설정10 = 0 Else Monitoring.SessionState.n_설정10 = 1
            If GetCardRadioButton.Checked Then Monitoring.SessionState.n_설정11 = 0 Else Monitoring.SessionState.n_설정11 = 1
            If GetOptionCheckBox.Checked Then Monitoring.SessionState.n_설정12 = 0 Else Monitoring.SessionState.n_설정12 = 1

            b_신고운행시_자동배차 = False
            ' The old value is kept so a change to setting 16 can be detected after it is
            ' overwritten.
            Dim n_이전 As Integer = Monitoring.SessionState.n_설정16

            ' Setting 16 is stored as 1 or 2, not 0 or 1.
            If GetCardRadio3.Checked Then Monitoring.SessionState.n_설정16 = 1 Else Monitoring.SessionState.n_설정16 = 2

            If Not n_이전 = Monitoring.SessionState.n_설정16 Then
                b_신고운행시_자동배차 = True
            End If


            If MapIncludeCheckBox.Checked Then Monitoring.SessionState.n_설정18 = 1 Else Monitoring.SessionState.n_설정18 = 0
            If PrintOrderCheckBox.Checked Then Monitoring.SessionState.n_설정19 = 1 Else Monitoring.SessionState.n_설정19 = 0
            If ShowAllCheckBox.Checked Then Monitoring.SessionState.b_설정20 = True Else Monitoring.SessionState.b_설정20 = False

            If GetAmountRadio.Checked Then Monitoring.SessionState.n_설정21 = 1 Else Monitoring.SessionState.n_설정21 = 0
            If OptionCheckBox.Checked Then Monitoring.SessionState.n_설정22 = 1 Else Monitoring.SessionState.n_설정22 = 0
            If GetDineInRadio.Checked Then Monitoring.SessionState.n_설정23 = 1 Else Monitoring.SessionState.n_설정23 = 0
            If GetCardRadio4.Checked Then Monitoring.SessionState.n_설정24 = 1 Else Monitoring.SessionState.n_설정24 = 0

        Else
            ' The label is built from s_직전전화번호 before the lines below overwrite it, so it shows
            ' the previous value.
            GetDiscountCheckBox.Text = Monitoring.SessionState.s_직전전화번호 & StringTable.StringTable.GetString(405894) & Monitoring.SessionState.s_컴퓨터명칭 & StringTable.StringTable.GetString(405900)

            Monitoring.SessionState.n_고객유형 = 713
            Monitoring.SessionState.s_사업장명칭 = Monitoring.SessionState.s_인터넷전화번호
            Monitoring.SessionState.s_전화번호 = Monitoring.SessionState.Title
            Monitoring.SessionState.s_매니저연락처 = Monitoring.SessionState.s_콜센터번호
            Monitoring.SessionState.s_부서담당자 = Monitoring.SessionState.s_컴퓨터명칭

            ' Only this branch updates the 직전 fields, filling them from the 9-suffixed session
            ' values.
            Monitoring.SessionState.n_직전고객유형 = 713
            Monitoring.SessionState.s_직전사업장명칭 = Monitoring.SessionState.s_인터넷전화번호9
            Monitoring.SessionState.s_직전전화번호 = Monitoring.SessionState.s_제목9
            Monitoring.SessionState.s_직전매니저연락처 = Monitoring.SessionState.s_콜센터번호9
            Monitoring.SessionState.s_직전부서담당자 = Monitoring.SessionState.s_컴퓨터명칭_인터넷전화기

            If GetShowStockCheck.Checked = True Then Monitoring.SessionState.n_설정1 = 1 Else Monitoring.SessionState.n_설정1 = 0
            If GetShowTaxCheck.Checked = True Then Monitoring.SessionState.n_설정3 = 1 Else Monitoring.SessionState.n_설정3 = 0
            If chk_출발지전화번호검색여부.Checked = True Then Monitoring.SessionState.n_설정4 = 1 Else Monitoring.SessionState.n_설정4 = 0

            If GetIncludeMapCheck.Checked = True Then Monitoring.SessionState.n_설정6 = 1 Else Monitoring.SessionState.n_설정6 = 0
            If chk수동출력사용여부.Checked = True Then Monitoring.SessionState.n_설정7 = 1 Else Monitoring.SessionState.n_설정7 = 0
            If GetShowDiscountCheck.Checked = True Then Monitoring.SessionState.n_설정8 = 1 Else Monitoring.SessionState.n_설정8 = 0

            If GetShowNotesCheck.Checked = True Then Monitoring.SessionState.n_설정9 = 1 Else Monitoring.SessionState.n_설정9 = 0
            ' ColorMode is set only in this branch; the other branch leaves it unchanged.
            If GetTaxCheckBox2.Checked = True Then Monitoring.SessionState.ColorMode = 1 Else Monitoring.SessionState.ColorMode = 0
            If GetCashRadio4.Checked Then Monitoring.SessionState.n_설정10 = 0 Else Monitoring.SessionState.n_설정10 = 1
            If GetCardRadioButton.Checked Then Monitoring.SessionState.n_설정11 = 0 Else Monitoring.SessionState.n_설정11 = 1
            If GetOptionCheckBox.Checked Then Monitoring.SessionState.n_설정12 = 0 Else Monitoring.SessionState.n_설정12 = 1

            b_신고운행시_자동배차 = False
            Dim n_이전 As Integer = Monitoring.SessionState.n_설정16

            If GetCardRadio3.Checked Then Monitoring.SessionState.n_설정16 = 1 Else Monitoring.SessionState.n_설정16 = 2

            If Not n_이전 = Monitoring.SessionState.n_설정16 Then
                b_신고운행시_자동배차 = True
            End If

            If MapIncludeCheckBox.Checked Then Monitoring.SessionState.n_설정18 = 1 Else Monitoring.SessionState.n_설정18 = 0
            If PrintOrderCheckBox.Checked Then Monitoring.SessionState.n_설정19 = 1 Else Monitoring.SessionState.n_설정19 = 0
            If ShowAllCheckBox.Checked Then Monitoring.SessionState.b_설정20 = True Else Monitoring.SessionState.b_설정20 = False

            If GetAmountRadio.Checked Then Monitoring.SessionState.n_설정21 = 1 Else Monitoring.SessionState.n_설정21 = 0
            If OptionCheckBox.Checked Then Monitoring.SessionState.n_설정22 = 1 Else Monitoring.SessionState.n_설정22 = 0
            If GetDineInRadio.Checked Then Monitoring.SessionState.n_설정23 = 1 Else Monitoring.SessionState.n_설정23 = 0
            If GetCardRadio4.Checked Then Monitoring.SessionState.n_설정24 = 1 Else Monitoring.SessionState.n_설정24 = 0

        End If

        ' CInt raises an exception on text that is not numeric, and the file write below is then
        ' skipped.
        Monitoring.SessionState.n_안심번호 = CInt(GetNumberInput.TextNoComma)

        ' Runs after every session field has been updated, so the file reflects both branches'
        ' changes.
        Call DataAccess.SettingsLoader.WriteReportFile()

    End Sub

    ''' <summary>
    ''' Shows the fare for the current destination as if no destination address had been entered,
    ''' then closes that entry step.
    ''' </summary>
    Sub 목적지없이_동요금제로표시하기_20190822()
        ' The map coordinates passed to the order call below are taken from these two connection
        ' configuration values.
        MapX = DeliveryConfig.ConnectionConfig.DatabaseName
        MapY = DeliveryConfig.ConnectionConfig.ApplicationName

        ' AddressParsed is cleared and then set again, with n_목적지 forced to 1 in between.
        AddressParsed = False
        Monitoring.SessionState.n_목적지 = 1

        AddressParsed = True

        ' Clears any earlier address result and its label before the fare is shown.
        AddressResult = ""
        InfoLabel5.Text = ""


        ' The fare is computed for n_현재목적지, not for the n_목적지 value just set.
        Call 지도검색결과_동번지내_요금_표시하기20170413(Monitoring.SessionState.n_현재목적지)

        ' Passes the coordinates set above, the distance text and the fare to the order submitter,
        ' with True as the flag argument.
        Call MapHelper.OrderSubmitter.f_콜정보_접수내역(PreviewBrowser, CustomerToken, _storeCode, MapX, MapY, DistanceText, True, _orderFare)

        ' Disabled so the no-destination action cannot be run again from this state.
        btn_목적지없이이동.Enabled = False

        Call 화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(5, False)

    End Sub

End Class
End Namespace
