' Loads, edits and saves order slips on this POS order form; the form's fields, grid and session
' state are the shared state. The edit routine reads the grid's current row, fetches that order,
' fills the address, phone, memo and option fields, and normalizes the address text. It then loads
' the amount and refreshes the captions. The save routine reads one value from the database and
' compares it with the current slip number; only when they differ does it run the new-or-change
' slip routine and redisplay the received orders. Two reset routines zero the slip fields and the
' selection/UI flags between calls.
Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Sub POS_Serial_해당내용을_고객관리주문전표에저장하기_170908()

        Dim 업체코드_매장코드 As String
        업체코드_매장코드 = ""

        ' Outside a reservation the order id is forced to 0, so the slip routine below sees no
        ' current order; during a reservation the existing id is kept.
        If Me.IsReservationInProgress = False Then
            Me.OrderId = 0
        End If

        Me.PhoneNumber = Val(Me.RawPhoneNumber.Replace(L_str("PHONEHYUP"), ""))
        ' The phone number is rebuilt from the session's LastResult, a separator and the numeric
        ' value of the raw number. Val keeps only the leading digits, so raw "0101234x" becomes
        ' "101234".
        Me.PhoneNumber = Monitoring.SessionState.LastResult + L_str("PHONEHYUP") + CStr(Val(Me.RawPhoneNumber.Replace(L_str("PHONEHYUP"), ""))) + L_str("PHONE_TAIL")
        Me.RemainderAddress = Me.RemainderAddress.Replace(L_str("PHONEHYUP"), "").Trim
        ' The default address is used only when both the remainder and the dong name are empty,
        ' the form is not in POS mode and the retry count is 0.
        If Me.RemainderAddress = "" And Me.DongName = "" And Not Monitoring.SessionState.IsPosMode And DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
            Me.RemainderAddress = Me.DefaultAddress
        End If

        If Me.DetailAddress <> "" Then
            ' Replace removes every occurrence of the detail address, not only a trailing one.
            Me.RemainderAddress = Me.RemainderAddress.Replace(Me.DetailAddress, "").Trim
        End If

        Monitoring.SessionState.queryText = L_str("MAS_TEL_FLD_NAME")
        ' Single quotes in the title and store code are doubled, so an apostrophe in either value
        ' cannot end the SQL string literal early.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText + L_str("TABLEDVFROM") + Replace(Monitoring.SessionState.Title, "'", "''") + L_str("STR_441958") + Replace(Monitoring.SessionState.StoreCode, "'", "''") + L_str("STR_441988")
        Monitoring.SessionState.queryText += L_str("STR_441998")
        Monitoring.SessionState.queryText += L_str("STR_442090")
        Monitoring.SessionState.queryText += L_str("STR_442132")

        Dim Rslt As String = DataAccess.Connections.SqlConnections.Database.GetOneValue(Monitoring.SessionState.queryText)

        ' A returned value equal to _orderSlipNo means nothing is saved or redisplayed; DoEvents
        ' lets the refreshed list repaint before returning.
        If Rslt <> Me._orderSlipNo Then
            Me.POS_주문전표_신규_변경_작업_전표수정일경우변경_신규일경우신규처리20160706_20170908_20171117()
            Me.전표_접수내역다시보기_20170720()
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Clears every order-slip field the edit routine fills, so values from a previously opened
    ''' slip cannot leak into the next one.
    ''' </summary>
    Sub POS_주문전표에있는_변수초기화20200414()

        Me.OriginalOrderId = 0
        Me.PendingText = ""
        Me.PendingTitle = ""

        Me.OrderId = 0
        Me.IsNextEdit = False

        Me.WorkAddress = ""
        Me.Latitude = ""
        Me.Longitude = ""

        Me.Address = ""
        Me.DetailAddress3 = ""
        Me.ImageType = ""

        Me.ContactPhone = ""
        Me.DeliveryTime = ""
        Me.AreaCode = ""
        Me.OptionOneFlag = 0


        Me.OptionTwoFlag = 0


        Me.PrimaryMemo = ""
        Me.SearchTextB = ""
        Me.CityCode = ""


        Me.CurrentStatus = ""


        Me._columnLayoutMode = 0


        Me.OptionThreeFlag = 0

        Me.OptionFourFlag = 0


    End Sub
    ''' <summary>
    ''' Resets selection state after a slip call. It clears the session's pending row and call
    ''' flags, edit/mode flags and order ids, and returns the grid, radio button and product panel
    ''' to an unselected state.
    ''' </summary>
    Sub 전표_호출후_변수초기화()
        Me.POS_선택변수_초기화_202004020_1()

        Monitoring.SessionState.PendingRowId = 0
        Me._pendingAmount = 0
        Monitoring.SessionState.IsCallActive = False
        Me.IsEditMode = False
        Me.HasValidAddress = False
        Me.IsDefaultScreen = False
        Me._isPhoneOrderMode = False
        Me.IsCallSelected = False
        Me.Mode = 0
        Me.BookmarkMatched = 0
        Me.WorkAddress = ""
        Me._recordId = 0
        Me.OrderId = 0
        Me.OriginalOrderId = 0

        Me.GetReceivedRadioButton().Checked = False
        Me.GetOrderListGrid().ClearSelection()
        ' The print picture box takes the QR picture box's background image as its reset image.
        Me.GetPrintPictureBox().BackgroundImage = Me.GetQrPictureBox().BackgroundImage
        Me.GetProductPanel().Visible = False
    End Sub
    Sub 주문전표_수정하기_통합_20160630_XXX()



        Dim SQL As String = ""
        Dim rs As SqlDataReader = Nothing


        Dim sql_con As New SqlConnection

        ' Fields are cleared first, so a failed or empty read below leaves blanks rather than the
        ' previous slip's data.
        Call Me.POS_주문전표에있는_변수초기화20200414()

        Me.IsEditMode = True
        Me.Mode = 1

        Me._recordId = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_442176")).Value
        Me.OrderId = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_442194")).Value
        Me.OriginalOrderId = Me.OrderId

        Monitoring.SessionState.RowType = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_442216")).Value
        ' Formatted as year, month, day and abbreviated weekday; used later in the detail caption.
        Me.CurrentTimestamp = Format(Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_442242")).Value, "yyyy년MM월dd일 (ddd)")
        Monitoring.SessionState.TableCode = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_442274")).Value








        ' Both ids come from the grid row; a zero in either stops editing with a message before
        ' any query runs.
        If Me.OrderId = 0 Then
            MsgBox(L_str("NO_SHW_DEA"), vbCritical)
            Exit Sub

        End If
        If Me._recordId = 0 Then
            MsgBox(L_str("NO_POS_TBL"), vbCritical)
            Exit Sub
        End If


        Me.DetailAddress2 = ""
        Me.AddressDetail = ""
        Me.ExtraNote = ""
        SQL = L_str("SELECT4ALL")
        SQL = SQL + L_str("STR_442536")
        SQL = SQL + L_str("STR_442600")
        SQL = SQL + L_str("STR_442658")
        SQL = SQL + L_str("STR_442712")
        SQL = SQL + L_str("STR_442772")
        SQL = SQL + L_str("STR_442824")
        SQL = SQL + L_str("STR_442882")
        SQL = SQL + L_str("STR_442942")
        SQL = SQL + L_str("STR_443002")
        SQL = SQL + L_str("STR_443062")
        SQL = SQL + L_str("STR_443134")
        SQL = SQL + L_str("STR_443206")
        SQL = SQL + L_str("STR_443278")
        SQL = SQL + L_str("STR_443346")
        SQL = SQL + L_str("STR_443408") + Replace(Monitoring.SessionState.StoreCode, "'", "''") + L_str("STR_443440") + Replace(Monitoring.SessionState.Title, "'", "''") + L_str("STR_443476")
        SQL = SQL + L_str("WHERE_SQL_DB_QUOTE") + CStr(Me.OrderId)


        ' GetReader is expected to fill both sql_con and rs; the Finally block closes them in that
        ' order whether or not a row was read.
        DataAccess.Connections.SqlConnections.Database.GetReader(sql_con, SQL, rs)

        Try
        If rs.Read = True Then


            Me.WorkAddress = rs(L_str("STR_443526"))
            Me.Latitude = rs(L_str("STR_443536"))
            Me.Longitude = rs(L_str("STR_443544"))
            Me.Address = rs(L_str("STR_443552"))
            Me.DetailAddress3 = rs(L_str("STR_443562"))
            Me.ContactPhone = rs(L_str("STR_443574"))
            Me.AreaCode = rs(L_str("STR_443586"))

            ' Val on a blank-prefixed string ignores leading spaces and returns 0 for non-numeric
            ' text, so a missing or text flag becomes 0 instead of raising an error.
            Me.OptionOneFlag = CInt(Val("  " & rs(L_str("STR_443604"))))
            Me.OptionTwoFlag = CInt(Val("  " & rs(L_str("STR_443620"))))

            Me.PrimaryMemo = rs(L_str("STR_443632"))
            Me.SearchTextB = rs(L_str("STR_443648"))
            Me.ImageType = rs(L_str("STR_443664"))

            ' Image type "2" or higher picks Button42's image and "1" picks Button52's. Anything
            ' else, including empty or non-numeric text, picks the default app image.
            If Val(Me.ImageType) > 1 Then
                Me.GetButton110().BackgroundImage = Me.GetButton42().BackgroundImage
            ElseIf Val(Me.ImageType) = 1 Then
                Me.GetButton110().BackgroundImage = Me.GetButton52().BackgroundImage
            Else
                Me.GetButton110().BackgroundImage = Me.GetDefaultAppButton().BackgroundImage
            End If
            Me.GetButton110().BringToFront()

            Me.CurrentStatus = rs(L_str("STR_443676"))

            ' Two separator markers are stripped in turn; the second check repeats because the
            ' first strip may leave an empty string.
            If Me.DetailAddress3.Trim <> "" Then

                Me.DetailAddress3 = Replace(Me.DetailAddress3, L_str("COMMA_I"), "").Trim
            End If

            If Me.DetailAddress3.Trim <> "" Then

                Me.DetailAddress3 = Replace(Me.DetailAddress3, L_str("COMMA_H"), "").Trim
            End If


            Monitoring.SessionState.PreviousStoreCode = Monitoring.SessionState.StoreCode
            Monitoring.SessionState.SelectedCellText = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_443720")).Value.ToString
            Monitoring.SessionState.PreviousTitle = Monitoring.SessionState.Title
            Monitoring.SessionState.TableCode = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_443742")).Value
            Monitoring.SessionState.LongitudeText = Me.Longitude
            Monitoring.SessionState.LatitudeText = Me.Latitude
            Monitoring.SessionState.MapMode = 3
            Monitoring.SessionState.SearchKeyword = ""
            Monitoring.SessionState.SearchResult = ""

            Me.ProductCode = Me.GetOrderListGrid().CurrentRow.Cells(L_str("STR_443756")).Value.ToString.Trim
            Monitoring.SessionState.IsSearchDone = False

            ' Without a customer token the map is centred on session values; otherwise it is
            ' centred on this order's own coordinates.
            If Me.CustomerToken = "" Then
                Monitoring.SessionState.MapLatitude = Monitoring.SessionState.Name
                Monitoring.SessionState.MapLongitude = Monitoring.SessionState.Path2
            Else
                Monitoring.SessionState.MapLatitude = Me.Latitude
                Monitoring.SessionState.MapLongitude = Me.Longitude
            End If

            ' When coordinates exist but the work address is empty, the detail address is moved
            ' into the work address. The Address prefix is removed only if the text starts with
            ' it.
            If Monitoring.SessionState.LongitudeText <> "" And Monitoring.SessionState.LatitudeText <> "" And Me.WorkAddress = "" And Me.DetailAddress3 <> "" Then
                Me.WorkAddress = Me.DetailAddress3
                Me.DetailAddress3 = ""
                If Me.WorkAddress.IndexOf(Me.Address) = 0 Then
                    ' IndexOf("") returns 0, so this check stops an empty Address from passing the
                    ' prefix test.
                    If Me.Address <> "" And Me.WorkAddress <> "" Then
                        Me.WorkAddress = Me.WorkAddress.Replace(Me.Address, "")
                    End If
                End If
            End If

            Monitoring.SessionState.AddressText = Me.WorkAddress
            Me.PrefixBackup = Me.Address

            If Me.Address <> "" Then
                If Me.WorkAddress.Trim.Length > Me.Address.Trim.Length Then
                    Me.WorkAddress = Me.WorkAddress.Trim
                    If Mid(Me.WorkAddress, 1, Me.Address.Length) = Me.Address.Trim Then
                        ' Drops the leading Address from WorkAddress: with WorkAddress "ABC DEF"
                        ' and Address "ABC", Mid(…, 4, 4) gives " DEF", trimmed to "DEF".
                        Me.WorkAddress = Mid(Me.WorkAddress, Me.Address.Trim.Length + 1, Me.WorkAddress.Trim.Length - Me.Address.Trim.Length).Trim
                        Me.WorkAddress = Me.WorkAddress.Trim
                    End If
                End If
            Else
                ' With no Address to strip, the work address is passed to the formatter instead.
                AddressLookup.AddressFormatter.ParseAddressLine(Me.WorkAddress)
            End If

            Dim Prefix As String = ""
            ' A known two-character prefix is cut only when more than two characters remain, so at
            ' least one character is left after Mid(…, 3, length - 2).
            If Me.WorkAddress.Trim.Length > 2 Then
                Me.WorkAddress = Me.WorkAddress.Trim
                Prefix = Mid(Me.WorkAddress.Trim, 1, 2)
                Select Case Prefix
                    Case L_str("STR_443772"), L_str("STR_443780"), L_str("STR_443788"), L_str("STR_443796"), L_str("STR_443804"), L_str("STR_443812"), L_str("STR_443820"), L_str("STR_443828"), L_str("STR_443836")
                        Me.WorkAddress = Mid(Me.WorkAddress, 3, Me.WorkAddress.Length - 2).Trim
                        Me.WorkAddress = Me.WorkAddress.Trim
                End Select
            End If

            ' A single leading marker character is removed only when more text follows it.
            If Me.WorkAddress.Length > 1 Then
                If Mid(Me.WorkAddress, 1, 1) = L_str("STR_443844") Then
                    Me.WorkAddress = Mid(Me.WorkAddress, 2, Me.WorkAddress.Length - 1).Trim
                End If
            End If

            Me.CleanedAddress = Me.WorkAddress
            Me.RawAddress = Me.DetailAddress3

            ' The empty branch keeps both memos as they are when the first pair of markers
            ' matches. Only when it fails and the second pair matches are PrimaryMemo and
            ' SearchTextB swapped.
            If Me.PrimaryMemo.IndexOf(L_str("STR_443850")) >= 0 And Me.SearchTextB.IndexOf(L_str("STR_443860")) >= 0 Then
            Else
                If Me.PrimaryMemo.IndexOf(L_str("STR_443870")) >= 0 And Me.SearchTextB.IndexOf(L_str("STR_443880")) >= 0 Then
                    Dim Temp As String
                    Temp = Me.PrimaryMemo
                    Me.PrimaryMemo = Me.SearchTextB
                    Me.SearchTextB = Temp
                End If
            End If

        End If

        Finally
            If rs IsNot Nothing Then rs.Close()
            sql_con.Close()
        End Try

        ' The amount is zeroed before ParseItemList receives the area code, the amount and the
        ' status message.
        Me._pendingAmount = 0
        DataAccess.SettingsLoader.ParseItemList(Me.AreaCode, Me._pendingAmount, Me.StatusMessage)

        Me.QuantityInput.Text = Format(Me._pendingAmount, L_str("T_P_H_ONE_zip_N"))

        ' PendingRowId is set to a fixed nonzero value here; the post-call reset puts it back to
        ' 0.
        Monitoring.SessionState.PendingRowId = 9999999
        Me.IsLoaded = True
        ' SavedTotal keeps the amount as loaded, separate from later edits to _pendingAmount.
        Me.SavedTotal = Me._pendingAmount

        ' While content panel 3 is visible the detail caption is left blank; otherwise it shows
        ' the slip's formatted date.
        If Me.GetContentPanel3().Visible Then
            Me.GetDetailCaption().Text = ""
        Else
            Me.GetDetailCaption().Text = L_str("STR_443914") + Me.CurrentTimestamp + L_str("STR_443922")
        End If

        Me.주문_호출전표_수정_위치GPS좌표_전화번호_추가입력_표시하기_2010629_170904()

        Monitoring.SessionState.ContactPhoneText = Me.ContactPhone
        Me.GetCaptionLabel().Text = Me.ContactPhone
        Me.HasPendingInput = False
        Me.IsModified = True

    End Sub
End Class
End Namespace
