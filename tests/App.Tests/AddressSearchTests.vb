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
End Class
