Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

#Region " 상태 필드 "

    ' Set in Sub New before InitializeComponent and not read elsewhere.
    Private _flag1, _flag2, _flag3, _flag4, _flag5, _flag6, _flag7, _flag8, _flag9, _flag10 As Boolean
    Private _flag11, _flag12, _flag13, _flag14, _flag15, _flag16, _flag17, _flag18, _flag19, _flag20 As Boolean
    Private _flag21, _flag22, _flag23, _flag24, _flag25, _flag26, _flag27, _flag28, _flag29, _flag30 As Boolean
    Private _flag31, _flag32, _flag33, _flag34, _flag35 As Boolean
    Private _text1, _text2, _text3, _text4, _text5, _text6, _text7, _text8, _text9, _text10 As String
    Private _text11, _text12, _text13, _text14, _text15, _text16, _text17, _text18, _text19, _text20 As String
    Private _text21, _text22, _text23, _text24, _text25, _text26, _text27, _text28, _text29, _text30 As String
    Private _text31, _text32, _text33, _text34, _text35 As String
    Private _value1, _value2, _value3, _value4, _value5, _value6, _value7, _value8, _value9, _value10 As Integer
    Private _value11, _value12, _value13, _value14, _value15, _value16, _value17 As Integer
    Private _count1, _count2, _count3, _count4, _count5, _count6, _count7, _count8, _count9, _count10 As Integer
    Private _count11, _count12, _count13, _count14, _count15, _count16, _count17, _count18, _count19, _count20 As Integer
    Private _count21, _count22, _count23 As Integer
    Private _intValues2() As Integer
    Private _longValues6() As Long
    Private _longValues9() As Long
    Private _textValues4() As String
    Private _textValues1() As String
    Private _textGrid(,) As String
    Private _object1 As Object
    Private _cardCode As String

    ' 호출/재등록
    Private _autoPrint As Boolean
    Private _cancelAmountText As String
    Private _chargeMemo As String = ""
    Private _confirmCheckedFlag As Integer
    Private _dailyCallNote As String = ""
    Private _deductedAmount As Long
    Private _deleteTargetPhone As String = ""
    Private _depositInput As Long
    Private _directCallNo As Long
    Private _dispatchTime As String = ""
    Private _driverCount As Long
    Private _eventPointBalance As Long
    Private _extraChargeTotal As Long
    Private _extraCount1 As Integer
    Private _extraCount2 As Integer
    Private _extraDepositAmount As Long
    Private _extraDepositDetails As String = ""
    Private _extraMemo As String
    Private _faxPhone As String
    Private _isSaveBlocked As Boolean
    Private _orderTime As String = ""
    Private _pendingAddress As String
    Private _pendingCharge As Integer
    Private _phoneType As Integer
    Private _postpaidTotal As Integer
    Private _previousUsesTotal As Boolean
    Private _quantityFlag As Integer
    Private _rangeCallNote As String = ""
    Private _receiptFlag As Integer
    Private _requiresPhoneKey As Boolean
    Private _reserveDiscountAmount As Long
    Private _reserveDiscountApplied As Boolean
    Private _roundTripAmount As Long
    Private _senderName As String = ""

    ' 접수내역, 화면
    Private _columnsSized As Boolean
    Private _displayOption As Integer
    Private _doNotInitGrid As Boolean
    Private _gridRowHeight As Integer
    Private _orderDataSet As SqlClient.SqlDataAdapter
    Private _searchEndTime As String
    Private _searchStartTime As String
    Private _shortcutButtons() As System.Windows.Forms.Button
    Private _stateText1 As String = ""
    Private _stateText2 As String = ""
    Private _subTabsWidth As Integer
    Private _usesTotalAmountDefault As Boolean
    ' Holds the OverlayForms.OwnerOverlayForm shown over this form while a call is open.
    Private _overlayForm As System.Windows.Forms.Form

    Private _isReturnMode As Boolean
    Private _messageText As String
    Private _secondaryId As Integer
    Private _selectedCode As Long
    Private _lastAmount As Integer
    Private _lastPhone As String
    Private _selectedCount As Integer
    Private _selectedIndex As Integer

    ' POS 전표 (Me. 로 쓰이는 필드)
    Private CityCode As String
    Private DefaultAddress As String = ""
    Private DeliveryTime As String
    Private IsCallSelected As Boolean
    Private IsNextEdit As Boolean
    Private OptionThreeFlag As Integer
    Private OptionFourFlag As Integer
    Private PendingText As String
    Private PendingTitle As String
    Private PhoneNumber As String
    Private WorkAddress As String = ""
    Private 이전선택행 As Integer
    Private 이전선택열 As Integer

    Private IsAutoAssign As Boolean
    Private P예약콜_확대_축소 As Boolean
    Private I_포장콜기준 As Integer
    Private 비트라이저서버 As Boolean
    Private 화면읽었나 As Boolean
    Private 지연시간값 As Integer
    Private 포스제조사결정값 As Integer
    Private ShopCallLimitbuttonClick_20250114 As Boolean
    Private GetCount As Integer
    Private CallerPhoneNumber As String = ""

    ' 배달가능지역, KT 인터넷전화
    Private G_KT_인터넷전화_설정내용 As Integer
    Private G_kt_id As String
    Private G_kt_pass As String
    Private G_배달가능지역전체주소 As String
    Private g_배달가능동_처음_넣는중 As Boolean
    Private g_배달가능지역_지번정보 As String
    Private s이번전화_층수_안내한후_안했는지 As String

    ' 배차 현황 조회의 회사/기사 조건: empty means every company and rider.
    Private aComCode As String = ""
    Private aRiderCode As String = ""

    ' 전화기록, 카드코드 조회 (GetDatatable's adapter and table)
    Private DT_전화기록내역 As SqlClient.SqlDataAdapter
    Private DS_전화기록내역 As DataTable
    Private vDt_tmp_card_code As SqlClient.SqlDataAdapter
    Private vDs_tmp_card_code As DataTable
    Private vDt_tmp_card_code_detail As SqlClient.SqlDataAdapter
    Private vDs_tmp_card_code_detail As DataTable

    ' The exception-area grid, shared so that AddressLookup.AddressFormatter reads it through the
    ' class name; the start-up sequence points it at GetDataGridView3().
    Friend Shared GD_DBG_예외지역설정동 As System.Windows.Forms.DataGridView = Nothing

#End Region

#Region " KDN 전역 "

    Private Const KDN_STX As String = ChrW(2)
    Private Const KDN_ETX As String = ChrW(3)
    ' Command and channel fields of the remaining-call request frame (STX, id, command, channel,
    ' ETX) published over MQTT.
    Private Const KDN_MenuCallStateCheck As String = "MenuCallStateCheck"
    Private Const KDN_ManagerChannel As String = "ManagerChannel"

    Private KDN_BaeMinConnectStatus As Boolean
    Private KDN_BaeminConnectWay As Integer
    Private KDN_ConnctCallNumber As Long
    Private KDN_Next_ConnectCallNumber As Long
    Private KDN_Delay_User As Boolean
    Private KDN_OKPOS_Exist_2016 As Boolean
    Private KDN_Printer_CheckType As Integer
    Private KDN_TimeCheckInNumber As String = ""

#End Region

#Region " 묶음콜 슬롯 배열 "

    ' Bundled-call slots 0 to 3. Sub New allocates the arrays that 묶음콜_해당번호에_내용넣기_20170809
    ' copies; the slot arrays below are allocated here.
    Private BundleNumbers() As Integer
    Private CustomerIds() As Long
    Private CustomerPhones() As String
    Private ReceiptTypes() As Integer
    Private ReceiptTimes() As String
    Private ItemCounts() As Integer
    Private StoreIds() As Long
    Private PaymentTypes() As Integer
    Private IsSentFlags() As Boolean
    Private AgencyIds() As Long
    Private DriverNumbers() As Integer
    Private ColorNumbers() As Integer
    Private DeliveryFees() As Long
    Private ExtraFees() As Long
    Private CallModes() As Integer
    Private ButtonNumbers() As Integer
    Private DetailAddresses() As String
    Private AddressCodes() As Integer
    Private StorePhones() As String
    Private AgencyNumbers() As Long
    Private OrderTotals() As Long
    Private AgencyNames() As String = New String(3) {}

    ' Read by 호출하기_20201211 (A1_Request insert).
    Private StoreNames() As String = New String(3) {}
    Private StoreCodes() As Long = New Long(3) {}
    Private StoreCallFlags() As Boolean = New Boolean(3) {}
    Private StoreOrderNumbers() As String = New String(3) {}
    Private ShopNames() As String = New String(3) {}
    Private CarNumbers() As String = New String(3) {}
    Private OrderKinds() As Integer = New Integer(3) {}
    Private ZoneTypes() As Integer = New Integer(3) {}
    Private RequestCodes() As Integer = New Integer(3) {}
    Private RequestTypes() As Integer = New Integer(3) {}
    Private RiderCodes() As Integer = New Integer(3) {}
    Private PaymentAmounts() As Long = New Long(3) {}
    Private BaseFees() As Long = New Long(3) {}
    Private DistanceValues() As Double = New Double(3) {}

    ' Slot 0 of these holds the order being saved or re-registered.
    Private _addressCodes() As Double = New Double(3) {}
    Private _addresses() As String = New String(3) {}
    Private _agentNames() As String = New String(3) {}
    Private _branchCodes() As String = New String(3) {}
    Private _callListSqls() As String = New String(3) {}
    Private _cancelTypes() As String = New String(3) {}
    Private _chargeMemos() As String = New String(3) {}
    Private _companionCalls() As String = New String(3) {}
    Private _companyCodes() As Double = New Double(3) {}
    Private _cookingTimes() As Integer = New Integer(3) {}
    Private _customerIds() As Long = New Long(3) {}
    Private _deductedAmounts() As Long = New Long(3) {}
    Private _delaySecondsList() As Integer = New Integer(3) {}
    Private _delayTexts() As String = New String(3) {}
    Private _depositAmounts() As Double = New Double(3) {}
    Private _destinationCodes() As Double = New Double(3) {}
    Private _discountAmounts() As Long = New Long(3) {}
    Private _dispatchRiders() As String = New String(3) {}
    Private _expectedAmounts() As Double = New Double(3) {}
    Private _extraCharges() As Long = New Long(3) {}
    Private _finalFees() As Double = New Double(3) {}
    Private _notes() As String = New String(3) {}
    Private _orderKeys() As String = New String(3) {}
    Private _orderStates() As Integer = New Integer(3) {}
    Private _paidAmounts() As Double = New Double(3) {}
    Private _phoneNumbers() As String = New String(3) {}
    Private _rangeCallNotes() As String = New String(3) {}
    Private _receiptFlags() As Integer = New Integer(3) {}
    Private _receiptNumbers() As Long = New Long(3) {}
    Private _receivedAmounts() As Double = New Double(3) {}
    Private _receiverNameList() As String = New String(3) {}
    Private _retryCounts() As Integer = New Integer(3) {}
    Private _roundTripAmounts() As Long = New Long(3) {}
    Private _settlementFees() As Double = New Double(3) {}
    Private _startCodes() As Double = New Double(3) {}
    Private _storeNames() As String = New String(3) {}
    Private _totalAmountFlags() As Boolean = New Boolean(3) {}

    ' Column widths of the received-call grid (ItemGrid), one per column, kept in
    ' INI_콜현황_변경폭.xnf; Sub New allocates it.
    Private key컬럼저장() As Integer

#End Region

#Region " 상수 "

    Private Const STR_NULL_DATE As String = "9999-12-31"
    Private Const GS_QUOTATION_MARK As String = "'"
    Private Const GS_SPACE As String = " "

    ' Values of V.c_regi2016, the channel an order came in through, for the source check boxes.
    Private Const GSTR_OPERATOR As String = "OPERATOR"
    Private Const g_ONLY_CALLCENTER As String = "CALLCENTER"
    Private Const GSTR_POS_ORDER As String = "POS_ORDER"
    Private Const GSTR_EMERGENCY As String = "EMERGENCY"

    ' 처리상황.상태코드 for the 미처리, 처리완료 and 취소 choices of cbo검색_상태.
    Private Const C상태코드_미처리 As String = "0"
    Private Const C상태코드_처리 As String = "1"
    Private Const C상태코드_취소 As String = "9"

    Private Const g시스템구분_TALMETRA As Integer = 1
    Private ReadOnly G버젼 As String = My.Application.Info.Version.ToString()

    ' MQTT channel prefix of the program's company for agency messages.
    Private G실행회사ID As String = ""

    ' Captions put back when a GPS lookup found nothing.
    Private Const AddressSearch As String = "주소검색"
    Private Const CustSearch As String = "고객검색"

    ' Items and markers of the district combo box (GetCustomerComboBox): "선택안함" is the item
    ' 선택안함 adds, "★☞" the prefix of the added special areas.
    Private Const 지역표시하지않음_선택해제 As String = "선택안함"
    Private Const 모든지역보기_모든지명보기 As String = "모든지역보기"
    Private Const 모든지역보기_모든지명보기_새마을지역추가_20200924 As String = "★☞"
    Private Const 소문자_선택 As String = "*"
    Private Const 도로명_제외문자 As String = " "

    ' Place-name grid (GetItemGrid3) columns, by name.
    Private Const 정렬칼럼명 As String = "지명"
    Private Const 전화번호Index As String = "전화번호"
    Private Const 검색번호Index As String = "행선택_인덱스"
    Private Const DtVW_상세명칭_index As String = "명칭"
    Private NotInheritable Class DbgColumnsT
        ' The column that takes the whole grid width when only place names are listed.
        Public Const 팩스Index As String = "명칭"
    End Class

    ' First-character bounds of 초성 condition 16: names starting before "A" or after the last
    ' Hangul syllable, i.e. with neither a Latin letter nor Hangul.
    Private Const 지명용_영어A_시작 As String = "A"
    Private Const 지명용_기호_가_시작 As String = "힣"

    ' POS order grid (GetOrderGrid) columns, by name.
    Private Const Dgr_접수_주문번호 As String = "접수_주문번호"
    Private Const Dgr_접수_상점번호 As String = "접수_상점번호"
    Private Const Dgr_접수_품목 As String = "접수_품목"
    Private Const Dgr_접수_주소1 As String = "접수_주소1"
    Private Const Dgr_접수_주소2 As String = "접수_주소2"
    Private Const Dgr_접수_POS_마커번지수 As String = "접수_POS_마커번지수"
    Private Const Dgr_POS_출발지순번 As String = "POS_출발지순번"
    Private Const Dgr_접수_화물관리번호 As String = "접수_화물관리번호"
    Private Const Dgr_접수_운송장틀자동발행 As String = "접수_운송장틀자동발행"
    Private Const Dgr_최종상태 As String = "최종상태"
    Private Const dgrreqbetaserverip As String = "reqbetaserverip"

    ' Store-information grid (GetDataGridView1) columns, by name.
    Private Const 상점정보_점포명 As String = "점포명"
    Private Const 상점정보_점포명_비교 As String = "점포명_비교"
    Private Const 상점정보_POS_마커번지수 As String = "POS_마커번지수"
    Private Const 상점정보_마커코드 As String = "마커코드"
    Private Const 상점정보_동이름 As String = "동이름"
    Private Const 상점정보_동이름_법정 As String = "동이름_법정"
    Private Const 상점정보_동이름_비교 As String = "동이름_비교"
    Private Const 상점정보_동이름_시구군 As String = "동이름_시구군"

    ''' <summary>
    ''' Columns of today's order list (GetDataGridView2 / GetDeliveryGrid). 9, 10 and 14 are the
    ''' amount columns that the list copy passes through Val; 2 is the date column it copies
    ''' unchanged.
    ''' </summary>
    Private Enum eOrderDataGridView_20170610_Enum
        배달예약시간 = 2
        상태 = 3
        정보 = 4
        출고일 = 5
        가격 = 9
        수수료 = 10
        배달완료시간 = 11
        배달료 = 14
    End Enum

    ' Columns of the order slip grid dgv_전표 (today's order list) that the elapsed-time display
    ' reads and writes.
    Private Const LL_주문상태 As Integer = eOrderDataGridView_20170610_Enum.상태
    Private Const LL_배달대행비3 As Integer = eOrderDataGridView_20170610_Enum.배달료
    Private Const LL_주문일시 As Integer = 15
    Private Const LL_픽업일시 As Integer = 16
    Private Const LL_배달중일시2 As Integer = 17
    Private Const LL_배달완료일시2 As Integer = 18
    Private Const LL_메뉴모음4 As Integer = 19
    Private Const LL_배달순번 As Integer = 20
    Private Const LL_배달순번3 As Integer = 21
    Private Const LL_배달순번4 As Integer = 22
    Private Const LL_배달순번5 As Integer = 23
    Private Const LL_순서5 As Integer = 24
    Private Const LL_접수후경과시간 As Integer = 25

    ''' <summary>Columns of the coupon-use list (ShippingGrid); 사용여부 holds the day number.</summary>
    Private Enum e_dgr_POS_쿠폰내역
        Column_순번 = 0
        Column_사용여부 = 1
        Column_출력일자 = 2
        Column_출력시간 = 3
        Column_전화번호 = 4
        Column_업체명 = 5
        Column_출발지 = 6
        Column_도착지 = 7
        Column_추가내용_반복횟수 = 8
        Column_요금 = 9
        Column_주문건수 = 10
        Column_기사메모 = 11
        Column_접수방법 = 12
    End Enum

    ''' <summary>Columns of the selected day's coupon list (InvoiceGrid).</summary>
    Private Enum e_grd_쿠폰내역리스트
        Column_순번 = 0
        Column_출력일자 = 1
        Column_출력시간 = 2
        Column_콜사인 = 3
        Column_출발지 = 4
        Column_출발지전화번호 = 5
        Column_도착지 = 6
        Column_업체전화번호 = 7
        Column_주문자전화번호 = 8
        Column_요금 = 9
        Column_주문건수 = 10
        Column_기사메모 = 11
        Column_접수방법 = 12
    End Enum

    ' 배민 (Baemin) order states: the value of the state column of the union below, and the
    ' status sent back through SerialMonitorSupport.BaeMinUpdateSend.
    Private Const cACCEPTED_TIME As String = "ACCEPTED_TIME"
    Private Const cPICKEDUP_TIME As String = "PICKEDUP_TIME"
    Private Const cDELIVERED_TIME As String = "DELIVERED_TIME"
    Private Const cCHANGE_STATUS_COOKING As String = "COOKING"

    ' Parts of the union over bams_appall_flag by bstate (6 accepted, 7 picked up, 9 finished).
    ' The second part is preceded by SessionState.SelectedCode and followed by the store code.
    Private Const cACCEPT_BSTATE6_BAEMAN_SQL1 As String = "SELECT suv, baemin_code, ride_state, gubun, order_no, '" & cACCEPTED_TIME & "' AS state FROM bams_appall_flag WHERE bstate = 6 AND accept_time IS NULL"
    Private Const cPICKUP_BSTATE7_BAEMAN_SQL2 As String = "suv, baemin_code, ride_state, gubun, order_no, '" & cPICKEDUP_TIME & "' AS state FROM bams_appall_flag WHERE bstate = 7 AND store_code = "
    Private Const cFINISH_BSTATE9_BAEMAN_SQL3 As String = "SELECT suv, baemin_code, ride_state, gubun, order_no, '" & cDELIVERED_TIME & "' AS state FROM bams_appall_flag WHERE bstate = 9"

#End Region

End Class
End Namespace
