' Runs the distance-fare order paths of the POS order form and the dong-name lookups and button,
' grid and timer handlers that go with it. Each of the two fare entry points follows the same
' order. It first checks the phone and fare-type guards, then calls the destination-confirm
' routine and reads _destinationConfirmed. It then decides from the option checkboxes and session
' flags whether a distance amount applies. The amount comes either from the on-form keypad when
' IsLoaded, or from the card-amount dialog through the CardPay fields of Monitoring.SessionState.
' The order is then saved with 호출하기_전표저장시작점_20150825_20170614_main and continued with 거리요금제선택2.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Read by both entry points straight after the destination-confirm call; False ends the order
    ''' there, before any payment or saving step.
    ''' </summary>
    Private _destinationConfirmed As Boolean

    ''' <summary>
    ''' Card-payment route. It saves with 선결제플레그 = 1, and 카드결제요청진행 is True only while the save call
    ''' runs.
    ''' </summary>
    Public Sub 호출_거리요금제_카드선택()
        '20170622 - 월남면등 제주도에서 이런 문제가 발생
        If txt입력전화번호_등록하지않는다.Text.Trim = "" And Monitoring.SessionState.요금제구분 = 0 Then
            Exit Sub
        End If

        IsDestinationMode = False
        ' From here on a runtime error continues with the next statement instead of leaving the
        ' method.
        On Error Resume Next
        '거리요금제 목적지 추가
        If Monitoring.SessionState.거리요금금액 = 0 Then
            If Monitoring.SessionState.요금제구분 = 1 Then
            Else
                Exit Sub
            End If
        End If

        목적지추가내용_선결제_쿠폰결제_목적지추가확인_거리요금제()
        If _destinationConfirmed = False Then

            Exit Sub
        End If

        ' OptionCheck2 means no distance amount. OptionCheck3 means one only when 기존요금제사용 = 1.
        ' With neither checked, this card route always treats the amount as present.
        Dim N_거리금액존재여부 As Boolean = False

        If OptionCheck2.Checked = True Or OptionCheck2.Checked = True Then
            '기본요금 => 현금결제만 적용
            N_거리금액존재여부 = False
        Else
            If OptionCheck3.Checked = True Or OptionCheck3.Checked = True Then
                If Monitoring.SessionState.기존요금제사용 = 1 Then
                    N_거리금액존재여부 = True
                Else
                    N_거리금액존재여부 = False
                End If
            Else

                N_거리금액존재여부 = True
            End If
        End If

        ' Without a distance amount nothing is saved on this route.
        If N_거리금액존재여부 = False Then
            Exit Sub
        End If

        ''20171108 - 완전반자동에서 사용하는 두번째 화면인 카드결제 금액입력창을 복사해서 사용
        Monitoring.SessionState.CardPayAmount = 0

        ' Seeds the dialog's inputs: the confirm flag is cleared, and the coupon, minutes and
        ' delay are copied from the form's fields.
        Monitoring.SessionState.CardPayConfirmed = False
        Monitoring.SessionState.CardPayMode = 1
        Monitoring.SessionState.CardPayCoupon = _couponPaid
        Monitoring.SessionState.CardPayMinutes = _deliveryMinutes
        Monitoring.SessionState.CardPayMode = 1
        Monitoring.SessionState.CardPayDelay = _hasPendingDelay
        Monitoring.SessionState.CardPayAmount = 0

        ' When IsLoaded, the amount is taken from the POS input instead of the dialog. A converted
        ' value of 100 or less shows an error, opens the keypad panel and exits without saving;
        ' for example 100 stops here and 101 continues to the save.
        If IsLoaded Then
            POS_에서넘어온_변수를_금액으로_변경()
            If Monitoring.SessionState.V_거꾸로입력의_숫자_test <= 100 Then

                MsgBox(StringTable.StringTable.GetString(405906), MsgBoxStyle.Critical)
                MapPanel4.BringToFront()
                ' Lets pending window messages run so the panel is brought forward before it is
                ' made visible.
                System.Windows.Forms.Application.DoEvents()

                MapPanel4.Visible = True

                POS_금액입력_숫자선택_20171204(StringTable.StringTable.GetString(405940), 0)
                '입력된숫자만 처리하게되므로
                GetItemPanel().Visible = False
                GetButtonPanel5().Visible = False
                Exit Sub
            End If
        Else
            If N_거리금액존재여부 = True Then
                ' _cardDialogOpen is True only for the duration of the modal dialog.
                _cardDialogOpen = True
                frm_카드결제금액입력.ShowDialog()
                _cardDialogOpen = False

                ' The dialog must set CardPayConfirmed to True, or the order is dropped without
                ' saving.
                If Monitoring.SessionState.CardPayConfirmed = False Then
                    Exit Sub
                Else
                    If Monitoring.SessionState.CardPayConfirmed = False Then
                        p_요금제_추가입력_전화번호입력창_초기화_20180525() '20180525
                        Exit Sub
                    End If
                End If
                ' The dialog may change the coupon value, so it is read back from the session.
                _couponPaid = Monitoring.SessionState.CardPayCoupon
            End If
        End If
        _couponPaid = Monitoring.SessionState.CardPayCoupon
        DeliveryConfig.ConnectionConfig.ActiveCount = 0
        ' The payment kind is reset to the session default just before saving.
        Monitoring.SessionState.지불구분 = Monitoring.SessionState.기본지불구분
        Monitoring.SessionState.선결제플레그 = 1
        ' The flag is set around the save call and cleared after it returns.
        Monitoring.SessionState.카드결제요청진행 = True
        호출하기_전표저장시작점_20150825_20170614_main()
        Monitoring.SessionState.카드결제요청진행 = False

        거리요금제선택2()
        현재화면크기유지할것인지확인하기()

    End Sub
    ''' <summary>
    ''' General route. It has the same phone guard and destination check but no zero-amount check.
    ''' It saves with 선결제플레그 = 0 and 카드결제요청진행 False, whether or not a card amount was entered.
    ''' </summary>
    Public Sub 호출_거리요금제_일반선택()

        '20170622 - 월남면등 제주도에서 이런 문제가 발생
        If txt입력전화번호_등록하지않는다.Text.Trim = "" And Monitoring.SessionState.요금제구분 = 0 Then
            Exit Sub
        End If

        IsDestinationMode = False
        On Error Resume Next
        '거리요금제 목적지 추가
        Dim N_거리금액존재여부 As Boolean = False
        목적지추가내용_선결제_쿠폰결제_목적지추가확인_거리요금제() '의뢰인수정.txt 전화번호및과금액이 수정되기때문에 반드시 실시되어야 한다.
        If _destinationConfirmed = False Then
            Exit Sub
        End If

        ''20141008 허위신고 금액은 입금확인 요금제로 돌림
        ''20141004 문자로 입금확인 요금제 추가
        If OptionCheck2.Checked = True Or OptionCheck2.Checked = True Then
            '기본요금 => 현금결제만 적용
            N_거리금액존재여부 = False
        Else
            ' OptionCheck3 needs 기존요금제사용 = 1. With neither option checked, a distance amount
            ' applies only when 문자입금확인 = 1.
            If OptionCheck3.Checked = True Or OptionCheck3.Checked = True Then
                If Monitoring.SessionState.기존요금제사용 = 1 Then
                    N_거리금액존재여부 = True
                Else
                    N_거리금액존재여부 = False
                End If
            Else
                If Monitoring.SessionState.문자입금확인 = 1 Then
                    N_거리금액존재여부 = True
                Else
                    N_거리금액존재여부 = False
                End If
            End If
        End If
        ' 요금제_사용안함 overrides every case above and turns the amount requirement off.
        If Monitoring.SessionState.요금제_사용안함 = True Then
            N_거리금액존재여부 = False
        Else
        End If
        Monitoring.SessionState.CardPayAmount = 0
        ' When IsLoaded and an amount applies, the same ≤ 100 check as the card route redirects to
        ' the keypad. When no amount applies, the order goes straight on to saving.
        If IsLoaded Then
            POS_에서넘어온_변수를_금액으로_변경()

            If N_거리금액존재여부 = True Then
                If Monitoring.SessionState.V_거꾸로입력의_숫자_test <= 100 Then
                    MsgBox(StringTable.StringTable.GetString(405946), MsgBoxStyle.Critical)
                    MapPanel4.BringToFront()
                    System.Windows.Forms.Application.DoEvents()
                    MapPanel4.Visible = True

                    POS_금액입력_숫자선택_20171204(StringTable.StringTable.GetString(405980), 0)
                    '입력된숫자만 처리하게되므로
                    GetItemPanel().Visible = False

                    GetButtonPanel5().Visible = False
                    Exit Sub
                End If
            End If
        Else
            ' When the form is not loaded, the dialog opens only if an amount applies; otherwise
            ' saving follows with CardPayAmount left at 0.
            If N_거리금액존재여부 = True Then
                Monitoring.SessionState.CardPayConfirmed = False
                Monitoring.SessionState.CardPayCoupon = _couponPaid
                Monitoring.SessionState.CardPayMinutes = _deliveryMinutes
                Monitoring.SessionState.CardPayMode = 1
                Monitoring.SessionState.CardPayDelay = _hasPendingDelay

                _cardDialogOpen = True
                frm_카드결제금액입력.ShowDialog()
                System.Windows.Forms.Application.DoEvents()
                _cardDialogOpen = False

                If Monitoring.SessionState.CardPayConfirmed = False Then
                    Exit Sub
                Else
                    ''계속진행
                    If Monitoring.SessionState.CardPayConfirmed = False Then
                        p_요금제_추가입력_전화번호입력창_초기화_20180525() '20180525
                        Exit Sub
                    End If
                End If
                _couponPaid = Monitoring.SessionState.CardPayCoupon
            End If

        End If

        ' The item and button panels are hidden before the save call on every path that reaches
        ' it.
        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False

        '20180515 - 일반 자율거리요금제적용으로 카드결제 및 현금결제둘다 가능하다.
        Monitoring.SessionState.선결제플레그 = 0 '현금결제일경우도 저장부분에선 0의값으로 저장하다. 어차피 카드결제 구분은 '카드결제금액등록버튼'을 누를경우 '선결제방식 = 1의 값으로 변경한다.

        Monitoring.SessionState.카드결제요청진행 = False '20171213 - 거리요금제는 선때 부분으로 카드결제요청부분은 실행할 필요성이 없다.
        호출하기_전표저장시작점_20150825_20170614_main()

        '거리요금제 목적지 추가
        거리요금제선택2()

        ' The summary panel is hidden only after the slip is saved and the fare selection
        ' continues.
        GetSummaryPanel6().Visible = False
        현재화면크기유지할것인지확인하기()

    End Sub



    ''' <summary>
    ''' Scans the customer combo items in list order for a dong name matching S_비교동이름. The first
    ''' item whose matched name ends in one of five table characters is returned unchanged in
    ''' S_해당동이름, with B_동이름검색 = True. If nothing matches, both ByRef outputs keep the values they
    ''' came in with.
    ''' </summary>
    Public Sub 동명_기존_등록된_동명존재여부_확인_2019(ByVal S_비교동이름 As String, ByRef S_1동존재 As String, ByRef S_해당동이름 As String, ByRef B_동이름검색 As Boolean)
        Dim N_검색결과 As Integer
        Dim I_검색위치 As Integer


        Dim S_동배열자료 As String
        Dim S_동이름 As String
        Dim S_앞뒤자리점단순문자 As String

        ' An empty combo list or a blank compare name returns at once with the outputs untouched.
        If GetCustomerComboBox().Items.Count > 0 And S_비교동이름.Trim.Length > 0 Then

        Else
            Exit Sub
        End If


        For index As Integer = 0 To GetCustomerComboBox().Items.Count - 1

            S_동배열자료 = GetCustomerComboBox().Items(index).ToString
            ' Each item is cleaned of table strings before comparing; items that contain a marker
            ' string have two more strings stripped.
            S_동이름 = S_동배열자료.Replace(StringTable.StringTable.GetString(405986), "").Trim
            I_검색위치 = 0
            If S_동이름.IndexOf(StringTable.StringTable.GetString(405992)) >= 0 Then
                S_동이름 = S_동이름.Replace(StringTable.StringTable.GetString(405998), "").Trim
                S_동이름 = S_동이름.Replace(StringTable.StringTable.GetString(406004), "").Trim
            End If

            N_검색결과 = -1
            ' A direct substring hit gives a position of 0 or more; -1 falls to the fragment
            ' search below.
            N_검색결과 = S_동이름.IndexOf(S_비교동이름)
            If N_검색결과 >= 0 Then
                '20190104
                Select Case S_동이름
                    Case StringTable.StringTable.GetString(406010)
                        If S_비교동이름.IndexOf(StringTable.StringTable.GetString(406018)) >= 0 Then
                            S_동이름 = StringTable.StringTable.GetString(406028)
                        Else


                        End If
                    Case StringTable.StringTable.GetString(406038)
                        If S_비교동이름.IndexOf(StringTable.StringTable.GetString(406046)) >= 0 Then
                            S_동이름 = StringTable.StringTable.GetString(406056)
                        Else

                        End If
                End Select



            Else
                S_앞뒤자리점단순문자 = ""
                ' The helper may return a matched fragment. The fragment is replaced by the item
                ' name inside S_비교동이름, and the search is repeated. S_비교동이름 is ByVal, so the
                ' rewrite lasts only for the later items of this call.
                POS_1동2동_1가2가_검색하기(S_비교동이름, S_1동존재, S_동이름, S_앞뒤자리점단순문자)
                If S_앞뒤자리점단순문자 <> "" Then
                    N_검색결과 = 0

                    '중복제거
                    S_비교동이름 = S_비교동이름.Replace(S_앞뒤자리점단순문자, S_동이름).Trim
                    N_검색결과 = S_비교동이름.IndexOf(S_동이름)
                End If
            End If


            ' One table name only records itself and lets the loop go on to the next item.
            If N_검색결과 >= 0 Then

                S_앞뒤자리점단순문자 = ""
                Select Case S_동이름
                    Case StringTable.StringTable.GetString(406066)
                        S_앞뒤자리점단순문자 = S_동이름
                    Case Else
                        ' Mid(S_동이름, S_동이름.Length, 1) takes the last character, which must equal
                        ' one of five table characters.
                        If Mid(S_동이름, S_동이름.Length, 1) = StringTable.StringTable.GetString(406076) Or
                           Mid(S_동이름, S_동이름.Length, 1) = StringTable.StringTable.GetString(406082) Or
                           Mid(S_동이름, S_동이름.Length, 1) = StringTable.StringTable.GetString(406088) Or
                           Mid(S_동이름, S_동이름.Length, 1) = StringTable.StringTable.GetString(406094) Or
                           Mid(S_동이름, S_동이름.Length, 1) = StringTable.StringTable.GetString(406100) Then
                            ' Each branch below returns the raw combo item text and sets B_동이름검색,
                            ' so the first qualifying item in list order wins.
                            If S_동이름.Replace(StringTable.StringTable.GetString(406106), "").Trim = StringTable.StringTable.GetString(406112) Then
                                S_앞뒤자리점단순문자 = S_동이름
                                S_해당동이름 = S_동배열자료
                                B_동이름검색 = True
                                Exit Sub
                            Else

                                If S_동이름.Trim.Length < 3 Then
                                    S_앞뒤자리점단순문자 = S_동이름
                                    S_해당동이름 = S_동배열자료

                                    B_동이름검색 = True
                                    Exit Sub
                                Else
                                    S_해당동이름 = S_동배열자료
                                    B_동이름검색 = True

                                    Exit Sub
                                End If
                            End If

                        Else
                        End If
                End Select

            Else

            End If
        Next index
    End Sub
    ''' <summary>
    ''' Restores the save picture box's released image.
    ''' </summary>
    Private Sub ResetPressedUpImage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetSavePictureBox().BackgroundImage = GetFooterPictureBox().BackgroundImage
    End Sub

    ''' <summary>
    ''' Pages the grid down eight rows. If that passes the end, it shows the last eight instead. For
    ''' example, RowCount 20 with first row 15 gives 23, which is clamped to 12. With RowCount 5 the
    ''' result −3 is clamped to 0.
    ''' </summary>
    Private Sub ScrollGridDownPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetSavePictureBox().BackgroundImage = GetHeaderPictureBox().BackgroundImage
        Dim rowIndex As Integer = GetItemGrid3().FirstDisplayedScrollingRowIndex
        rowIndex = rowIndex + 8
        If rowIndex >= GetItemGrid3().RowCount Then
            rowIndex = GetItemGrid3().RowCount - 8
            If rowIndex < 0 Then
                rowIndex = 0
            End If
        End If
        ' Skipped for an empty grid, where no row index can be displayed.
        If GetItemGrid3().RowCount > 0 Then
            GetItemGrid3().FirstDisplayedScrollingRowIndex = rowIndex
        End If

    End Sub
    Private Sub ResetCancelButtonImage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetScanPictureBox().BackgroundImage = GetSignaturePictureBox().BackgroundImage
    End Sub
    ''' <summary>
    ''' Pages up eight rows, clamped at 0; for example, first row 5 becomes 0.
    ''' </summary>
    Private Sub ScrollGridUpPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetScanPictureBox().BackgroundImage = GetStampPictureBox().BackgroundImage
        GetSavePictureBox().BackgroundImage = GetHeaderPictureBox().BackgroundImage

        Dim rowIndex As Integer = GetItemGrid3().FirstDisplayedScrollingRowIndex
        rowIndex = rowIndex - 8
        If rowIndex < 0 Then
            rowIndex = 0
        End If
        If GetItemGrid3().RowCount > 0 Then
            GetItemGrid3().FirstDisplayedScrollingRowIndex = rowIndex
        End If

    End Sub

    Private Sub ResetOkButtonImage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetPrintPictureBox().BackgroundImage = GetNoticePictureBox().BackgroundImage
    End Sub

    ''' <summary>
    ''' Swaps the print image and also hides the product panel on release.
    ''' </summary>
    Private Sub HideOkButtonOnRelease(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GetPrintPictureBox().BackgroundImage = GetQrPictureBox().BackgroundImage
        GetProductPanel().Visible = False
    End Sub

    ''' <summary>
    ''' Finds the first combo item for which a late-bound member named by the string table, called
    ''' with S_비교문자, returns 0. A chained late-bound value of that item equal to S_비교문자.Length sets
    ''' DongName to S_비교문자. Otherwise DongName becomes the item's text. The first such item ends the
    ''' scan.
    ''' </summary>
    Public Sub POS_등록된_동이름존재여부_동이생략된경우_확인XX(ByVal S_비교문자 As String)
        If GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim.Length > 0 Then
            For index As Integer = 0 To GetCustomerComboBox().Items.Count - 1
                If CallByName(GetCustomerComboBox().Items(index), StringTable.StringTable.GetString(406120), CallType.Get, S_비교문자) = 0 Then
                    If CallByName(CallByName(GetCustomerComboBox().Items(index), StringTable.StringTable.GetString(406138), CallType.Get), StringTable.StringTable.GetString(406150), CallType.Get) = S_비교문자.Length Then
                        DongName = S_비교문자
                    Else
                        DongName = CStr(GetCustomerComboBox().Items(index))
                    End If
                    Exit Sub
                End If
            Next index
        End If
    End Sub

    ''' <summary>
    ''' Continues only when i_현재위치 exceeds the name's length, and first stores that position in
    ''' I_존재여부.
    ''' </summary>
    Public Sub POS_선택동이_제일뒤에123동으로_존재하는경우_동이름반환_20191115(ByRef S_다시돌아갈동이름 As String, ByRef I_존재여부 As Integer, ByVal i_현재위치 As Integer)
        Dim B_처리 As Boolean
        Dim B_존재 As Boolean
        Dim S_행동이름 As String

        If i_현재위치 > S_다시돌아갈동이름.Length Then
            I_존재여부 = i_현재위치
        Else
            Exit Sub
        End If

        B_처리 = False
        ' For each digit 1 to 9 found after the first character, the name is rewritten and then
        ' searched for in the product grid's first column. Later digits work on the already
        ' rewritten name.
        For I_숫자 As Integer = 1 To 9
            B_존재 = False
            ' IndexOf > 0 ignores a digit in the first position.
            If S_다시돌아갈동이름.IndexOf(CStr(I_숫자)) > 0 Then
                ' Nine table strings are removed and seven are substituted, in this fixed order.
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406166), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406172), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406178), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406184), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406190), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406196), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406202), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406208), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406214), "")
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406220), StringTable.StringTable.GetString(406230))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406236), StringTable.StringTable.GetString(406246))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406252), StringTable.StringTable.GetString(406262))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406268), StringTable.StringTable.GetString(406278))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406284), StringTable.StringTable.GetString(406294))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406300), StringTable.StringTable.GetString(406310))
                S_다시돌아갈동이름 = S_다시돌아갈동이름.Replace(StringTable.StringTable.GetString(406316), StringTable.StringTable.GetString(406326))

                For rowIndex As Integer = 0 To GetProductGrid().RowCount - 1
                    S_행동이름 = GetProductGrid().Rows(rowIndex).Cells(0).Value.ToString.Trim
                    ' Overwritten on every row: after the loop it holds the match position, or −1
                    ' if no row matched. An empty grid leaves i_현재위치 in place.
                    I_존재여부 = -1
                    I_존재여부 = S_행동이름.IndexOf(S_다시돌아갈동이름)
                    If I_존재여부 >= 0 Then
                        B_존재 = True
                        Exit For
                    End If
                Next rowIndex
            End If

            ' The first matching row ends both loops.
            If B_존재 Then
                Exit For
            End If
        Next I_숫자
    End Sub

    Private Sub HandleBlankEventOne(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Hides two buttons.
    ''' </summary>
    Private Sub HideSuggestionPanels(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        GetButton110().Visible = False
        GetButton23().Visible = False


    End Sub
    ''' <summary>
    ''' Moves the panel down one pixel per tick and shows its new Top in the button text; for
    ''' example, Top 10 becomes 11 and the text reads "11".
    ''' </summary>
    Private Sub OnSlideTimerTick2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        GetContentPanel3().Top = GetContentPanel3().Top + 1
        GetFifthButton2().Text = CStr(GetContentPanel3().Top)
    End Sub
    Private Sub HandleBlankEventTwo(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

End Class
End Namespace
