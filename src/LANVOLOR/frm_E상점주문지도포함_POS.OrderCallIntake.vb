' Saves phone-order calls and bundled calls to the database, and reads the receipt grid for the
' current slip. Each SQL statement is built by joining fragments from StringTable.
' 주문콜_접수저장_20180702 reads element 0 of the per-order arrays together with Monitoring.SessionState,
' then runs one statement and a follow-up before pushing the slip with the database time. 묶음콜접수하기
' runs one statement for each nonzero BundleCallIds slot, then two closing statements, and then
' pushes the slip and refreshes the screen. 묶음콜_전표인지_확인과_완료가되었는지_확인한다_20230624 resets a group of
' form fields and refills them from the grid rows that match _currentSlipNumber, so callers should
' read those fields only after it runs.
Namespace LANVOLOR

Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared against a grid cell during the slip scan. A row whose cell differs from this value
    ''' supplies the call sequence and bundle data.
    ''' </summary>
    Dim _recordId As Long
    Dim UsesTotalAmount As Boolean
    Dim RawPhoneNumber As String
    Dim _phoneNumberDigits As String
    Dim DiscountType As Integer
    ''' <summary>
    ''' Key the slip scan matches against a trimmed grid cell. It is also compared with the coupon
    ''' code so that a slip never lists itself as its coupon.
    ''' </summary>
    Dim _currentSlipNumber As String
    ''' <summary>
    ''' ActionType through ChargeAmount are cleared at the start of the slip scan and refilled from
    ''' the matching rows.
    ''' </summary>
    Dim ActionType As Integer
    Dim _bundleSlipValue As String
    Dim CouponCode As String
    Dim CurrentCallSeq As Long
    Dim HasCompletedVoucher As Boolean
    Dim PendingQuantity As Integer
    Dim ChargeAmount As Integer
    ''' <summary>
    ''' Parallel per-order arrays. The save method reads only index 0, so each array needs at least
    ''' one element.
    ''' </summary>
    Dim OrderIds As Long()
    Dim DeliveryTypes As Integer()
    Dim ReceiverNames As String()
    Dim ReceiverPhones As String()
    Dim MemoTexts As String()
    Dim RequestMemos As String()
    Dim AddressLines As String()
    Dim SenderNames As String()
    Dim ProductTexts As String()
    Dim ReceiverAddresses As String()
    ''' <summary>
    ''' The save method consumes this name and clears it after every save, so a name is prefixed
    ''' onto at most one saved order.
    ''' </summary>
    Dim ExtraProductName As String
    Dim IsExtraProductEnabled As Boolean
    Dim IsManualProductEnabled As Boolean

    Public Sub 주문콜_접수저장_20180702()
        Dim SQL As String = ""
        Dim 예약구분 As String
        Dim 주문번호 As String
        Dim 보내는사람 As String
        Dim 배달시간 As String

        ' Taken from the database clock rather than the local one, and captured before the
        ' statement runs. The slip push uses this value even though the push happens last.
        Dim 현재시간 As String = DataAccess.Connections.SqlConnections.Database.GetSqlDateTime2()

        SQL = ""
        SQL += StringTable.StringTable.GetString(501724)
        SQL += StringTable.StringTable.GetString(501772)
        SQL += StringTable.StringTable.GetString(501862)
        SQL += StringTable.StringTable.GetString(501930)
        SQL += StringTable.StringTable.GetString(501948)
        SQL += StringTable.StringTable.GetString(501972)
        SQL += StringTable.StringTable.GetString(501992)
        SQL += StringTable.StringTable.GetString(502014)
        SQL += StringTable.StringTable.GetString(502040)
        SQL += StringTable.StringTable.GetString(502066)
        SQL += StringTable.StringTable.GetString(502088)
        SQL += StringTable.StringTable.GetString(502116)
        예약구분 = StringTable.StringTable.GetString(502144)

        ' A delay is applied only when the change is confirmed and the minutes are nonzero.
        ' Otherwise the order gets the other fragment and an empty reservation marker.
        If Monitoring.SessionState.ChangeConfirmed And Monitoring.SessionState.SelectedDelayMinutes <> 0 Then
            배달시간 = Format(DateAdd(StringTable.StringTable.GetString(502154), Monitoring.SessionState.SelectedDelayMinutes, Now), StringTable.StringTable.GetString(502160))
            SQL = SQL & StringTable.StringTable.GetString(502202) & 배달시간 & StringTable.StringTable.GetString(502210)
            예약구분 = StringTable.StringTable.GetString(502222)
        Else
            SQL += StringTable.StringTable.GetString(502232)
            예약구분 = ""
        End If

        보내는사람 = SenderNames(0).Trim
        ' Text values pass through EscapeSqlText before concatenation. Numeric values such as
        ' OrderIds(0), DeliveryTypes(0) and the fare are joined as they are.
        SQL = SQL & StringTable.StringTable.GetString(502262) & EscapeSqlText(보내는사람) & StringTable.StringTable.GetString(502268)
        주문번호 = ""
        ' Val turns the stripped text into a number, and CStr turns it back into a string, so
        ' leading zeros disappear. For example, "0101234" becomes "101234", and text with no
        ' leading digits becomes "0".
        _phoneNumberDigits = CStr(Val(RawPhoneNumber.Replace(StringTable.StringTable.GetString(502276), "")))
        주문번호 = StringTable.StringTable.GetString(502282) & OrderIds(0) & StringTable.StringTable.GetString(502306)
        SQL = SQL & StringTable.StringTable.GetString(502314) & 주문번호 & StringTable.StringTable.GetString(502320)
        SQL += StringTable.StringTable.GetString(502328)
        SQL = SQL & StringTable.StringTable.GetString(502340) & EscapeSqlText(Monitoring.SessionState.StoreCode) & StringTable.StringTable.GetString(502346)
        SQL = SQL & StringTable.StringTable.GetString(502354) & EscapeSqlText(Monitoring.SessionState.Title) & StringTable.StringTable.GetString(502360)
        SQL = SQL & StringTable.StringTable.GetString(502368) & EscapeSqlText(Monitoring.SessionState.CenterCode) & StringTable.StringTable.GetString(502374)
        SQL = SQL & StringTable.StringTable.GetString(502382) & EscapeSqlText(ReceiverAddresses(0)) & StringTable.StringTable.GetString(502390)
        SQL = SQL & StringTable.StringTable.GetString(502400) & EscapeSqlText(ReceiverNames(0)) & StringTable.StringTable.GetString(502408)
        SQL = SQL & StringTable.StringTable.GetString(502416) & EscapeSqlText(ReceiverPhones(0)) & StringTable.StringTable.GetString(502424)
        SQL = SQL & StringTable.StringTable.GetString(502434) & EscapeSqlText(AddressLines(0)) & StringTable.StringTable.GetString(502442)

        ' Either flag is enough, but only when a name is pending. If the product text already
        ' contains the name, the text is left untouched, untrimmed, to avoid doubling the prefix.
        If (IsExtraProductEnabled Or IsManualProductEnabled) And ExtraProductName <> "" Then
            If ProductTexts(0) <> "" Then
                If ProductTexts(0).IndexOf(ExtraProductName) < 0 Then
                    ' The name and the text are joined with no separator after both are trimmed.
                    ' For example, "A " and " B" give "AB".
                    ProductTexts(0) = ExtraProductName.Trim & ProductTexts(0).Trim
                End If
            Else
                ProductTexts(0) = ExtraProductName.Trim & ProductTexts(0).Trim
            End If
        End If
        ' Cleared on every call, whether or not the prefix was applied.
        ExtraProductName = ""

        SQL = SQL & StringTable.StringTable.GetString(502452) & EscapeSqlText(ProductTexts(0)) & StringTable.StringTable.GetString(502460)
        ' DeliveryTypes(0) is written directly and then also chooses the fragments in the two
        ' tests below. Value 3 and value 2 each select their own branch.
        SQL = SQL & StringTable.StringTable.GetString(502470) & DeliveryTypes(0) & StringTable.StringTable.GetString(502478)

        If 예약구분 = StringTable.StringTable.GetString(502490) And Monitoring.SessionState.ReservationMode = 1 Then
            SQL += StringTable.StringTable.GetString(502500)
        Else
            SQL += StringTable.StringTable.GetString(502526)
        End If

        If DeliveryTypes(0) = 3 Then
            SQL += StringTable.StringTable.GetString(502552)
        Else
            SQL += StringTable.StringTable.GetString(502570)
        End If

        If DeliveryTypes(0) = 2 Then
            SQL += StringTable.StringTable.GetString(502588)
        Else
            SQL += StringTable.StringTable.GetString(502606)
        End If

        ' In VB, comparing with "" treats Nothing as empty, so a Nothing memo takes the
        ' fixed-fragment branch instead of failing.
        If MemoTexts(0) <> "" Then
            SQL = SQL & StringTable.StringTable.GetString(502624) & EscapeSqlText(MemoTexts(0)) & StringTable.StringTable.GetString(502640)
        Else
            SQL += StringTable.StringTable.GetString(502656)
        End If

        If RequestMemos(0) <> "" Then
            SQL = SQL & StringTable.StringTable.GetString(502684) & EscapeSqlText(RequestMemos(0)) & StringTable.StringTable.GetString(502700)
        Else
            SQL += StringTable.StringTable.GetString(502716)
        End If

        ' One slot holds either the order fare or the session's default customer id, depending on
        ' UsesTotalAmount.
        If UsesTotalAmount Then
            SQL = SQL & StringTable.StringTable.GetString(502744) & _orderFare & StringTable.StringTable.GetString(502750)
        Else
            SQL = SQL & StringTable.StringTable.GetString(502756) & Monitoring.SessionState.DefaultCustomerId & StringTable.StringTable.GetString(502762)
        End If

        SQL = SQL & StringTable.StringTable.GetString(502778) & 예약구분 & StringTable.StringTable.GetString(502806)
        SQL += StringTable.StringTable.GetString(502816)

        ' A return of -1 means failure. The method then stops, so neither the follow-up statement
        ' nor the slip push runs. The follow-up's own result is not checked.
        If DataAccess.Connections.SqlConnections.Database.ExecuteSQL(SQL) = -1 Then
            MsgBox(StringTable.StringTable.GetString(502822), MsgBoxStyle.Critical)
            Exit Sub
        End If
        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(StringTable.StringTable.GetString(502904))

        전표Push2015(현재시간)

    End Sub



    Public Sub 묶음콜접수하기()
        ' Formatted once before the loop, so every bundled row and the closing statement share one
        ' date even if the loop crosses midnight.
        Dim TodayString As String = Format(Now, StringTable.StringTable.GetString(503066))
        Dim SQL As String = ""
        ' Visits slots 1 through 50, so slot 0 is never read and
        ' BundleCallIds needs at least 51 elements. Slots holding 0 are skipped.
        For i As Integer = 1 To 50
            If BundleCallIds(i) <> 0 Then
                SQL = ""
                SQL = StringTable.StringTable.GetString(503084)
                SQL += StringTable.StringTable.GetString(503124)
                SQL += StringTable.StringTable.GetString(503170)
                SQL = SQL & StringTable.StringTable.GetString(503220) & TodayString & StringTable.StringTable.GetString(503244)
                SQL = SQL & StringTable.StringTable.GetString(503252) & TodayString & StringTable.StringTable.GetString(503278)
                SQL += StringTable.StringTable.GetString(503286)
                SQL += StringTable.StringTable.GetString(503330)
                SQL += StringTable.StringTable.GetString(503380)
                ' PosNumber is placed twice in every statement. The first slot adds a single fixed
                ' fragment, while later slots add four more PosNumber clauses.
                SQL = SQL & StringTable.StringTable.GetString(503476) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503514) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503626)

                If i = 1 Then
                    SQL += StringTable.StringTable.GetString(503648)
                Else
                    SQL = SQL & StringTable.StringTable.GetString(503688) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503722)
                    SQL = SQL & StringTable.StringTable.GetString(503732) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503764)
                    SQL = SQL & StringTable.StringTable.GetString(503774) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503820)
                    SQL = SQL & StringTable.StringTable.GetString(503830) & Monitoring.SessionState.PosNumber & StringTable.StringTable.GetString(503928)
                End If

                ' The call id is appended last, with no closing fragment, so it ends each per-slot
                ' statement.
                SQL = SQL & StringTable.StringTable.GetString(503976) & BundleCallIds(i)

                ' Results are not checked. A failing slot does not stop the later slots or the
                ' closing statements.
                DataAccess.Connections.SqlConnections.Database.ExecuteSQL(SQL)
            End If
        Next i
        SQL = ""
        SQL = StringTable.StringTable.GetString(504010)
        SQL += StringTable.StringTable.GetString(504050)
        SQL += StringTable.StringTable.GetString(504096)
        SQL += StringTable.StringTable.GetString(504146)
        SQL += StringTable.StringTable.GetString(504174)
        SQL = SQL & StringTable.StringTable.GetString(504224) & TodayString & StringTable.StringTable.GetString(504264)

        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(SQL)

        DataAccess.Connections.SqlConnections.Database.ExecuteSQL(StringTable.StringTable.GetString(504272))

        ' Uses the local clock here, whereas the single-order save pushes with the database time.
        Dim CurDateTime As String = Format(Now, StringTable.StringTable.GetString(504434))

        전표Push2015(CurDateTime)

        ' The second argument to the start-screen reset is 0 only when RetryCount is 0, and 1 for
        ' any other value.
        If DeliveryConfig.ConnectionConfig.RetryCount = 0 Then
            초기화면버턴누른효과(0, 0)
        Else
            초기화면버턴누른효과(0, 1)
        End If

        전표_접수내역다시보기_20170720()
    End Sub

    Private Sub HandlePanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub


    Public Sub 묶음콜_전표인지_확인과_완료가되었는지_확인한다_20230624()
        ' All eight result fields are reset first, so a grid with no matching rows leaves them at
        ' zero, empty or False.
        HasCompletedVoucher = False
        ActionType = 0
        _bundleSlipValue = ""
        CouponCode = ""
        CurrentCallSeq = 0
        DiscountType = 0
        PendingQuantity = 0
        ChargeAmount = 0
        Dim startRow As Integer = 0
        ' GetReceiptGrid() is called again for each cell access. The rows are walked from top to
        ' bottom.
        For rowIndex As Integer = startRow To GetReceiptGrid().RowCount - 1
            If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504476)).Value Is Nothing Then
                GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504494)).Value = ""
            End If
            ' Only rows with a seven-character value in this cell are considered. ToString fails
            ' if the cell is Nothing, so this cell must always be filled.
            If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504512)).Value.ToString.Length = 7 Then

                If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504530)).Value.ToString.Trim = _currentSlipNumber Then

                    ' Counts the matching rows. The scalar fields below are overwritten on every
                    ' match, so the last matching row decides their values.
                    ActionType += 1
                    ' The comparison uses the cell's Object value with late binding. A positive
                    ' value also records the quantity and, for a row from another record, the
                    ' bundle slip and coupon.
                    If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504548)).Value > 0 Then
                        PendingQuantity = CInt(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504572)).Value)
                        If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504596)).Value <> _recordId Then
                            _bundleSlipValue = CStr(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504614)).Value)
                            CouponCode = CStr(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504632)).Value)
                            CurrentCallSeq = CLng(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504654)).Value)
                            ' A coupon equal to the current slip number is treated as no coupon.
                            If _currentSlipNumber = CouponCode Then
                                CouponCode = ""
                            End If
                        End If
                    Else
                        ' With a zero or negative value, only the call sequence is taken, and only
                        ' when the row belongs to another record.
                        If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504672)).Value <> _recordId Then
                            CurrentCallSeq = CLng(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504690)).Value)
                        End If
                    End If

                    ChargeAmount = CInt(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504708)).Value)

                    ' DiscountType is 1 when the two cells' texts are equal and 2 otherwise. For
                    ' example, "500" and "500" give 1, while "500" and "0500" give 2.
                    If GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504722)).Value.ToString() = GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504740)).Value.ToString() Then
                        DiscountType = 1
                    Else
                        DiscountType = 2
                    End If
                    ' Once set, this stays True. If three rows match and only the second has
                    ' status 4, the result is True, ActionType is 3, and ChargeAmount comes from
                    ' the third row.
                    If Val(GetReceiptGrid().Rows(rowIndex).Cells(StringTable.StringTable.GetString(504762)).Value.ToString) = 4 Then
                        HasCompletedVoucher = True
                    End If

                End If

            End If

        Next

    End Sub


End Class
End Namespace
