' Moves the currently selected grid order to a new destination and records the change as a history
' slip. The method snapshots the selected row's columns and its GM_ORDER record into SessionState
' and opens the location-change dialog. After the dialog it checks that the change was confirmed
' and that the partial-cancel count and event balance still hold. It then works out the delivery
' fee, inserts a GM_ORDER_DEST_HISTORY row built from SessionState, pushes the slip and, for
' grouped orders, adds a discount row and log entries. _isReceiving stays True from the first grid
' read until each exit that follows it, so other code can tell a change is in progress.
Option Strict Off
Option Explicit On

Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports System.Math
Imports Monitoring
Imports DataAccess
Imports DataAccess.Connections
Imports DatabaseAudit
Imports DeliveryConfig
Imports Bootstrap
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Assumes the order grid has a current row. Every Cells(n) index is a fixed column position,
    ''' and a missing row throws a NullReferenceException on the first read below.
    ''' </summary>
    Public Sub 상점목적지변경_일반전표()
        Dim 주문번호 As Long = 0
        Dim 방법_변경전 As Boolean = False
        Dim 사용금액_DB As Long = 0L
        Dim dpong_check As Integer = 0
        Dim CustomName As String = ""
        Dim CustomPoint As String = ""
        Dim 배달료산식 As String = ""
        Dim 이전선택번호 As Integer = 0
        Dim 전환전_원래배달비 As Long = 0L
        Dim 주문구분 As String = GetSelectedOrderGrid().CurrentRow.Cells(16).Value.ToString()

        Dim WishRow As Integer
        Dim Code_Uncha As Integer
        Dim DownCash_Count As String
        Dim 운행료 As Long
        Dim csql2 As String
        Dim cnn2 As SqlClient.SqlConnection
        Dim reader2 As SqlClient.SqlDataReader
        Dim W_sqlstr2 As String
        Dim dSql2 As String
        Dim StrMemo As String
        Dim 전표일시 As String
        Dim 주소메모 As String
        Dim 장소명 As String
        Dim 기본요금표시 As String
        Dim ori_dest_name As String
        Dim OldDpong_addr As String
        Dim Dpongname As String
        Dim samlast2 As Long
        Dim 변경메모 As String
        Dim 배달비메모 As String
        Dim dongbu, oldDpong, OldDestMoney As Long
        Dim istampay, oldistampay, oldDpong_tampay As Integer
        Dim iCountOrder As Long

        ' With Option Strict Off, column 18 is compared numerically. This exit comes before
        ' _isReceiving is set, so the flag keeps whatever value it had.
        If GetSelectedOrderGrid().CurrentRow.Cells(18).Value > 3 Then
            MsgBox("배달 진행중인 주문건은 주문지 변경이 불가능합니다." & vbCrLf & "배달 완료 또는 배달취소 후에 다시 시도해 주시기 바랍니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' This flag is cleared on every way out below, with the screen reset once the dialog has run.
        _isReceiving = True
        WishRow = 0
        ' Column 9 holds the expected number of partial-cancel rows. After the dialog it is
        ' compared with a fresh count from the database, and its range 2 to 4 also decides whether
        ' the fee is recomputed.
        WishRow = CInt(GetSelectedOrderGrid().CurrentRow.Cells(9).Value)
        _recordId = CLng(GetSelectedOrderGrid().CurrentRow.Cells(1).Value)
        ' Saves the current store and title as the "previous" values before the dialog can change
        ' them.
        SessionState.PrevStoreId = SessionState.StoreId
        SessionState.SelectedOrderKey = GetSelectedOrderGrid().CurrentRow.Cells(2).Value.ToString()
        SessionState.GroupOrderNum = GetSelectedOrderGrid().CurrentRow.Cells(3).Value.ToString()
        SessionState.PrevTitle = SessionState.Title
        SessionState.OriginalAmount = CLng(GetSelectedOrderGrid().CurrentRow.Cells(23).Value)
        SessionState.ReturnPoint = CLng(GetSelectedOrderGrid().CurrentRow.Cells(25).Value)

        _reserveDiscountApplied = False
        ' A reservation discount applies only when columns 13 and 14 are both filled and column 15
        ' equals column 13 after removing the "예약돼요'" marker and trimming. The amount is taken
        ' from column 18 through Val, so non-numeric text gives 0.
        If GetSelectedOrderGrid().CurrentRow.Cells(13).Value.ToString() <> "" Then
            If GetSelectedOrderGrid().CurrentRow.Cells(14).Value.ToString() <> "" Then
                Dpongname = GetSelectedOrderGrid().CurrentRow.Cells(13).Value.ToString().Replace("예약돼요'", "").Trim()
                If GetSelectedOrderGrid().CurrentRow.Cells(15).Value.ToString() = Dpongname Then
                    '할인금액
                    _reserveDiscountApplied = True
                    _reserveDiscountAmount = CLng(Val(GetSelectedOrderGrid().CurrentRow.Cells(18).Value.ToString()))
                End If
            End If
        End If

        ' The same rule appears three times in this method. With payment source "관리자DB" or "전액",
        ' admin mode 1 and connection index 1, the return point is forced to 0, and further down
        ' the discount amount is forced to 0 too.
        If SessionState.PaymentSource = "관리자DB" Or SessionState.PaymentSource = "전액" Then
            If SessionState.AdminMode = 1 And ConnectionConfig.CurrentIndex = 1 Then
                SessionState.ReturnPoint = 0
            End If
        End If

        SessionState.NewContact2 = ""
        SessionState.NewContact1 = ""

        SessionState.OrigContact1 = GetSelectedOrderGrid().CurrentRow.Cells(12).Value.ToString()
        SessionState.OrigContact2 = GetSelectedOrderGrid().CurrentRow.Cells(20).Value.ToString()  '** 전환전 회원 전화번호
        SessionState.LoadMode = 3  '주문관리변경을위해  당일처리  끝난건 가져오기만한다.
        SessionState.ConvertType = CInt(GetSelectedOrderGrid().CurrentRow.Cells(24).Value)
        SessionState.BasePrice = CLng(Val(GetSelectedOrderGrid().CurrentRow.Cells(27).Value.ToString))
        전환전_원래배달비 = CLng(GetSelectedOrderGrid().CurrentRow.Cells(30).Value) '전환전 배달비 백업

        SessionState.PriceOverridden = False

        ' With no customer token, the session's own name and Path2 act as the active user.
        ' Otherwise the token and the form's store code are used.
        If CustomerToken = "" Then
            SessionState.ActiveUserName = SessionState.Name
            SessionState.ActiveUserCode = SessionState.Path2
        Else
            SessionState.ActiveUserName = CustomerToken
            SessionState.ActiveUserCode = _storeCode
        End If

        dSql2 = GetSelectedOrderGrid().CurrentRow.Cells(7).Value.ToString
        ' The grid name may carry a "예약주문" tag. Removing it and trimming gives the plain name that
        ' must match dest_name in GM_ORDER below.
        SessionState.DestName = Trim(Replace(dSql2, "예약주문", ""))
        dSql2 = SessionState.DestName
        SessionState.ChangeConfirmed = False

        If (GetSelectedOrderGrid().CurrentRow.Cells(19).Value.ToString = "배달접수" Or GetSelectedOrderGrid().CurrentRow.Cells(19).Value.ToString = "배달완료" Or GetSelectedOrderGrid().CurrentRow.Cells(19).Value.ToString = "취소요청중") Then
            방법_변경전 = True
        Else
            방법_변경전 = False
        End If

        '/1. 옛날 값 체크
        주문번호 = CLng(GetSelectedOrderGrid().CurrentRow.Cells(24).Value)
        dpong_check = CInt(GetSelectedOrderGrid().CurrentRow.Cells(17).Value)
        배달료산식 = Trim(Replace(GetSelectedOrderGrid().CurrentRow.Cells(34).Value.ToString, "환산", ""))
        이전선택번호 = SessionState.LayoutIndex

        reader2 = Nothing
        cnn2 = New SqlClient.SqlConnection

        csql2 = ""
        csql2 = csql2 & " select top 1 ordernum, orderstatus, deststatus, comp_reg_number, comp_name, "
        csql2 = csql2 & " comp_ceo_name, comp_address1, comp_address2, comp_phone, "
        csql2 = csql2 & " user_id, arrival_hope_time, payment_method, "
        csql2 = csql2 & " dest_id, dest_name, dest_phone, "
        csql2 = csql2 & " dest_address1, dest_address2, "
        csql2 = csql2 & " charge_type, discount_rate, "
        csql2 = csql2 & " base_dist_charge, basic_price_type, "
        csql2 = csql2 & " total_price, dest_seq, item_code, "
        csql2 = csql2 & " (select top 1 isnull(use_dist_charge,0) from get_order_list "
        csql2 = csql2 & " where ordernum=t1.ordernum) as use_dist_charge, "
        csql2 = csql2 & " (select top 1 memo from get_order_list "
        csql2 = csql2 & " where ordernum=t1.ordernum) as memo "
        csql2 = csql2 & " From GM_ORDER t1 "
        ' _recordId is a Long, so it is concatenated as a bare number. TOP 1 means the loop below
        ' runs at most once.
        csql2 = csql2 & " where ipckndelv_ordernum = " & _recordId

        SessionState.OrderNumText = ""
        SessionState.OrigBranchName = ""
        SessionState.ChargeType = 0
        SessionState.BasicPriceType = 0
        ori_dest_name = ""
        OldDpong_addr = ""
        Code_Uncha = 0
        Try
            ' Each field is copied straight from the reader into SessionState or a local. An
            ' exception partway through keeps the values already assigned and is swallowed after
            ' the reader is closed.
            SqlConnections.DbConnection1.GetReader(cnn2, csql2, reader2)

            Do Until reader2.Read = False
                SessionState.OrderNumText = reader2("ordernum")
                SessionState.OrigBranchName = reader2("comp_name")
                SessionState.ChargeType = reader2("charge_type")
                SessionState.BasicPriceType = reader2("basic_price_type")
                SessionState.DestSeq = reader2("dest_seq")
                SessionState.ItemCode = reader2("item_code")
                사용금액_DB = CLng(Val("" & reader2("use_dist_charge")))
                SessionState.OrigAddress1 = reader2("dest_address1")
                SessionState.OrigAddress2 = reader2("dest_address2")
                SessionState.OrigDestPhone = reader2("dest_phone")
                ori_dest_name = reader2("dest_name")
                OldDpong_addr = reader2("memo")
                Code_Uncha = reader2("deststatus")
            Loop
            SqlConnections.DbConnection1.CloseReader(cnn2, reader2)
        Catch ex As Exception
            ' No error is shown here. When no row is read, ori_dest_name stays empty and the name
            ' check below ends the method.
            SqlConnections.DbConnection1.CloseReader(cnn2, reader2)
        End Try

        ' Stops silently, without resetting the screen, when the database name differs from the
        ' grid name. For example, grid "예약주문 A동" becomes "A동" and passes only if dest_name trims
        ' to "A동".
        If ori_dest_name.Trim <> dSql2.Trim Then
            _isReceiving = False
            Exit Sub
        End If

        SessionState.ReadOnlyMode = False
        SessionState.LoadMode = 3  '주문관리변경을위해  당일처리  끝난건 가져오기만한다.
        ' IsLoadingLocked is held only while the modal dialog runs. The dialog is disposed right
        ' after, so each call shows a fresh instance.
        IsLoadingLocked = True
        frm_대리점_상점_주문위치변경_202311통합.ShowDialog()
        frm_대리점_상점_주문위치변경_202311통합.Dispose()
        IsLoadingLocked = False

        ' The grid layout is saved only when the layout index changed while the dialog was open.
        If 이전선택번호 <> SessionState.LayoutIndex Then
            SettingsLoader.SaveGridSizes(SessionState.Title, SessionState.StoreId, SessionState.LayoutIndex, 1)
        End If

        ' ChangeConfirmed was set False before the dialog opened, so only the dialog's work can
        ' make it True. Any other way out resets the screen and clears the flag.
        If SessionState.ChangeConfirmed = False Then
            If GetContentPanel3().Visible = True Then
                화면_가장기본적으로_초기화_20170620()
            End If
            초기화면버턴누른효과(0, 1)
            _isReceiving = False
            Exit Sub
        End If

        W_sqlstr2 = ""
        W_sqlstr2 = "select count(*) from get_order_list where state_type = '부분취소'"
        W_sqlstr2 = W_sqlstr2 & " and casecancel_udate = " & _recordId
        ' Counts partial-cancel rows for this record. A count different from column 9 means the
        ' cancellation did not complete, and the change is refused.
        DownCash_Count = SqlConnections.DbConnection1.GetOneValue(W_sqlstr2)

        If CDbl(DownCash_Count) <> WishRow Then
            MsgBox("이벤트 취소금액이 변경되었는데 LS로 취소못했습니다. 관리자에게 문의바랍니다. ", MsgBoxStyle.Critical)
            If GetContentPanel3().Visible = True Then
                화면_가장기본적으로_초기화_20170620()
            End If
            초기화면버턴누른효과(0, 1)
            _isReceiving = False
            Exit Sub
        End If

        ' When the new amount is higher than the stored one, the difference must fit in the event
        ' point balance. For example, stored 5,000 and new 8,000 give 3,000, which aborts when the
        ' balance is 2,000.
        If Initializer.SecondCount = 1 And UsesTotalAmount Then
            If 사용금액_DB <> SessionState.OrderAmount Then
                samlast2 = SessionState.OrderAmount - 사용금액_DB
                If samlast2 > 0 Then
                    If samlast2 > _eventPointBalance Then
                        MsgBox("이벤트 잔여포인트(" & Format(_eventPointBalance, "#,##0") & ")보다 이벤트 사용금액(" & Format(samlast2, "#,##0") & ")이 큽니다. 관리자에게 문의바랍니다.", MsgBoxStyle.Critical)
                        If GetContentPanel3().Visible = True Then
                            화면_가장기본적으로_초기화_20170620()
                        End If
                        초기화면버턴누른효과(0, 1)
                        _isReceiving = False
                        Exit Sub
                    End If
                End If
            End If
        End If

        운행료 = 0
        ' The fee defaults to the original fee from column 30. It is recomputed only when
        ' total-amount mode is on and the amount changed. In that branch, a WishRow outside 2 to 4
        ' leaves the fee at 0.
        If UsesTotalAmount Then
            If 사용금액_DB <> SessionState.OrderAmount Then
                변경메모 = "(이벤트금액) 이벤트취소로인한 금액변경"
                DatabaseLogger.TraceDebugPrimary(사용금액_DB, "LS 2", _recordId, 변경메모, SessionState.StoreId, SessionState.Title, "LS")
                '환송포인트는  환송포인트 반영내역하목에서 차감한후  돌려주어야한다.
                If SessionState.ReturnPoint > 0 Then
                    변경메모 = "(환송포인트) 이벤트취소로인한 금액변경"
                    If SessionState.PaymentSource = "관리자DB" Or SessionState.PaymentSource = "전액" Then
                        If SessionState.AdminMode = 1 And ConnectionConfig.CurrentIndex = 1 Then
                            SessionState.ReturnPoint = 0
                        End If
                    End If
                    DatabaseLogger.TraceDebugPrimary(SessionState.ReturnPoint, "(환송포인트) 이벤트취소로인한 금액변경 :1", _recordId, 변경메모, SessionState.StoreId, SessionState.Title, "LS")
                End If

                변경메모 = "(주문금액) 이벤트취소로인한 금액변경"
                DatabaseLogger.TraceDebugPrimary(SessionState.OrderAmount, "(주문금액) 이벤트취소로인한 금액변경 : 2", _recordId, 변경메모, SessionState.StoreId, SessionState.Title, "LS")

                ' This discount is computed from the changed amount only to be logged. The value
                ' actually inserted is computed again further down from the final amount.
                If Initializer.DiscountPercent > 0 Then
                    If Initializer.DiscountPercent > 0 Then
                        DiscountAmount = CLng(Int(SessionState.OrderAmount * Initializer.DiscountPercent / 100))
                    Else
                        DiscountAmount = 0
                    End If

                    If SessionState.PaymentSource = "관리자DB" Or SessionState.PaymentSource = "전액" Then
                        If SessionState.AdminMode = 1 And ConnectionConfig.CurrentIndex = 1 Then
                            DiscountAmount = 0
                        End If
                    End If
                    변경메모 = "(할인금액) 이벤트취소로인한 금액변경"
                    DatabaseLogger.TraceDebugPrimary(DiscountAmount, "(dlsu_Logic_dis_will_amt) 이벤트취소로인한 금액변경 : 3", _recordId, 변경메모, SessionState.StoreId, SessionState.Title, "LS")
                End If

                If WishRow > 1 And WishRow < 5 Then
                    dongbu = 0
                    oldDpong = 0
                    istampay = 0
                    OldDestMoney = 0
                    oldistampay = 0
                    oldDpong_tampay = 0
                    ' Fills the old fee settings for the group order and item. The values are
                    ' reset to 0 first, so anything this call leaves unset counts as a flat fee of
                    ' 0.
                    SettingsLoader.ReadStatus(dongbu, oldDpong, istampay, OldDestMoney, oldistampay, OldDpong_addr, SessionState.GroupOrderNum, SessionState.ItemCode, oldDpong_tampay)

                    ' A deststatus of 0 uses the oldDpong setting, any other value uses
                    ' OldDestMoney. A tampay flag of 0 means a flat amount, otherwise a percentage
                    ' truncated by Int. For example, amount 20,000 with 10 percent gives 2,000.
                    If Code_Uncha = 0 Then
                        If istampay = 0 Then
                            운행료 = oldDpong
                        Else
                            운행료 = CLng(Int(SessionState.OrderAmount * oldDpong / 100))
                        End If
                    Else
                        If oldistampay = 0 Then
                            운행료 = OldDestMoney
                        Else
                            운행료 = CLng(Int(SessionState.OrderAmount * OldDestMoney / 100))
                        End If
                    End If

                    SessionState.PrevFeeAddress = OldDpong_addr

                    '이전-신규가 다르면 변경자료 쌓기.
                    If 전환전_원래배달비 <> 운행료 And SessionState.GroupOrderNum.Trim <> "" Then
                        배달비메모 = ""
                        배달비메모 = "예약변경으로 인한 사무실 배달비변경 " & SessionState.DestName
                        ' Two trace rows are written for a grouped order whose fee changed, the
                        ' old fee first and then the new one. The second note says whether the
                        ' regional fee was filled in automatically.
                        DatabaseLogger.TraceDebugSecondary(전환전_원래배달비, "예약변경 전표작성", _recordId, 배달비메모, SessionState.ItemCode, SessionState.GroupOrderNum, "")

                        If SessionState.RegionFeeAuto = 1 Then
                            배달비메모 = "지역배달비 자동입력 : " & SessionState.NewAddress2
                        Else
                            배달비메모 = "지역배달비 자동입력안함 : " & SessionState.NewAddress1
                        End If
                        DatabaseLogger.TraceDebugSecondary(운행료, "예약변경 전표작성", _recordId, 배달비메모, SessionState.ItemCode, SessionState.GroupOrderNum, "")
                    End If
                End If
            Else
                운행료 = 전환전_원래배달비
            End If
        Else
            운행료 = 전환전_원래배달비
        End If

        전표일시 = SqlConnections.DbConnection1.GetSqlDateTime2()
        ' INSERT … SELECT without a column list, so the values added below must keep the table's
        ' column order exactly. The statement is closed by the FROM GM_ORDER clause near the end.
        W_sqlstr2 = "insert into GM_ORDER_DEST_HISTORY select ordernum, "

        주소메모 = ""
        장소명 = SessionState.NewPlaceName
        ' Builds the address note. For example, address1 "중구 1", address2 "2층" and place "본점" give
        ' "본점 중구 1 (2층)". The place name is removed from inside the text first so it appears only
        ' once, at the front.
        If SessionState.NewAddress2.Trim <> "" Then
            If SessionState.NewAddress2 <> SessionState.NewAddress1 Then
                주소메모 = SessionState.NewAddress1 & " (" & SessionState.NewAddress2 & ")"
            Else
                주소메모 = SessionState.NewAddress1
            End If
        Else
            주소메모 = 주소메모 & SessionState.NewAddress1
        End If

        If 장소명 <> "" Then
            주소메모 = 주소메모.Replace(장소명, "")
            주소메모 = 장소명 & " " & 주소메모
        End If

        If SessionState.NewBranchName.Trim = "" Then
        Else
            ' Dashes are stripped from the new branch name, and the cleaned value is also what
            ' gets inserted later.
            SessionState.NewBranchName = SessionState.NewBranchName.Replace("-", "").Trim
            주소메모 = 주소메모 & " / " & SessionState.NewBranchName
        End If

        If SessionState.NewMemo.Trim = "" Then
        Else
            주소메모 = 주소메모 & " 메모:" & SessionState.NewMemo.Trim
        End If

        ' The kind tag is taken before ForceStoreKind can reset DeliveryKind to 1. The note can
        ' therefore say [옵션] or [환송] while the inserted kind is 1.
        If SessionState.DeliveryKind = 3 Then
            주소메모 = 주소메모 & " [옵션]"
        ElseIf SessionState.DeliveryKind = 2 Then
            주소메모 = 주소메모 & " [환송]"
        End If

        기본요금표시 = ""
        ' For example, a base price of 12000 shows as " (12,000원)". A base price of 0 adds
        ' nothing.
        If SessionState.BasePrice <> 0 Then
            기본요금표시 = " (" & Format(SessionState.BasePrice, "#,##0") & "원)"
        End If

        ' The flag and amount are cleared as they are used, so the discount is taken at most once
        ' per change.
        If _reserveDiscountApplied Then
            _reserveDiscountApplied = False
            주소메모 = "[예약할인] " & 주소메모
            SessionState.OrderAmount = SessionState.OrderAmount - _reserveDiscountAmount
            _reserveDiscountAmount = 0
        End If

        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewAddress1) & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewAddress2) & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewPlaceName) & "', "

        ' A changed contact or address keeps the adjusted amount. Otherwise only a branch note is
        ' added (empty when the branch is unchanged), and the amount goes back to column 23, which
        ' undoes the reservation discount.
        If SessionState.NewContact1 <> SessionState.OrigContact1 Or SessionState.NewContact2 <> SessionState.OrigContact2 Or SessionState.NewAddress1 <> SessionState.OrigAddress1 Or SessionState.NewAddress2 <> SessionState.OrigAddress2 Then
            If SessionState.ConvertType = 0 Then
                W_sqlstr2 = W_sqlstr2 & "'(주소변경) " & SqlText(주소메모) & SqlText(기본요금표시) & "', "
            Else
                W_sqlstr2 = W_sqlstr2 & "'(주소변경) " & SqlText(주소메모) & SqlText(기본요금표시) & " 전환:" & SessionState.ConvertType & "', "
            End If
        Else
            If SessionState.OrigBranchName <> SessionState.NewBranchName Then
                If SessionState.OrigBranchName.Trim <> "" Then
                    ori_dest_name = ori_dest_name.Replace(SessionState.OrigBranchName, SessionState.NewBranchName)
                    W_sqlstr2 = W_sqlstr2 & "'(지점변경)' + convert(nvarchar, getdate()) + '" & SqlText(ori_dest_name) & "', "
                Else
                    W_sqlstr2 = W_sqlstr2 & "'(지점입력)' + convert(nvarchar, getdate()) + '" & SqlText(ori_dest_name) & " " & SqlText(SessionState.NewBranchName) & "', "
                End If
            Else
                W_sqlstr2 = W_sqlstr2 & "'', "
            End If
            SessionState.OrderAmount = SessionState.OriginalAmount
        End If

        ' Without a via point, the via fee is zeroed in SessionState as well as written as 0.
        If SessionState.HasViaPoint Then
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewContact1) & " 경유', "
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewContact2) & "', "
            W_sqlstr2 = W_sqlstr2 & "" & SessionState.ViaFee & ", "
        Else
            SessionState.ViaFee = 0
            W_sqlstr2 = W_sqlstr2 & "'', '', " & SessionState.ViaFee & ", "
        End If

        If SessionState.ForceStoreKind Then  'YN_01 을 강제설정.
            SessionState.DeliveryKind = 1
        End If

        If SessionState.PriceOverridden And SessionState.OverridePrice <> 0 Then
            ' Str puts a leading space before non-negative numbers, so Trim is needed before
            ' quoting. 'Y' marks an overridden price and 'N' marks the base price.
            W_sqlstr2 = W_sqlstr2 & "'" & Str(SessionState.OverridePrice).Trim & "', 'Y', "
        Else
            W_sqlstr2 = W_sqlstr2 & "'" & Str(SessionState.BasePrice).Trim & "', 'N', "
        End If

        ' The same final amount fills two consecutive columns, followed by the fee chosen above.
        W_sqlstr2 = W_sqlstr2 & "" & SessionState.OrderAmount & ", "
        W_sqlstr2 = W_sqlstr2 & "" & SessionState.OrderAmount & ", "
        W_sqlstr2 = W_sqlstr2 & "" & 운행료 & ", "
        W_sqlstr2 = W_sqlstr2 & "" & SessionState.ConvertType & ", "
        W_sqlstr2 = W_sqlstr2 & "'" & 전표일시 & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(Trim(GetSelectedOrderGrid().CurrentRow.Cells(36).Value.ToString)) & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewMemo) & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.NewBranchName) & "', "
        W_sqlstr2 = W_sqlstr2 & "'" & SessionState.DeliveryKind & "'"

        ' The text label follows the numeric DeliveryKind: 1 store, 2 return, 3 option, anything
        ' else other.
        Select Case SessionState.DeliveryKind
            Case 1
                W_sqlstr2 = W_sqlstr2 & ",'상점'"
            Case 2
                W_sqlstr2 = W_sqlstr2 & ",'환송'"
            Case 3
                W_sqlstr2 = W_sqlstr2 & ",'옵션'"
            Case Else
                W_sqlstr2 = W_sqlstr2 & ",'기타'"
        End Select

        W_sqlstr2 = W_sqlstr2 & ",'" & SessionState.RegionFeeAuto & "'"

        ' Recomputed from the final amount, for example 20,000 at 5 percent gives 1,000. When the
        ' percent is not positive, DiscountAmount keeps whatever value it already held.
        If Initializer.DiscountPercent > 0 Then
            If Initializer.DiscountPercent > 0 Then
                DiscountAmount = CLng(Int(SessionState.OrderAmount * Initializer.DiscountPercent / 100))
            Else
                DiscountAmount = 0
            End If
        End If

        If SessionState.PaymentSource = "관리자DB" Or SessionState.PaymentSource = "전액" Then
            If SessionState.AdminMode = 1 And ConnectionConfig.CurrentIndex = 1 Then
                DiscountAmount = 0
            End If
        End If

        W_sqlstr2 = W_sqlstr2 & "," & DiscountAmount & ""
        W_sqlstr2 = W_sqlstr2 & " from GM_ORDER where ipckndelv_ordernum = " & _recordId

        ' The insert's result does not change the flow: the slip push runs either way, with the
        ' same timestamp that was stored in the row.
        If SqlConnections.DbConnection1.ExecuteSQL(W_sqlstr2) <> -1 Then
            '적립전표 작성 끝
        End If
        전표Push2015(전표일시)

        ' Only grouped orders get a partial-cancel row in GM_ORDER_DISCOUNT, stamped with the slip
        ' time and with empty name and phone and a 0 rate.
        If SessionState.GroupOrderNum <> "" Then
            W_sqlstr2 = ""
            W_sqlstr2 = W_sqlstr2 & "insert into  GM_ORDER_DISCOUNT "
            W_sqlstr2 = W_sqlstr2 & "(state_type, regdate, user_dept_code, group_order_num, comp_name, comp_dept_code, "
            W_sqlstr2 = W_sqlstr2 & "user_name, user_phone, discount_rate, user_hphone) VALUES "
            W_sqlstr2 = W_sqlstr2 & "('부분취소', '" & 전표일시 & "', "
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.ItemCode) & "', "
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(Trim(SessionState.GroupOrderNum)) & "', "
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.DestName) & "', '" & SqlText(SessionState.DeptName) & "', "
            W_sqlstr2 = W_sqlstr2 & "'', "
            W_sqlstr2 = W_sqlstr2 & "'', "
            W_sqlstr2 = W_sqlstr2 & "0, "
            W_sqlstr2 = W_sqlstr2 & "'" & SqlText(SessionState.Title) & "'"
            W_sqlstr2 = W_sqlstr2 & ")"

            If SqlConnections.DbConnection1.ExecuteSQL(W_sqlstr2) <> -1 Then
                '전표 작성 끝
            End If

            ' When the title differs from the item code, the count of discount rows for that item
            ' is logged. Otherwise AgencyId is logged.
            If SessionState.Title.Trim <> SessionState.ItemCode.Trim Then
                W_sqlstr2 = "select count(*) from get_order_list where state_type = '할인발생'"
                W_sqlstr2 = W_sqlstr2 & " and user_dept_code='" & SqlText(SessionState.ItemCode) & "'"
                iCountOrder = CLng(SqlConnections.DbConnection1.GetOneValue(W_sqlstr2))
                SettingsLoader.WaitAndWriteLog(전표일시, iCountOrder)
            Else
                SettingsLoader.WaitAndWriteLog(전표일시, SessionState.AgencyId)
            End If
        End If

        StrMemo = ""
        StrMemo = SessionState.DestName & " - " & SessionState.DeptName
        ' The record is saved under the item code, with the note "destination - department".
        SettingsLoader.SaveRecord(SessionState.ItemCode, StrMemo, SessionState.StoreId, 전표일시)
        ' AgencyId is logged again here for every order, grouped or not.
        SettingsLoader.WaitAndWriteLog(전표일시, SessionState.AgencyId)

        ' The success path ends like the cancel paths: the screen is reset when content panel 3 is
        ' showing, the initial-screen button effect is applied, and the flag is cleared.
        If GetContentPanel3().Visible = True Then
            화면_가장기본적으로_초기화_20170620()
        End If
        초기화면버턴누른효과(0, 1)
        _isReceiving = False
    End Sub



End Class
End Namespace
