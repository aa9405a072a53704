' Gives a Windows Forms order form its starting state and releases it at the end. The constructor
' assigns a starting value to several hundred fields and then calls InitializeComponent to build
' the controls. Dispose frees the designer's component container before handing off to the base
' Form. Most fields start as False, zero or empty text. A few start True, at -1 or at fixed
' numbers, and many arrays are allocated with fixed upper bounds. Because every assignment
' precedes InitializeComponent, the form's state is fully set before any control exists.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Every field assignment runs before InitializeComponent. Any event handler that fires while
    ''' the controls are being created therefore reads these values, not the type defaults.
    ''' </summary>
    Sub New()
        ' Strings start as empty text rather than Nothing, so instance members such as Length or
        ' Trim can be called on them without first checking for Nothing.
        MapX = ""
        MapY = ""
        DistanceText = ""
        IsDestinationMode = False
        ' An explicit False or 0 matches what VB would assign anyway. The assignments that change
        ' behaviour are the ones that set True, -1 or a nonzero number.
        _flag1 = False
        _favoriteAddressCount = 0
        ' A VB array bound is the highest index, so each of these holds 21 entries, indexed 0
        ' to 20.
        ConsonantTable = New String(20) {}
        SpecialInitials = New String(20) {}
        _value1 = 0
        _flag2 = False
        _businessDayFlag = 0
        ' Mid is one-based, so a start of 1 and a length of 10 keep the first ten characters of
        ' the current time as formatted by the table-supplied pattern. If the formatted text is
        ' shorter than ten characters, Mid returns all of it without raising an error.
        _lastDate = Mid(Format(Now, StringTable.StringTable.GetString(288262)), 1, 10)
        _count1 = 0
        ' This is one of only eight flags that start True. The other seven are
        ' _internetPhoneEnabled, _flag5, _isLoading2, _skipGridSave, _hasSecondaryMap,
        ' SkipPrintSetup and _autoSelectPending.
        _hasPendingDelay = True
        AddressParsed = False
        _flag3 = False
        _addressPending = False
        ' With two bounds the array is a 2 by 3 grid: the first index runs 0 to 1, the second 0 to
        ' 2, six entries in all.
        _textGrid = New String(1, 2) {}
        _rowCount = 0
        _destinationConfirmed = False
        ' Unlike its neighbours, this field receives a new PayRecord instance, so it already
        ' refers to an object, not Nothing, when InitializeComponent runs.
        _reservationState = New Accounting.PayCalculator.PayRecord()
        _couponPaid = False
        _deliveryMinutes = 0
        IsSearchActive = False
        _skipApartmentCheck = False
        _isWithinHours = False
        _count2 = 0
        _storeStatus = 0
        _count3 = 0
        StoreNightStartDay = 0
        StoreNightSurchargeNo = 0
        ViewMode = 0
        BookmarkMatched = 0
        _isCardCall = False
        HasPendingInput = False
        _hasAddress = False
        _addressSearched = False
        SavedFee = 0
        SavedPriority = 0
        PendingAddressName = ""
        PendingAddressDetail = ""
        IsRestartPending = False
        _isDeliveryAreaEnabled = False
        CustomerPhoneMode = False
        CustomerStatus = 0
        IsDefaultScreen = False
        DataLoaded = False
        ButtonLayoutId = 0
        _isPhoneOrderMode = False
        _contentTop = 33
        _contentLeft = 5
        _invalidPhoneAttempts = 0
        _internetPhoneEnabled = True
        CurrentTimestamp = ""
        _flag4 = False
        _isSending2 = False
        _text1 = ""
        _navigationDone = False
        _flag5 = True
        _flag6 = False
        _lastAddress = ""
        AddressResult = ""
        _isFullWidthView = False
        ' Bound 8 gives nine widths at indexes 0 to 8. The settlement and card width arrays on the
        ' next two lines have the same size, so a loop over one range fits all three.
        _orderGridColumnWidths = New Integer(8) {}
        _settlementGridColumnWidths = New Integer(8) {}
        _cardGridColumnWidths = New Integer(8) {}
        _totalCallCount = 0
        _monthlyReceiptCount = 0
        _monthlyCallTotal = 0
        _businessMode = 0
        _flag7 = False
        CustomerToken = ""
        _storeCode = ""
        _lastPlaceName = ""
        _placeNameSearchLength = 0
        _isSubmitted = False
        PhoneState = 0
        _firstCustomerNo = 0
        IsMapSearchActive = False
        _phoneInputMode = 0
        _count4 = 0
        ' Like ConsonantTable, _customerColumnNames, _customerFieldValues and _originalValues each
        ' have bound 20, so each holds 21 entries.
        _customerColumnNames = New String(20) {}
        _isItemsLoaded = False
        _customerFieldValues = New String(20) {}
        _originalValues = New String(20) {}
        ' -1 is below every zero-based index, so this field cannot equal any real row position
        ' until code assigns one.
        _lastRowIndex = -1
        _customerId = 0
        _mapSearchType = 0
        HasValidAddress = False
        _isIncomingCallLookup = False
        _count5 = 0
        ' Bound 21 gives 22 entries, indexes 0 to 21, which is one more than the 21-entry string
        ' arrays such as _customerColumnNames. An index valid here can be one past their end.
        key컬럼저장 = New Integer(21) {}
        _flag8 = False
        _lastSelectedCustomerId = 0
        _selectedPhoneKey = ""
        _flag9 = False
        _lastInputText = ""
        _isFocusLocked = False
        _rightClickedCallId = 0
        _ktLoginSaved = False
        _searchStage = 0
        Mode = 0
        _selectedRow = 0
        _parsedRowNumber = 0
        _isCallOpen = False
        _isDirectPhoneSearch = False
        _flag10 = False
        _isLoading = False
        HeaderOffset = 28
        _internetPhoneDisabled = False
        _itemSelected = False
        _destinationText = StringTable.StringTable.GetString(288304)
        ' Bound 52 gives 53 widths, indexes 0 to 52. ReceptionColumnWidths is allocated with the
        ' same bound further down.
        _columnWidths2 = New Integer(52) {}
        _count6 = 30
        _isLoggedIn = False
        _isKeyHandlingBusy = False
        _searchText = ""
        _skipNextKeyInput = False
        IsHintPending = False
        IsAddressFixed = False
        _savedPhoneInput = ""
        _text2 = ""
        _text3 = ""
        _flag11 = False
        _count7 = 0
        _value2 = 0
        _noticeCount = 0
        _agencyPlanActive = False
        _count8 = 0
        _hasPendingCall = False
        IsAddressPending = False
        _isGridLoaded = False
        _flag12 = False
        _pendingCode = ""
        CustomerId = 0
        _text4 = ""
        Address2 = ""
        Address3 = ""
        _secondaryNote = ""
        District = ""
        Neighborhood = ""
        Landmark = ""
        Memo = ""
        PhoneFound = False
        IsAddressEditing = False
        LastPhoneNumber = ""
        LastAddress = ""
        ReceiptsLoaded = False
        _isLoading2 = True
        StatusMessage = ""
        _text5 = ""
        _pendingAmount = 0
        _isDataLoaded = False
        _hasFocusEntered = False
        _pendingPhoneNumber = ""
        SelectedCustomerId = 0
        ' Both this array and _columnWidths3 have bound 9, giving ten entries each at indexes 0 to
        ' 9.
        _intValues2 = New Integer(9) {}
        _columnWidths3 = New Integer(9) {}
        _flag13 = False
        _resizingGrid = False
        _isLoadingGrid = False
        _skipGridSave = True
        _object1 = Nothing
        _flag14 = False
        _flag15 = False
        _flag16 = False
        _flag17 = False
        _flag18 = False
        DetailAddress2 = ""
        AddressDetail = ""
        _completedCallCount = 0
        _dailyCallCount = 0
        _value3 = 0
        _value4 = 0
        _text6 = ""
        CurrentSenderName = ""
        _text7 = ""
        ReceptionColumnWidths = New Integer(52) {}
        IsSuppressSizeSave = False
        IsGridLoading = False
        _flag19 = False
        AreaDataLoaded = False
        ExceptionAreaCount = 0
        RoutesDrawn = False
        _count9 = 0
        SearchByPhoneRequested = False
        _isHandled = False
        _hasSecondaryMap = True
        SkipPrintSetup = True
        _flag20 = False
        _isSoundOn = False
        _flag21 = False
        _count10 = 0
        _flag22 = False
        _flag23 = False
        IsInputDone = False
        _flag24 = False
        _flag25 = False
        IsMapMode = False
        _value5 = 0
        ProductCode = ""
        _text8 = ""
        _lastInput = ""
        _isSending = False
        _isExactMatch = False
        _isGridVisible = False
        UnmatchedAddress = ""
        _kakaoOrderSource = ""
        _isSearchLocked = False
        ' The four slot arrays share bound 3. Each holds four entries, and _selectedSlot starts at
        ' index 0, the first of them.
        _slotTexts = New String(3) {}
        _slotValues = New String(3) {}
        _slotNotes = New String(3) {}
        _slotCodes = New String(3) {}
        _selectedSlot = 0
        _orderSlipNo = ""
        ExtraNote = ""
        RawPhoneNumber = ""
        _mapDetail = ""
        _buildingNumber = ""
        _deliveryType = ""
        _complexName = ""
        NeedsAddressSplit = False
        _isSearchActive = False
        _isInitialized = False
        _appExiting = False
        _discardConfirmed = False
        AddressType = 0
        MatchedMarker = ""
        _count11 = 0
        _flag26 = False
        _searchConditions = ""
        _text9 = ""
        _orderMode = 0
        _orderStage = 0
        _text10 = ""
        PrefixBackup = ""
        CleanedAddress = ""
        RawAddress = ""
        _text11 = ""
        _value6 = 0
        CurrentStatus = ""
        _cycleCounter = 0
        _leaveLabelText = ""
        _enterLabelText = ""
        _welcomeShown = 0
        _volumeLevel = 50
        ExtraFee = 0
        _previousSurchargeA = 0
        _previousSurchargeB = 0
        _lastSearchText = ""
        _dongChanged = False
        _cityChanged = False
        _text12 = ""
        _baseFee = 0
        _surchargeIndex = 0
        VoiceState = 0
        _defaultFontSize = 10
        _baeminDirectLinked = False
        _baeminSettingApplied = False
        _count12 = 0
        _isOffline = False
        _text13 = ""
        _isUpdatingOrder = False
        _isSerialReady = False
        _value7 = 0
        ReceiptNumber = 0
        _alertShown = False
        _posDetected = False
        _printTickCount = 0
        _isResetPending = False
        _deliveryFeeChanged = False
        _feeDifference = 0
        _comPortBusy = False
        _lastPushTime = ""
        _flag27 = False
        _isAddressRequired = False
        _cardCode = ""
        _text14 = ""
        _cardCompanyName = ""
        _isReceiving = False
        _isReady = False
        _isChecking = False
        _checkCounter = 0
        _clickCount = 0
        _doubleClickCount = 0
        _mouseClickCount = 0
        ResultKeyword = ""
        _text15 = ""
        ResultFilter = ""
        ResultRegion = ""
        ResultTag = ""
        ResultIndex = 0
        IsSearchBusy = False
        IsTimerPending = False
        SkipNextSearch = False
        SearchMode = 0
        DongName = ""
        _text16 = ""
        RemainderAddress = ""
        DetailAddress = ""
        ApartmentName = ""
        MapXCache = ""
        EndCoordinate = ""
        RoadAddress = ""
        BuildingAddress = ""
        _text17 = ""
        IsGridInitializing = False
        _flag28 = False
        _refreshTickCount = 0
        _clockTickCount = 0
        _text18 = ""
        _text19 = ""
        OrderId = 0
        _flag29 = False
        _text20 = ""
        Latitude = ""
        Longitude = ""
        Address = ""
        DetailAddress3 = ""
        ImageType = ""
        ContactPhone = ""
        _text21 = ""
        AreaCode = ""
        OptionOneFlag = 0
        OptionTwoFlag = 0
        PrimaryMemo = ""
        SearchTextB = ""
        _text22 = ""
        _columnLayoutMode = 0
        _count13 = 0
        _count14 = 0
        _pendingFee = 0
        _flag30 = False
        _text23 = ""
        _text24 = ""
        _formatApplied = False
        ' Bound 50 gives 51 entries at indexes 0 to 50. _textValues1, BundleCallIds and
        ' OrderNumbers use the same bound.
        _columnDisplayIndexes = New Integer(50) {}
        _textValues1 = New String(50) {}
        _columnSaveEnabled = False
        _text25 = ""
        _count15 = 0
        _autoSelectPending = True
        ' This starts at -1 for the same reason as _lastRowIndex: no zero-based row position can
        ' match it before a real one is stored.
        _currentRowIndex = -1
        WasMinimized = False
        IsMaximized = False
        _selectedSlipNumber = 0
        BundleCallIds = New Long(50) {}
        OrderNumbers = New Long(50) {}
        DiscountType = 0
        _text26 = ""
        SplitMode = 0
        ActionType = 0
        _text27 = ""
        CouponCode = ""
        CurrentCallSeq = 0
        HasCompletedVoucher = False
        PendingQuantity = 0
        ChargeAmount = 0
        IsLoadingLocked = False
        IsHanjaLookup = False
        _cardDialogOpen = False
        _addressLoaded = False
        DataUnchanged = False
        _closingNote = ""
        MarqueeText = ""
        IsLayoutInitialized = False
        _text28 = ""
        _bannerText = ""
        _marqueeText = ""
        _text29 = ""
        Category = ""
        CurrentArea = ""
        SavedDongName = ""
        SavedLotAddress = ""
        SavedDetailAddress = ""
        SavedXCoordinate = ""
        SavedYCoordinate = ""
        _flag31 = False
        _isTextChangeSuppressed = False
        _value8 = 0
        _value9 = 0
        _lastTickTime = 2000000
        ' Together with _lastIndex this starts as the inclusive range 0 to 20, which covers 21
        ' positions.
        _firstIndex = 0
        _lastIndex = 20
        _pressedPagingButtonName = ""
        _elapsedTicks = 0
        IsDeferred = False
        HasPendingRefresh = False
        _value10 = 0
        _text30 = ""
        _lastPrimaryNote = ""
        _lastSecondaryNote = ""
        Remark = ""
        _count16 = 0
        _count17 = 0
        Note = ""
        _text31 = ""
        _text32 = ""
        _value11 = 0
        DiscountAmount = 0
        _flag32 = False
        _value12 = 0
        _isRecalculated = False
        ' Every array from here through _longValues9 has bound 3, so each holds four entries at
        ' indexes 0 to 3. One index value therefore addresses the same position in all of them
        ' without going out of range.
        BundleNumbers = New Integer(3) {}
        CustomerIds = New Long(3) {}
        CustomerPhones = New String(3) {}
        ReceiptTypes = New Integer(3) {}
        ReceiptTimes = New String(3) {}
        ItemCounts = New Integer(3) {}
        OrderIds = New Long(3) {}
        _menuNames = New String(3) {}
        StoreIds = New Long(3) {}
        DeliveryTypes = New Integer(3) {}
        _callFlags = New Boolean(3) {}
        PaymentTypes = New Integer(3) {}
        IsSentFlags = New Boolean(3) {}
        AgencyIds = New Long(3) {}
        ReceiverNames = New String(3) {}
        ReceiverPhones = New String(3) {}
        DriverNumbers = New Integer(3) {}
        ColorNumbers = New Integer(3) {}
        DeliveryFees = New Long(3) {}
        ExtraFees = New Long(3) {}
        CallModes = New Integer(3) {}
        MemoTexts = New String(3) {}
        RequestMemos = New String(3) {}
        _longValues6 = New Long(3) {}
        _textValues4 = New String(3) {}
        ButtonNumbers = New Integer(3) {}
        _quantityFlags = New Integer(3) {}
        AddressLines = New String(3) {}
        SenderNames = New String(3) {}
        DetailAddresses = New String(3) {}
        AddressCodes = New Integer(3) {}
        StorePhones = New String(3) {}
        AgencyNumbers = New Long(3) {}
        OrderTotals = New Long(3) {}
        _amounts = New Long(3) {}
        ReceiverAddresses = New String(3) {}
        _longValues9 = New Long(3) {}
        _flag33 = False
        _text33 = ""
        _count18 = 0
        _count19 = 0
        _text34 = ""
        _text35 = ""
        _dailyCallCount2 = 0
        _voucherNumber = 0
        _rowHeight = 0
        ExtraProductName = ""
        MatchStatus = 0
        _count20 = 0
        _wheelAccumulator = 0
        _layoutOffset = 0
        _refreshTickCounter = 0
        _isAutoAccepting = False
        IsEditMode = False
        IsLoaded = False
        SavedTotal = 0
        IsReservationInProgress = False
        IsModified = False
        OriginalOrderId = 0
        _isPosMode = False
        _value13 = 0
        IsDeliveryBlocked = False
        _flag34 = False
        _flag35 = False
        _value14 = 0
        _cellClickBusy = False
        DeletedSlipId = 0
        ShopType = ""
        _memoText = ""
        ValidFrom = ""
        _mouseDownY = 0
        _isMouseDown = False
        _mouseUpY = 0
        _selectedAreasSummary = ""
        MapDrawn = False
        PanelInitialized = False
        BrowserInitialized = False
        _count21 = 0
        IsResizing = False
        _loginFailCount = 0
        _isCardSelected = False
        ' Bound 30 gives 31 widths at indexes 0 to 30, a different size from every other width
        ' array in the constructor.
        _columnWidths = New Integer(30) {}
        _savedOptionValue = 0
        _value15 = 0
        IsProcessing = False
        _value16 = 0
        _value17 = 0
        _count22 = 0
        _count23 = 0
        _isButtonBusy = False
        IsExtraProductEnabled = False
        _isConfirmed = False
        IsManualProductEnabled = False
        _isMatchFound = False
        _pendingCode2 = ""
        _isGridLoaded2 = False
        _accountToken = ""
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat Dispose as non-user code, so by default
    ''' stepping passes over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees that MyBase.Dispose runs even if disposing the component
        ' container throws. The base Form's cleanup is never skipped.
        Try
            ' disposing is False when the call comes from a finalizer, where other managed objects
            ' must not be touched. Testing components for Nothing avoids a NullReferenceException
            ' when the form has no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base Form performs the matching kind of
            ' cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub


End Class
End Namespace
