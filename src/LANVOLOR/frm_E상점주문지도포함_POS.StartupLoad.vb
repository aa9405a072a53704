Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs top to bottom once per load. Flags such as _isLoading and _skipGridSave are raised
    ''' before a group of calls and lowered after it, so any new step placed between a set and its
    ''' reset runs with that flag raised.
    ''' </summary>
    Private Sub OnFormLoad5(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The customer combo box is added to the form's controls before anything else. The same
        ' instance is later stored in cmb배달가능지역_지정요금제_2020.
        Me.Controls.Add(GetCustomerComboBox())

        Dim cn As SqlClient.SqlConnection
        Dim tmpInt01, tmpInt02 As Integer
        Dim rd1 As SqlClient.SqlDataReader
        Dim tmpValeur, sql_where1, sub_sql_where1 As String
        ' These are declared here so the Catch clauses below can bind to them rather than
        ' declaring their own.
        Dim volumeFileError As Exception
        Dim dateTextError As Exception

        ' Only a value of 1 is reset to 0. Any other value of NewCheckFlag is left as it is.
        If (Monitoring.SessionState.NewCheckFlag = 1) Then
            Monitoring.SessionState.NewCheckFlag = 0
        End If

        폰트설정하기()

        ' ExtraFee is taken from the POS number only when link mode is 3, the POS number is
        ' positive, and the settlement mode is 1 or 11. Every other combination leaves it at 0.
        ' And/Or here evaluate every operand, unlike AndAlso/OrElse.
        If (Monitoring.SessionState.PosLinkMode = 3 And Monitoring.SessionState.PosNumber > 0 And (Monitoring.SessionState.SettlementMode = 1 Or Monitoring.SessionState.SettlementMode = 11)) Then
            ExtraFee = Monitoring.SessionState.PosNumber
            ' The lookup query is built from string-table fragments around the title and branch
            ' code. Each value has its single quotes doubled so it stays inside its quoted SQL
            ' literal.
            sql_where1 = StringTable.GetString(444886)
            sql_where1 = sql_where1 & StringTable.GetString(445002) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(445034) & Replace(Monitoring.SessionState.BranchCode, "'", "''") & StringTable.GetString(445066)
            sub_sql_where1 = DataAccess.Connections.SqlConnections.Database.GetOneValue(sql_where1)
            ' When the returned value matches the string-table text, the fee is multiplied by 1.1
            ' and converted with CInt, which rounds. A POS number of 10 gives 11, and 3 gives 3.3,
            ' which rounds to 3.
            If (sub_sql_where1 = StringTable.GetString(445146)) Then
                ExtraFee = CInt(ExtraFee * 1.1)
            End If
        Else
            ExtraFee = 0
        End If

        ' The volume level is read from a file under the application directory using file number
        ' 1. The inner Finally closes the file even when Input fails, and the outer Catch handles
        ' a missing or unreadable file. In every path, a level that is still 0 becomes 50, while
        ' any other stored number is kept as is.
        Try
            FileOpen(1, My.Application.Info.DirectoryPath + StringTable.GetString(445152), OpenMode.Input)
            Try
                Input(1, _volumeLevel)
                If (_volumeLevel = 0) Then _volumeLevel = 50
            Finally
                FileClose(1)
            End Try
        Catch volumeFileError
            If (_volumeLevel = 0) Then _volumeLevel = 50
        End Try

        ' _isReady is raised before the volume level is passed to SelectedValueStore and the
        ' animation timer is stopped.
        _isReady = True
        SelectedValueStore.SetValue(_volumeLevel)
        GetAnimationTimer().Stop()

        ' Each milestone appends a string-table label plus the current time, formatted by a
        ' string-table pattern, to StartupLog. This leaves a timing trail across the whole load.
        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(445184) & Format(Now, StringTable.GetString(445208))

        ' The serial connection is initialised here only in serial mode 0. The status label turns
        ' light red (255,192,192) when the status check fails and light green (192,255,192) when
        ' it passes. Other modes leave the label colour untouched.
        If (Monitoring.SessionState.SerialMode = 0) Then
            Monitoring.SessionState.ConnectionManager.InitSerialOnly()
            If Not Monitoring.SessionState.ConnectionManager.CheckStatusOnly() Then
                GetSerialStatusLabel().BackColor = Color.FromArgb(255, 192, 192)
            Else
                GetSerialStatusLabel().BackColor = Color.FromArgb(192, 255, 192)
            End If
        End If

        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(445230) & Format(Now, StringTable.GetString(445248))
        ' Both workers start here and run in the background while this handler continues.
        ' RunWorkerAsync throws if the same worker is still busy.
        SaveWorker.RunWorkerAsync()
        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(445270) & Format(Now, StringTable.GetString(445286))
        LoadWorker.RunWorkerAsync()
        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(445308) & Format(Now, StringTable.GetString(445322))

        ' The getter results are kept in these fields so other code can reach the controls through
        ' them.
        cmb배달가능지역_지정요금제_2020 = GetCustomerComboBox()

        dbg_동이름비교BF_2020 = GetProductGrid()

        GD_DBG_예외지역설정동 = GetDataGridView3()

        ' Any stored grid height under 100 is replaced by 300. For example, 80 becomes 300, while
        ' 100 or 150 are kept.
        If Monitoring.SessionState.GridHeightSetting < 100 Then Monitoring.SessionState.GridHeightSetting = 300

        Call 배달불가동_읽어오기_20241001()

        ' UseDispatchProgram is cleared first and then set from the database below, so it ends
        ' true only when the lookup yields 1.
        Monitoring.SessionState.UseDispatchProgram = False

        rd1 = Nothing

        cn = New SqlClient.SqlConnection
        tmpValeur = StringTable.GetString(445344)
        tmpValeur = tmpValeur & StringTable.GetString(445470) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(445502)

        ' The query result is appended to a string-table prefix and parsed with Long.Parse before
        ' CInt. If the combined text is not a valid integer, Long.Parse throws and the handler
        ' stops here. A value outside Integer range makes CInt throw.
        tmpInt01 = CInt(Long.Parse(StringTable.GetString(445510) & DataAccess.Connections.SqlConnections.Database.GetOneValue(tmpValeur)))
        If (tmpInt01 = 1) Then
            Monitoring.SessionState.UseDispatchProgram = True
        Else
            Monitoring.SessionState.UseDispatchProgram = False
        End If

        ' A ProcessedCount of exactly 1 selects one column and header text. Any other count,
        ' including 0, selects the other pair.
        If DataAccess.SettingsLoader.ProcessedCount = 1 Then
            GetOrderDataGrid().Columns(StringTable.GetString(445516)).HeaderText = StringTable.GetString(445530)
        Else
            GetOrderDataGrid().Columns(StringTable.GetString(445542)).HeaderText = StringTable.GetString(445556)
        End If

        ' Positions in _districtButtons follow the order listed here, so reordering the getters
        ' changes which button sits at each index.
        _districtButtons = New Button() {GetReturnButton2(),
            GetSecondaryButton2(), GetHoldButton(), GetClearButton5(), GetConfirmButton(),
            GetReceiptButton(), GetRemoveItemButton(), GetPrintButton4(), GetDiscountButton3(), GetCancelButton2(),
            GetBackButton(), GetRefundButton2(), GetSaveButton11(), GetSaveButton8(), GetTotalButton(),
            GetAddItemButton2(), GetClearButton6(), GetCustomerButton(), GetConfirmButton6(), GetNextButton4(),
            GetVoidButton(), GetPrintButton6(), GetCancelButton8(), GetPaymentButton(), GetSecondaryButton(),
            GetActionButton4(), GetDistrictButton27(), GetTenthButton2(), GetActionButton12(), GetDistrictButton30(),
            GetSixthButton(), GetActionButton8(), GetDistrictButton33(), GetActionButton15(), GetActionButton1(),
            GetDistrictButton36(), GetPrimaryButton(), GetActionButton3(), GetDistrictButton39(), GetEighthButton2(),
            GetActionButton10(), GetDistrictButton42(), GetFourthButton(), GetActionButton6(), GetDistrictButton45(),
            GetActionButton13(), GetDistrictButton47(), GetDistrictButton48(), GetNinthButton(), GetActionButton11(),
            GetDistrictButton51(), GetFifthButton(), GetShortcutButton52(), GetDistrictButton54(), GetActionButton14(),
            GetDistrictButton56(), GetDistrictButton57(), GetActionButton16(), GetActionButton2(), GetShortcutButton59(),
            GetSeventhButton2(), GetActionButton9(), GetDistrictButton63(), GetThirdButton2(), GetActionButton5(),
            GetDistrictButton66()}

        ' Turning IntegralHeight off lets the drop-down take any height, and up to 25 items show
        ' before it scrolls.
        GetCustomerComboBox().IntegralHeight = False
        GetCustomerComboBox().MaxDropDownItems = 25

        ' Removes from MainTabs the tab page whose key comes from the string table.
        MainTabs.Controls.Remove(MainTabs.TabPages(StringTable.GetString(445568)))

        ' Above 100 percent scale, the buttons are resized and order-grid rows grow to 60 pixels.
        ' At 100 or below, the existing sizes stay.
        If (Monitoring.SessionState.DpiScale > 100) Then
            DPI_버턴_크기_조정하기_20170801_1()
            GetOrderDataGrid().RowTemplate.Height = 60
        End If

        ' Layout stays suspended through button, grid and combo setup and is resumed after the
        ' default screen is configured. This way the form recalculates its layout once instead of
        ' on every change.
        Me.SuspendLayout()

        ' _isLoading stays true until just before ResumeLayout. _doNotInitGrid is cleared here.
        _isLoading = True
        _doNotInitGrid = False

        ' Index 1 sets RetryCount to 1 and ErrorCount to 2. Any other index only zeroes ErrorCount
        ' and leaves RetryCount unchanged.
        If (Monitoring.SessionState.Index = 1) Then
            DeliveryConfig.ConnectionConfig.RetryCount = 1
            DeliveryConfig.ConnectionConfig.ErrorCount = 2
        Else
            DeliveryConfig.ConnectionConfig.ErrorCount = 0
        End If

        Call 초기_모든_버턴_위치초기화()

        Call 고객관리항목초기화()

        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(445580) & Format(Now, StringTable.GetString(445596))

        ' The date text box and ZipCodeBox both receive the current time, each formatted by its
        ' own string-table pattern.
        GetDateTextBox().Text = Format(Now, StringTable.GetString(445618))
        ZipCodeBox.Text = Format(Now, StringTable.GetString(445642))
        ' These session values are copied into form fields for use after load.
        _displayOption = Monitoring.SessionState.DisplayOption
        ReceiptNumber = Monitoring.SessionState.AgencyId
        _storeCode = Monitoring.SessionState.StoreCode
        CustomerToken = Monitoring.SessionState.CustomerToken

        Call 전표_검색조건_변경_불러오기_170905()
        ' The form is hidden for the remaining setup. It is shown again only after the password
        ' form is hidden further down.
        Me.Hide()

        ' Positions in _shortcutButtons follow the order listed here.
        _shortcutButtons = New Button() {GetButton26(), GetButton28(), GetQuickButton2(), GetButton142(), GetSaveButton2(),
            GetButton08(), GetButton162(), GetPrintButton9(), GetButton09(), GetButton18(),
            GetCloseButton2(), GetButton22(), GetPreviousButton4(), GetButton01(), GetReturnButton(),
            GetQuickButton15(), GetButton19(), GetCloseButton(), GetNextButton5(), GetButton20(),
            GetButton29(), GetHelpButton(), GetButton25(), GetButton242(), GetButton05(),
            GetButton10(), GetConfirmOrderButton(), GetDiscountButton4(), GetButton03(), GetButton152(),
            GetButton02(), GetButton132(), GetButton27(), GetReturnButton4(), GetPayButton2(),
            GetButton21(), GetButton04(), GetRefundButton(), GetCancelButton3()}

        ' str_Date holds today as text formatted by a string-table pattern. DateAdd below parses
        ' this text back into a date, so a pattern whose output DateAdd cannot read makes the
        ' first DateAdd throw.
        Dim str_Date As String = ""
        str_Date = Format(Now, StringTable.GetString(445666))

        ' Each picker gets 19 entries. The first 18 are offsets -18 through -1 from today, in the
        ' interval unit named by the string table, oldest first. The 19th is str_Date itself,
        ' which also becomes the shown text.
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445684), -18, str_Date), StringTable.GetString(445690)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445708), -17, str_Date), StringTable.GetString(445714)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445732), -16, str_Date), StringTable.GetString(445738)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445756), -15, str_Date), StringTable.GetString(445762)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445780), -14, str_Date), StringTable.GetString(445786)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445804), -13, str_Date), StringTable.GetString(445810)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445828), -12, str_Date), StringTable.GetString(445834)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445852), -11, str_Date), StringTable.GetString(445858)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445876), -10, str_Date), StringTable.GetString(445882)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445900), -9, str_Date), StringTable.GetString(445906)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445924), -8, str_Date), StringTable.GetString(445930)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445948), -7, str_Date), StringTable.GetString(445954)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445972), -6, str_Date), StringTable.GetString(445978)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(445996), -5, str_Date), StringTable.GetString(446002)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(446020), -4, str_Date), StringTable.GetString(446026)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(446044), -3, str_Date), StringTable.GetString(446050)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(446068), -2, str_Date), StringTable.GetString(446074)))
        GetProductComboBox().Items.Add(Format(DateAdd(StringTable.GetString(446092), -1, str_Date), StringTable.GetString(446098)))
        GetProductComboBox().Items.Add(str_Date)
        GetProductComboBox().Text = str_Date

        ' Same 19-entry list for this picker, ending with today's text selected.
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446116), -18, str_Date), StringTable.GetString(446122)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446140), -17, str_Date), StringTable.GetString(446146)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446164), -16, str_Date), StringTable.GetString(446170)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446188), -15, str_Date), StringTable.GetString(446194)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446212), -14, str_Date), StringTable.GetString(446218)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446236), -13, str_Date), StringTable.GetString(446242)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446260), -12, str_Date), StringTable.GetString(446266)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446284), -11, str_Date), StringTable.GetString(446290)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446308), -10, str_Date), StringTable.GetString(446314)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446332), -9, str_Date), StringTable.GetString(446338)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446356), -8, str_Date), StringTable.GetString(446362)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446380), -7, str_Date), StringTable.GetString(446386)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446404), -6, str_Date), StringTable.GetString(446410)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446428), -5, str_Date), StringTable.GetString(446434)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446452), -4, str_Date), StringTable.GetString(446458)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446476), -3, str_Date), StringTable.GetString(446482)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446500), -2, str_Date), StringTable.GetString(446506)))
        GetStoreComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(446524), -1, str_Date), StringTable.GetString(446530)))
        GetStoreComboBox2().Items.Add(str_Date)
        GetStoreComboBox2().Text = str_Date

        ' Same 19-entry list for this picker, ending with today's text selected.
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446548), -18, str_Date), StringTable.GetString(446554)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446572), -17, str_Date), StringTable.GetString(446578)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446596), -16, str_Date), StringTable.GetString(446602)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446620), -15, str_Date), StringTable.GetString(446626)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446644), -14, str_Date), StringTable.GetString(446650)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446668), -13, str_Date), StringTable.GetString(446674)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446692), -12, str_Date), StringTable.GetString(446698)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446716), -11, str_Date), StringTable.GetString(446722)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446740), -10, str_Date), StringTable.GetString(446746)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446764), -9, str_Date), StringTable.GetString(446770)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446788), -8, str_Date), StringTable.GetString(446794)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446812), -7, str_Date), StringTable.GetString(446818)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446836), -6, str_Date), StringTable.GetString(446842)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446860), -5, str_Date), StringTable.GetString(446866)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446884), -4, str_Date), StringTable.GetString(446890)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446908), -3, str_Date), StringTable.GetString(446914)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446932), -2, str_Date), StringTable.GetString(446938)))
        GetCustomerComboBox3().Items.Add(Format(DateAdd(StringTable.GetString(446956), -1, str_Date), StringTable.GetString(446962)))
        GetCustomerComboBox3().Items.Add(str_Date)
        GetCustomerComboBox3().Text = str_Date

        ' Same 19-entry list for this picker, ending with today's text selected.
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(446980), -18, str_Date), StringTable.GetString(446986)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447004), -17, str_Date), StringTable.GetString(447010)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447028), -16, str_Date), StringTable.GetString(447034)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447052), -15, str_Date), StringTable.GetString(447058)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447076), -14, str_Date), StringTable.GetString(447082)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447100), -13, str_Date), StringTable.GetString(447106)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447124), -12, str_Date), StringTable.GetString(447130)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447148), -11, str_Date), StringTable.GetString(447154)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447172), -10, str_Date), StringTable.GetString(447178)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447196), -9, str_Date), StringTable.GetString(447202)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447220), -8, str_Date), StringTable.GetString(447226)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447244), -7, str_Date), StringTable.GetString(447250)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447268), -6, str_Date), StringTable.GetString(447274)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447292), -5, str_Date), StringTable.GetString(447298)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447316), -4, str_Date), StringTable.GetString(447322)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447340), -3, str_Date), StringTable.GetString(447346)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447364), -2, str_Date), StringTable.GetString(447370)))
        CategoryBox().Items.Add(Format(DateAdd(StringTable.GetString(447388), -1, str_Date), StringTable.GetString(447394)))
        CategoryBox().Items.Add(str_Date)
        CategoryBox().Text = str_Date

        ' Same 19-entry list for this picker, ending with today's text selected.
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447412), -18, str_Date), StringTable.GetString(447418)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447436), -17, str_Date), StringTable.GetString(447442)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447460), -16, str_Date), StringTable.GetString(447466)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447484), -15, str_Date), StringTable.GetString(447490)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447508), -14, str_Date), StringTable.GetString(447514)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447532), -13, str_Date), StringTable.GetString(447538)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447556), -12, str_Date), StringTable.GetString(447562)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447580), -11, str_Date), StringTable.GetString(447586)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447604), -10, str_Date), StringTable.GetString(447610)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447628), -9, str_Date), StringTable.GetString(447634)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447652), -8, str_Date), StringTable.GetString(447658)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447676), -7, str_Date), StringTable.GetString(447682)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447700), -6, str_Date), StringTable.GetString(447706)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447724), -5, str_Date), StringTable.GetString(447730)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447748), -4, str_Date), StringTable.GetString(447754)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447772), -3, str_Date), StringTable.GetString(447778)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447796), -2, str_Date), StringTable.GetString(447802)))
        RegionBox().Items.Add(Format(DateAdd(StringTable.GetString(447820), -1, str_Date), StringTable.GetString(447826)))
        RegionBox().Items.Add(str_Date)
        RegionBox().Text = str_Date

        ' Same 19-entry list for this picker, ending with today's text selected.
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447844), -18, str_Date), StringTable.GetString(447850)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447868), -17, str_Date), StringTable.GetString(447874)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447892), -16, str_Date), StringTable.GetString(447898)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447916), -15, str_Date), StringTable.GetString(447922)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447940), -14, str_Date), StringTable.GetString(447946)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447964), -13, str_Date), StringTable.GetString(447970)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(447988), -12, str_Date), StringTable.GetString(447994)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448012), -11, str_Date), StringTable.GetString(448018)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448036), -10, str_Date), StringTable.GetString(448042)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448060), -9, str_Date), StringTable.GetString(448066)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448084), -8, str_Date), StringTable.GetString(448090)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448108), -7, str_Date), StringTable.GetString(448114)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448132), -6, str_Date), StringTable.GetString(448138)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448156), -5, str_Date), StringTable.GetString(448162)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448180), -4, str_Date), StringTable.GetString(448186)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448204), -3, str_Date), StringTable.GetString(448210)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448228), -2, str_Date), StringTable.GetString(448234)))
        GetDateComboBox().Items.Add(Format(DateAdd(StringTable.GetString(448252), -1, str_Date), StringTable.GetString(448258)))
        GetDateComboBox().Items.Add(str_Date)
        GetDateComboBox().Text = str_Date

        ' Same 19-entry list, but the Text assignment for this picker happens inside the Try
        ' below.
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448276), -18, str_Date), StringTable.GetString(448282)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448300), -17, str_Date), StringTable.GetString(448306)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448324), -16, str_Date), StringTable.GetString(448330)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448348), -15, str_Date), StringTable.GetString(448354)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448372), -14, str_Date), StringTable.GetString(448378)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448396), -13, str_Date), StringTable.GetString(448402)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448420), -12, str_Date), StringTable.GetString(448426)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448444), -11, str_Date), StringTable.GetString(448450)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448468), -10, str_Date), StringTable.GetString(448474)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448492), -9, str_Date), StringTable.GetString(448498)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448516), -8, str_Date), StringTable.GetString(448522)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448540), -7, str_Date), StringTable.GetString(448546)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448564), -6, str_Date), StringTable.GetString(448570)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448588), -5, str_Date), StringTable.GetString(448594)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448612), -4, str_Date), StringTable.GetString(448618)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448636), -3, str_Date), StringTable.GetString(448642)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448660), -2, str_Date), StringTable.GetString(448666)))
        GetCustomerComboBox2().Items.Add(Format(DateAdd(StringTable.GetString(448684), -1, str_Date), StringTable.GetString(448690)))
        GetCustomerComboBox2().Items.Add(str_Date)

        ' Only this picker's Text assignment is guarded. A failure shows a critical message box
        ' with the exception text, and the load continues.
        Try
            GetCustomerComboBox2().Text = str_Date
        Catch dateTextError
            MsgBox(StringTable.GetString(448708) & dateTextError.Message, MsgBoxStyle.Critical)
        End Try

        ' The default flag and the current flag both start from the same session value.
        _usesTotalAmountDefault = Monitoring.SessionState.UseTotalAmount
        UsesTotalAmount = Monitoring.SessionState.UseTotalAmount

        ' Calls the urlmon feature switch with process scope (2) to turn off navigation click
        ' sounds for the WebBrowser controls in this process.
        CoInternetSetFeatureEnabled(FEATURE_DISABLE_NAVIGATION_SOUNDS, 2, True)

        ' Each browser gets its own new ScriptInterface instance, which scripts in its page reach
        ' through window.external.
        PreviewBrowser.ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()
        GetBrowser().ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()
        GetPreviewBrowser().ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()
        GetReportBrowser().ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()
        MapBrowser.ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()
        MapBrowser().ObjectForScripting = New frm_E상점주문지도포함_POS.ScriptInterface()

        Call Grid공지size읽어오기()
        Call 계좌정보표시_Welcome()

        ' The tab strip width is recorded before the first sub tab is selected.
        _subTabsWidth = SubTabs.Width
        SubTabs.SelectedIndex = 0

        ' The password form is hidden before this form is shown, so only this form is on screen
        ' while the default screen is set up.
        My.Forms.Frm_0_암호입력_상점.Hide()
        Show()

        Call 제일처음_기본화면설정하기20150515()

        ' _isLoading is lowered before layout resumes, so code reacting to the layout pass sees
        ' loading as finished.
        _isLoading = False
        Me.ResumeLayout()

        ' OptionCheck1 is checked when OptionFlag1 is 0 and cleared for any other value. This is
        ' the reverse of StoreOptionFlag below, which checks its box only on 1.
        If (Monitoring.SessionState.OptionFlag1 = 0) Then
            OptionCheck1.Checked = True
        Else
            OptionCheck1.Checked = False
        End If

        OptionCheck1.Enabled = True

        ' PendingRefreshCount starts from 0 after each load.
        Monitoring.SessionState.PendingRefreshCount = 0

        If (Monitoring.SessionState.StoreOptionFlag = 1) Then
            GetStoreOptionCheck().Checked = True
        Else
            GetStoreOptionCheck().Checked = False
        End If

        Call 환경설정_추가_환경설정_상태보기_20160714()

        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(448718) & Format(Now, StringTable.GetString(448736))

        Call CID_설정확인()

        ' _isOffline is raised here, and nothing later in this handler lowers it.
        _isOffline = True

        ' _skipGridSave is raised around both the size read and the size adjustment of the
        ' received-call grid, then lowered after them.
        _skipGridSave = True
        Call Dbg_고객전화_수신목록2_GridSize읽어오기()

        Call Dbg_고객전화_수신목록2_size조정()

        _skipGridSave = False

        ' Only when WidgetDisabled is 0 are the POS buttons read and the widget form shown, in
        ' that order.
        If (Monitoring.SessionState.WidgetDisabled = 0) Then
            Call POS_버턴읽어오기_20170621()

            My.Forms.frmWidget.Show()
        End If

        Call 나머지_세팅_자료읽어오기()

        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(448758) & Format(Now, StringTable.GetString(448776))

        ' In every case the map panel is moved into FooterPanel at left 5. Above 100 percent scale
        ' it sits at top 116 and AmountLabel and the map label shift; otherwise it sits at top 94.
        ' Only when the map is enabled is the toggle button enabled and the info label shown and
        ' brought to front.
        If (Monitoring.SessionState.MapEnabled = 1) Then
            GetMapToggleButton().Enabled = True
            If (Monitoring.SessionState.DpiScale > 100) Then
                GetMapPanel3().Parent = FooterPanel
                GetMapPanel3().Top = 116
                GetMapPanel3().Left = 5
                AmountLabel.Left = 1
                GetMapLabel().Left = 85
                GetMapInfoLabel().Visible = True
                GetMapInfoLabel().BringToFront()
            Else
                GetMapPanel3().Parent = FooterPanel
                GetMapPanel3().Top = 94
                GetMapPanel3().Left = 5
                GetMapInfoLabel().Visible = True
                GetMapInfoLabel().BringToFront()
            End If

        Else
            If (Monitoring.SessionState.DpiScale > 100) Then
                GetMapPanel3().Parent = FooterPanel
                GetMapPanel3().Top = 116
                GetMapPanel3().Left = 5
                AmountLabel.Left = 1
                GetMapLabel().Left = 85
            Else
                GetMapPanel3().Parent = FooterPanel
                GetMapPanel3().Top = 94
                GetMapPanel3().Left = 5
            End If
        End If

        ' Whichever branch is taken, the row height is 35 with large rows and 27 without, so the
        ' layout mode does not change the result.
        If (Monitoring.SessionState.UseLargeRows And Monitoring.SessionState.RowLayoutMode = 0) _
            Or (Monitoring.SessionState.RowLayoutMode = 2) Then
            If Monitoring.SessionState.UseLargeRows Then
                _gridRowHeight = 35
            Else
                _gridRowHeight = 27
            End If
        Else
            If Monitoring.SessionState.UseLargeRows Then
                _gridRowHeight = 35
            Else
                _gridRowHeight = 27
            End If
        End If

        ' The distance calculator is set up with the button panel when either distance mode is 1.
        ' The same test further down makes the add button visible.
        If (Monitoring.SessionState.DistanceModeA = 1 Or Monitoring.SessionState.DistanceModeB = 1) Then
            DistanceCalculator.Initialize(GetButtonPanel4())
        End If

        Call 컬럼순서읽어오기()

        ' The surcharge values are recorded right after strings are imported from file, as they
        ' stand at that moment.
        DataAccess.SettingsLoader.ImportStringsFromFile()
        _previousSurchargeA = Accounting.PayCalculator.SurchargeA
        _previousSurchargeB = Accounting.PayCalculator.SurchargeB

        ' The refresh timer starts when both the title and the branch code match their
        ' string-table values, or whenever auto refresh is enabled.
        If (Monitoring.SessionState.Title = StringTable.GetString(448798) And Monitoring.SessionState.BranchCode = StringTable.GetString(448824)) Or
            Monitoring.SessionState.AutoRefreshEnabled Then
            RefreshTimer.Enabled = True
            RefreshTimer.Start()
        End If

        Dim sql_SeedKeyCheck As String

        sql_SeedKeyCheck = ""
        ' Built like the earlier lookup, with single quotes doubled in the title and branch code.
        sql_SeedKeyCheck = StringTable.GetString(448838)
        sql_SeedKeyCheck = sql_SeedKeyCheck & StringTable.GetString(448904) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(448938) & Replace(Monitoring.SessionState.BranchCode, "'", "''") & StringTable.GetString(448970)

        ' Unlike Long.Parse above, Val reads leading numeric characters and returns 0 instead of
        ' throwing when there are none. Only a result of 1 clears SeedKeyCheck; any other result
        ' leaves it as it was.
        tmpInt02 = CInt(Val(StringTable.GetString(448982) & DataAccess.Connections.SqlConnections.Database.GetOneValue(sql_SeedKeyCheck)))

        If (tmpInt02 = 1) Then
            Monitoring.SessionState.SeedKeyCheck = 0
        End If

        Monitoring.SessionState.StartupLog = Monitoring.SessionState.StartupLog & StringTable.GetString(448988) & Format(Now, StringTable.GetString(449006))

        ' The animation timer runs only when auto refresh is enabled.
        If Monitoring.SessionState.AutoRefreshEnabled Then
            AnimationTimer.Start()
        End If

        ' This repeats the MapEnabled test from the layout block, so the map info label ends
        ' visible only when MapEnabled is 1, and ToolPanel follows the same flag.
        If (Monitoring.SessionState.MapEnabled = 1) Then
            ToolPanel.Visible = True
            GetMapInfoLabel().Visible = True
        Else
            ToolPanel.Visible = False
            GetMapInfoLabel().Visible = False
        End If

        ' The add button is visible only when either distance mode is 1, the same condition that
        ' set up the distance calculator above.
        If (Monitoring.SessionState.DistanceModeA = 1 Or Monitoring.SessionState.DistanceModeB = 1) Then
            GetAddButton().Visible = True
        Else
            GetAddButton().Visible = False
        End If

    End Sub

End Class
End Namespace
