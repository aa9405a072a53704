Imports Accounting
Imports AddressLookup

''' <summary>
''' The district (동) taken from an address against the screen's delivery-area list;
''' the delivery fee with the surcharge settings PayCalculator holds.
''' </summary>
<Collection("program")>
Public Class AddressFeeTests

    ' The delivery-area list as the screen's area loader leaves it: combo items, grid names, shared fields.
    Private Shared Sub LoadDistricts(ParamArray names As String())
        Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
        LANVOLOR.frm_E상점주문지도포함_POS.cmb배달가능지역_지정요금제_2020 = f.GetCustomerComboBox()
        LANVOLOR.frm_E상점주문지도포함_POS.dbg_동이름비교BF_2020 = f.GetProductGrid()
        f.GetCustomerComboBox().Items.Clear()
        f.GetCustomerComboBox().Items.AddRange(names)
        ' The loader's RowCount = n takes n area rows, so the grid adds no new-row (its designer lacks this).
        f.GetProductGrid().AllowUserToAddRows = False
        f.GetProductGrid().RowCount = names.Length
        For i = 0 To names.Length - 1
            f.GetProductGrid().Rows(i).Cells(0).Value = names(i)
        Next
    End Sub

    <Fact>
    Public Sub DistrictIsFoundInTheAddress()
        UiThread.Run(Sub()
            LoadDistricts("역삼동", "논현동")
            Dim address = "서울 강남구 역삼동 123-4", dong = "", region = ""
            AddressFormatter.ParseDongSegment(address, dong, region, 0)
            Assert.Equal("역삼", region)
            Assert.Equal("역삼동 123-4", address)
        End Sub)
    End Sub

    <Fact>
    Public Sub RoadNamedAfterADistrictIsNoDistrict()
        UiThread.Run(Sub()
            LoadDistricts("역삼동")
            Dim address = "역삼로 12", dong = "", region = ""
            AddressFormatter.ParseDongSegment(address, dong, region, 0)
            Assert.Equal("", region)
        End Sub)
    End Sub

    <Fact>
    Public Sub PlacePickedInANumberedBlockFindsItsDistrict()
        UiThread.Run(Sub()
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            LoadDistricts("논현동", "역삼동")
            Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            ' The place list as the place search leaves it (its loader names the columns with hidden strings).
            f.GetType().GetField("_searchStage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 1)
            For Each name In {"지명", "v_Dong", "v_Address1", "v_Address3"}
                f.GetItemGrid3().Columns.Add(name, name)
            Next
            Dim row = f.GetItemGrid3().Rows(f.GetItemGrid3().Rows.Add())
            row.Cells("지명").Value = "역삼빌딩" : row.Cells("v_Dong").Value = "" : row.Cells("v_Address1").Value = "역삼1동A" : row.Cells("v_Address3").Value = ""
            f.GetItemGrid3().CurrentCell = row.Cells("지명")
            Monitoring.SessionState.MapDisplayMode = 2 : Monitoring.SessionState.PosConfirmMode = 2
            Dim doubleClick As New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
            LoginSteps.Answered(Sub() GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.GetItemGrid3(), {doubleClick}))
            Assert.Equal("역삼동", f.GetCustomerComboBox().Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkRowWithoutANameIsLeftOut()
        UiThread.Run(Sub()
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            ' The bookmark summary as its loader leaves it: its name column (a hidden string) and two
            ' rows, the second with no name.
            f.SummaryGrid.AllowUserToAddRows = False
            f.SummaryGrid.Columns.Add("", "")
            f.SummaryGrid.Rows.Add("가게")
            f.SummaryGrid.Rows.Add()
            f.GetType().GetField("_rowCount", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 2)
            LoginSteps.Answered(Sub() f.동선택후_아파트즐겨찾기_DATA배치를_가나다로_변경하기_201805(16))
            Assert.Equal(1, f.GetItemGrid3().RowCount)
        End Sub)
    End Sub

    Private Shared Sub ResetSurcharges()
        PayCalculator.NightRate = 0 : PayCalculator.FixedRate = 0 : PayCalculator.WeekendActive = 0 : PayCalculator.Total = 0
        PayCalculator.SurchargeActive = 0 : PayCalculator.SurchargeAmount = 0 : PayCalculator.CalculationMode = 0
        PayCalculator.BaseActive = 0 : PayCalculator.SurchargesEnabled = 0 : PayCalculator.Surcharge1Percent = 0
        PayCalculator.AppliedSurcharge1 = 0 : PayCalculator.AppliedSurcharge2 = 0 : PayCalculator.AppliedSurcharge3 = 0 : PayCalculator.AppliedDayPercent = 0
    End Sub

    Private Shared Function Fee(timeOfDay As String, count As Integer, units As Integer, amount As Long, Optional ByRef changed As Boolean = False) As Long
        Dim result As Long
        PayCalculator.UpdateSurcharge(timeOfDay, 1, changed, count, units)
        PayCalculator.ApplySurcharge(PayCalculator.RoundingMode, result, amount)
        Return result
    End Function

    <Fact>
    Public Sub NightWindowEdgesAndSwitch()
        ResetSurcharges()
        Try
            PayCalculator.NightRate = 1 : PayCalculator.NightAmount = 700
            PayCalculator.NightStart = "11:00" : PayCalculator.NightEnd = "14:00"
            Assert.Equal(1700L, Fee("11:00", 1, 0, 1000))
            Assert.Equal(1000L, Fee("14:00", 1, 0, 1000))
            PayCalculator.NightStart = "22:00" : PayCalculator.NightEnd = "06:00"
            Assert.Equal(1700L, Fee("05:59", 1, 0, 1000))
            Assert.Equal(1000L, Fee("06:00", 1, 0, 1000))
            Assert.Equal(1000L, Fee("23:00", 0, 0, 1000))
            ' Changed tells only a change of the surcharge state.
            Dim changed As Boolean
            Assert.Equal(1700L, Fee("23:15", 1, 0, 1000, changed))
            Assert.True(changed)
            changed = False
            Fee("23:30", 1, 0, 1000, changed)
            Assert.False(changed)
        Finally
            ResetSurcharges()
        End Try
    End Sub

    <Fact>
    Public Sub FixedUnitsReplaceTheNightSurcharge()
        ResetSurcharges()
        Try
            PayCalculator.NightRate = 1 : PayCalculator.NightStart = "22:00" : PayCalculator.NightEnd = "06:00" : PayCalculator.NightAmount = 500
            PayCalculator.FixedRate = 1 : PayCalculator.UnitAmount = 50
            Assert.Equal(1150L, Fee("23:00", 1, 3, 1000))
        Finally
            ResetSurcharges()
        End Try
    End Sub

    <Fact>
    Public Sub PercentSurchargesAreAddedShareByShare()
        ResetSurcharges()
        Try
            PayCalculator.BaseActive = 1 : PayCalculator.BasePercent = 10
            PayCalculator.SurchargesEnabled = 1 : PayCalculator.Surcharge1Percent = 5
            PayCalculator.Surcharge1Start = "" : PayCalculator.Surcharge1End = "~"
            PayCalculator.Total = 5 : PayCalculator.CalculationMode = 1
            Dim result As Long
            PayCalculator.CalculateTimeSurcharge(False, 0, 1)
            Assert.Equal(11, PayCalculator.SurchargeCode)
            PayCalculator.ApplySurcharge(0, result, 999)
            Assert.Equal(1147L, result)

            PayCalculator.BaseActive = 0 : PayCalculator.SurchargesEnabled = 0
            PayCalculator.CalculateTimeSurcharge(False, 0, 1)
            PayCalculator.ApplySurcharge(0, result, 999)
            Assert.Equal(999L, result)
        Finally
            ResetSurcharges()
        End Try
    End Sub
End Class
