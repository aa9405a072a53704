Imports AddressLookup

''' <summary>
''' An address taken apart by the address service (AddressBuilder.ParseLocation, answered by the
''' stand-in stubs/AddressService from its addresses.tsv): the district and the lot number.
''' </summary>
<Collection("program")>
Public Class AddressSearchTests

    <Fact>
    Public Sub AddressIsTakenApartByTheAddressService()
        UiThread.Run(Sub()
            AddressFormatter.Initialize("서울특별시 강남구 역삼동 823-1 3층")
            Assert.Equal("역삼동", Monitoring.SessionState.SelectedFirstPart)
            Assert.Equal("823-1", Monitoring.SessionState.SelectedExtraInfo)

            Monitoring.SessionState.SelectedFirstPart = ""
            AddressFormatter.Initialize("서울특별시 강남구 역삼동 999")
            Assert.Equal("", Monitoring.SessionState.SelectedFirstPart)
        End Sub)
    End Sub

    ' With the store's road-name setting on, the retried region search looks up the road chosen in
    ' the area box with the lot typed after it, and puts that road before the address it finds.
    <Fact>
    Public Sub RetriedRegionSearchPutsTheChosenRoadBeforeTheFoundAddress()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                Monitoring.SessionState.상점주소도로명 = True
                Monitoring.SessionState.Category = ""
                f.GetCustomerComboBox().Text = "테헤란로"
                f.tb_RECP_PLOT.Text = "152-1"
                f.지역설정_지도검색하기_다시하기_20220708("152-1")
                Assert.Equal("테헤란로152-1", DeliveryConfig.ConnectionConfig.HostName)
            End Using
        End Sub)
    End Sub
End Class
