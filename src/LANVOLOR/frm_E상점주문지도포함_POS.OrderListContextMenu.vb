' Rebuilds the order grid's context menu each time a mouse button is released over a cell, and
' matches a typed address against a shop-information grid. The mouse-up handler reads the clicked
' row's item, status, marker and order-number cells. It may query 업체정보 to fill ValidFrom and set
' DiscountType. It then switches menu items on and off in a fixed sequence where later blocks
' override earlier ones, and opens the menu through Tools.GridHelper.ShowCellContextMenu. The
' search method scans DataGridView1 for a store name related to _inputAddress and, on the first
' hit, copies that row's address fields into form members and reports success through its ByRef
' flag.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' The typed address read by the search method; when it is empty the search returns at once and
    ''' leaves the result flag as the caller passed it.
    ''' </summary>
    Private _inputAddress As String
    ''' <summary>
    ''' Trimmed marker-number cell of the clicked row; it is cleared on every click before being
    ''' reread, so a row with no marker leaves it empty.
    ''' </summary>
    Private _markerAddress As String
    ''' <summary>
    ''' Departure sequence number from Dgr_POS_출발지순번, loaded only when the marker text is exactly
    ''' seven characters and set to 0 when that cell is empty; otherwise it keeps the value from an
    ''' earlier click.
    ''' </summary>
    Private SplitMode As Integer

    ''' <summary>
    ''' Runs on every mouse-up over the grid, whatever the button. Menu visibility is set again from
    ''' a baseline on each call, but DiscountType is never reset here and can carry over from a
    ''' previous row.
    ''' </summary>
    Private Sub OrderGrid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles OrderListGrid.CellMouseUp

        Dim S_구분값1 As String
        Dim S_구분값2 As String
        Dim S_구분값3 As String
        Dim S_구분값4 As String
        Dim S_구분값5 As String
        Dim S_구분값6 As String
        Dim S_상태값1 As String
        Dim S_상태값2 As String
        Dim S_상태값3 As String
        Dim S_상태값4 As String
        Dim S_상태값5 As String

        ' A header click (row -1) enables column saving before the negative-index exit below, so
        ' header clicks still set that flag.
        If e.RowIndex = -1 Then
            _columnSaveEnabled = True
        End If

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        ' Clears the busy flag for every data-cell click, including clicks that exit at the
        ' waybill check below.
        _cellClickBusy = False
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' A right-click while panel 3 is visible skips the waybill check. Otherwise, in receiving
        ' edit mode with Mode 1, only rows whose auto-issue cell reads exactly "운송장-" go on, and
        ' every other row exits with the menu untouched.
        If e.Button = Windows.Forms.MouseButtons.Right And GetContentPanel3().Visible = True Then
        ElseIf _isReceiving = True And IsEditMode = True And Mode = 1 Then
            If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_운송장틀자동발행).Value.ToString = "운송장-" Then
            Else
                Exit Sub
            End If
        End If

        ' Both are cleared so that a row whose marker is not seven characters ends the click with
        ' ValidFrom and the marker address empty.
        Me.ValidFrom = ""
        Me._markerAddress = ""

        ' Route button visibility follows the session setting here, but a "CDS" row hides it again
        ' further down.
        If Monitoring.SessionState.UseRouteButton = 1 Then
            GetRouteButton().Enabled = True
            GetRouteButton().Visible = True
        Else
            GetRouteButton().Enabled = False
            GetRouteButton().Visible = False
        End If

        GetPrintMenuItem3().Visible = False
        GetSecondMenuItem().Visible = False
        GetFirstMenuItem().Visible = False
        Dim i_row As Integer
        i_row = e.RowIndex
        ' This order number keys the 업체정보 lookup below, which only returns rows flagged
        ' POS_마커번지_주문번호_매칭 = 'OK'.
        _recordId = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_주문번호).Value
        Me._markerAddress = ""
        If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_POS_마커번지수).Value Is Nothing Then
            Me._markerAddress = ""
        Else
            Me._markerAddress = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_POS_마커번지수).Value.ToString.Trim
            If Me._markerAddress.Length = 7 Then '' 개포동 1127 ===> 1127 ====> 1127 1 0 0 0 0 0 0 = 7자리 수임.
                ' The empty check uses e.RowIndex and the read uses i_row; both hold the same row.
                If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_POS_출발지순번).Value Is Nothing Then
                    SplitMode = 0
                Else
                    SplitMode = GetOrderGrid().Rows(i_row).Cells(Dgr_POS_출발지순번).Value
                End If
                Dim S_POS_마커번지 As String
                ' The SELECT slices 주소 around its first and second spaces, a " 산" marker and the
                ' next dash; appending '-' to 주소 makes CHARINDEX always find a dash, so the last
                ' slice has an end point even for addresses without one.
                S_POS_마커번지 = "select SUBSTRING(주소,CHARINDEX(' ',주소,1) + 1,10) + ' ' + SUBSTRING(주소 , CHARINDEX(' 산',주소 ,1),10) +  SUBSTRING(주소,CHARINDEX(' ',주소,CHARINDEX(' ', 주소,1) + 1) ,(CHARINDEX ( '-', 주소 + '-' , CHARINDEX(' ',주소,CHARINDEX(' ',주소,1) + 1)) - CHARINDEX(' ',주소,CHARINDEX(' ',주소,1) + 1)) + 4) " & _
                 " From 업체정보 where 주문번호 = " & _recordId & " and POS_마커번지_주문번호_매칭 = 'OK'"
                Me.ValidFrom = DataAccess.Connections.SqlConnections.Database.GetOneValue(S_POS_마커번지)

                ' DiscountType becomes 1 when both address cells are identical and the lookup
                ' returned "", and 2 when it returned exactly "정상동"; any other result leaves
                ' DiscountType as it was.
                If GetOrderGrid().Rows(i_row).Cells(Dgr_접수_주소1).Value.ToString = GetOrderGrid().Rows(i_row).Cells(Dgr_접수_주소2).Value.ToString And Me.ValidFrom = "" Then
                    Me.DiscountType = 1
                ElseIf Me.ValidFrom = "정상동" Then
                    Me.DiscountType = 2
                End If
            End If
        End If

        ' Baseline menu state for every data row; the item and status branches below only change
        ' single entries away from it.
        ShopMenuItem.Visible = True
        GetPrintMenuItem2().Visible = False
        GetSaveMenuItem().Visible = False
        GetMenuItem2().Visible = False
        GetMenuItem1().Visible = False
        GetMenuItem4().Visible = False
        GetMenuItem5().Visible = False
        GetMenuItem6().Visible = False
        GetMenuItem7().Visible = False
        GetPrintMenuItem().Visible = False
        MenuItemSave().Visible = False
        GetThirdMenuItem().Visible = False
        GetFourthMenuItem().Visible = True


        Dim S_품목 As String
        S_품목 = ""
        ' An empty item cell becomes "", which sorts before every non-empty string, so such rows
        ' take the "before 배차중" paths in the status and auto-link blocks.
        If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_품목).Value Is Nothing Then
            S_품목 = ""
        Else
            S_품목 = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_품목).Value.ToString
        End If
        GetMenuItem3().Visible = False


        ' _memoText holds the trimmed shop number, or "" when the cell is empty.
        If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_상점번호).Value Is Nothing Then
            _memoText = ""
        Else
            _memoText = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_상점번호).Value.ToString.Trim
        End If

        GetFifthMenuItem().Visible = True

        Dim S_POS_구분자_A As String
        S_POS_구분자_A = S_품목
        ' The first case copies the cargo management number into ShopType and shows the save item.
        ' Nested comparisons then either hide that item again, or hide nearly every item and
        ' choose between menu item 3 and GetMenuItemOne when SecondCount is 1. Case Else instead
        ' shows print item 3, and shows the file item only when the interface menu is on.
        Select Case S_POS_구분자_A
            Case Is > S_구분값1
                If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_화물관리번호).Value Is Nothing Then
                    ShopType = ""
                Else
                    ShopType = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_화물관리번호).Value.ToString.Trim
                End If
                MenuItemSave().Visible = True
                Select Case S_품목
                    Case Is > S_구분값2
                        MenuItemSave().Visible = False
                    Case Is < S_구분값3
                        If Bootstrap.Initializer.SecondCount = 1 Then
                            Select Case S_품목
                                Case S_구분값4
                                    GetMenuItem3().Visible = True
                                    GetMenuItemOne().Visible = False
                                Case S_구분값5
                                    GetMenuItem3().Visible = False
                                    GetMenuItemOne().Visible = True
                                Case Else
                                    fileMenuItem.Visible = False

                            End Select
                        End If
                        GetPrintMenuItem3().Visible = False
                    Case Else
                        GetFifthMenuItem().Visible = False
                        ShopMenuItem.Visible = False
                        GetSaveMenuItem().Visible = False
                        GetMenuItem2().Visible = False
                        GetPrintMenuItem2().Visible = False
                        GetMenuItem1().Visible = False
                        GetMenuItem4().Visible = False
                        GetMenuItem5().Visible = False
                        GetMenuItem7().Visible = False
                        GetMenuItem6().Visible = False
                        fileMenuItem.Visible = False
                        If Bootstrap.Initializer.SecondCount = 1 Then
                            Select Case S_품목
                                Case S_구분값6
                                    GetMenuItem3().Visible = True
                                    GetMenuItemOne().Visible = False
                                Case Else
                                    GetMenuItem3().Visible = False
                                    GetMenuItemOne().Visible = True
                            End Select
                        End If
                End Select

            Case Else
                GetFifthMenuItem().Visible = True
                MenuItemSave().Visible = False
                GetMenuItem3().Visible = False
                fileMenuItem.Visible = False

                If Monitoring.SessionState.UseInterfaceMenu = 1 Then
                    fileMenuItem.Visible = True
                Else
                    fileMenuItem.Visible = False
                End If
                GetPrintMenuItem3().Visible = True

        End Select

        ' With the interface menu off, these items stay hidden whichever item branch ran above.
        If Monitoring.SessionState.UseInterfaceMenu = 0 Then
            fileMenuItem.Visible = False
            GetFirstMenuItem().Visible = False
            GetSecondMenuItem().Visible = False
            fileMenuItem.Visible = False
            exitMenuItem.Visible = False
        End If


        ' ShopType is overwritten from the dgrreqbetaserverip cell, so the cargo-management value
        ' set in the item branch never reaches the ShopType checks below.
        ShopType = GetOrderGrid().Rows(e.RowIndex).Cells(dgrreqbetaserverip).Value.ToString.Trim
        Select Case S_품목
            ' "CDS" rows get a fixed menu with the route button and print item 3 hidden and the
            ' print and third items shown. Their order number is kept in DeletedSlipId.
            Case "CDS"
                GetRouteButton().Visible = False
                GetPrintMenuItem3().Visible = False
                GetPrintMenuItem().Visible = True
                GetFourthMenuItem().Visible = False
                DeletedSlipId = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_접수_주문번호).Value
                GetThirdMenuItem().Visible = True
                GetFifthMenuItem().Visible = False
                ShopMenuItem.Visible = False

                Call Tools.GridHelper.ShowCellContextMenu(sender, e, GetOrderGrid(), GetGridMenu())
            Case Else
                ShopMenuItem.Visible = True
                Dim S_품목_최종상태 As String
                S_품목_최종상태 = ""
                ' Final status of the row, or "" when the cell is empty.
                If GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_최종상태).Value Is Nothing Then
                    S_품목_최종상태 = ""
                Else
                    S_품목_최종상태 = GetOrderGrid().Rows(e.RowIndex).Cells(Dgr_최종상태).Value.ToString
                End If
                ' Only items sorting before "배차중" get status-driven entries. The matching status
                ' case shows either save and menu 2, or menus 6 and 7, or menus 4 and 5. Any other
                ' status shows print item 2 and menu item 1. Items from "배차중" on lose the shop
                ' item instead.
                If S_품목 < "배차중" Then
                    Select Case S_품목_최종상태
                        Case S_상태값1, S_상태값2
                            GetPrintMenuItem2().Visible = False
                            GetSaveMenuItem().Visible = True
                            GetMenuItem2().Visible = True
                            GetMenuItem1().Visible = False
                        Case S_상태값3
                            GetPrintMenuItem2().Visible = False
                            GetSaveMenuItem().Visible = False
                            GetMenuItem4().Visible = False
                            GetMenuItem5().Visible = False
                            GetMenuItem6().Visible = True
                            GetMenuItem7().Visible = True
                            GetMenuItem1().Visible = False
                        Case S_상태값4, S_상태값5
                            GetPrintMenuItem2().Visible = False
                            GetSaveMenuItem().Visible = False
                            GetMenuItem4().Visible = True
                            GetMenuItem5().Visible = True
                            GetMenuItem6().Visible = False
                            GetMenuItem7().Visible = False
                            GetMenuItem1().Visible = False
                        Case Else
                            GetPrintMenuItem2().Visible = True
                            GetMenuItem1().Visible = True
                    End Select
                Else
                    ShopMenuItem.Visible = False
                End If

                If Monitoring.SessionState.UseInterfaceMenu = 1 Then
                    ' Only a ShopType equal to this exact literal text shows the exit item and
                    ' hides the file item; every other value goes through the 배차중 comparison.
                    Select Case ShopType
                        Case "현재인터페이스를 사용하지 않는 콜봇인 경우"
                            exitMenuItem.Visible = True
                            fileMenuItem.Visible = False
                        Case Else
                            exitMenuItem.Visible = False

                            ' Items sorting after "배차중" hide the file, first and second items.
                            ' Exactly "배차중" with DiscountType 2 leaves them as already set.
                            ' Everything else shows the file item and menuItem1.
                            If S_품목 > "배차중" Then
                                fileMenuItem.Visible = False
                                GetFirstMenuItem().Visible = False
                                GetSecondMenuItem().Visible = False

                            ElseIf S_품목 = "배차중" And DiscountType = 2 Then
                            Else
                                fileMenuItem.Visible = True
                                menuItem1.Visible = True
                            End If
                    End Select
                Else
                    ' With the interface menu off, the exit item stays hidden for all non-CDS
                    ' rows.
                    exitMenuItem.Visible = False
                End If


                ' For "즉배", print item 3 and menuItem1 end up visible whatever ShopType is.
                ' Only "완료" also shows the exit item.
                If S_품목 = "즉배" Then
                    If ShopType = "완료" Then
                        GetPrintMenuItem3().Visible = True
                        exitMenuItem.Visible = True
                    End If
                    GetPrintMenuItem3().Visible = True
                    menuItem1.Visible = True
                End If

                ' This is called before the auto-link block below, so the menuItem1 and
                ' menuItem2 changes there happen after it.
                Call Tools.GridHelper.ShowCellContextMenu(sender, e, GetOrderGrid(), GetGridMenu())

        End Select

        ' With auto-link off, both menuItem1 and menuItem2 are hidden, overriding anything
        ' the branches above set.
        If Monitoring.SessionState.UseAutoLinkOnReceipt = 1 Then  '''' 접수시점 자동링크 사용시에만 사용하는 부분임.
            ' With auto-link on, items before "배차중" show menuItem2 alone when ShopType is exactly
            ' "정상" and menuItem1 alone otherwise; later items hide both.
            If S_품목 < "배차중" Then
                If ShopType = "정상" Then
                    menuItem1.Visible = False
                    menuItem2.Visible = True
                Else
                    menuItem1.Visible = True
                    menuItem2.Visible = False
                End If
            Else
                menuItem2.Visible = False
                menuItem1.Visible = False
            End If
        Else   '''' 접수시점 자동링크 사용시에만 사용하는 부분임.
            menuItem2.Visible = False
            menuItem1.Visible = False
        End If '''' 접수시점 자동링크 사용시에만 사용하는 부분임.

    End Sub

    ''' <summary>
    ''' Finds the first DataGridView1 row whose store name relates to _inputAddress and loads that
    ''' row's address fields. RoadAddress and BuildingAddress are cleared first. A failed search
    ''' leaves them empty, while DongName, MapXCache, EndCoordinate and RemainderAddress keep
    ''' earlier values. B_검색결과 is never set to False here.
    ''' </summary>
    Public Sub POS_해당주소_문자열_검색_예외처리_20190809(ByRef B_검색결과 As Boolean)
        RoadAddress = ""
        BuildingAddress = ""

        '=========== 출발지 문자열 비교 루틴 시작 ==========
        If _inputAddress = "" Then Exit Sub
        Dim i_2주소 As String, i_2주소2 As String
        i_2주소 = _inputAddress  ' textvax.text.... 주소 입력 칸...
        ' Removing spaces lets "강남 역" and "강남역" compare the same in both tests below.
        i_2주소2 = _inputAddress.Replace(" ", "") '''' 주소에 빈칸을 제거하였음.

        Dim i_2_비교주소_단어 As String
        i_2_비교주소_단어 = ""


        ' An empty shop grid means no row can match, so the flag stays untouched.
        If GetDataGridView1().RowCount > 0 Then '' 발행 가능정보면 처리..
            Dim S_점포명_비교 As String
            Dim i_포함주소_점포명 As String
            S_점포명_비교 = "" 'text_상호에 입력되어 있는 데이타를 변수에 담아 주는 역활임...
            i_포함주소_점포명 = ""

            ' Rows are tried in order, and each row runs both tests before the next row, so an
            ' earlier row that passes the second test wins over a later row that would pass the
            ' first.
            For k7 As Integer = 0 To GetDataGridView1().RowCount - 1
                '=============================================
                S_점포명_비교 = GetDataGridView1().Rows(k7).Cells(상점정보_점포명).Value.ToString.Trim '' 정상적인 점포명..

                ' First test: the trimmed store name must contain the space-stripped input; for
                ' example, input "강남 역" becomes "강남역" and matches a store named "강남역점".
                If S_점포명_비교.IndexOf(i_2주소2) >= 0 Then  '=========== 점포명 찾는  루틴 시작 ==========
                    Dim i_검색 As Integer
                    i_검색 = 0
                    ' Position of the whole store name inside the original input. It is -1 when
                    ' the input does not contain that name, and the branch below then treats it
                    ' like a match at the start.
                    i_검색 = _inputAddress.IndexOf(S_점포명_비교)
                    i_2_비교주소_단어 = GetDataGridView1().Rows(k7).Cells(상점정보_POS_마커번지수).Value.ToString.Trim
                    ' With i_검색 at 1 or less the whole input is kept: input "강남 1" (4 chars) gives
                    ' Mid("강남 1 ", 1, 6), which returns all 5 characters, and trimming gives "강남
                    ' 1".
                    If i_검색 > 1 Then
                        RemainderAddress = Mid(_inputAddress & " ", i_검색, _inputAddress.Length - i_검색 + 2).Trim
                    Else
                        RemainderAddress = Mid(_inputAddress & " ", 1, _inputAddress.Length + 2).Trim
                    End If

                    ' The matched row supplies the road, building, dong, legal-dong and
                    ' comparison-dong values that the caller reads after a successful search.
                    RoadAddress = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_시구군).Value.ToString.Trim
                    BuildingAddress = GetDataGridView1().Rows(k7).Cells(상점정보_마커코드).Value.ToString.Trim

                    DongName = GetDataGridView1().Rows(k7).Cells(상점정보_동이름).Value.ToString.Trim
                    MapXCache = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_법정).Value.ToString.Trim
                    EndCoordinate = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_비교).Value.ToString.Trim
                    ' The flag is set and the method returns, so the first matching row wins and
                    ' no later row is compared.
                    B_검색결과 = True

                    Exit Sub
                    '=========== 점포명 찾는   루틴 끝 ==========
                Else
                    ' Second test runs the other way: the comparison name, with spaces removed,
                    ' must occur inside the space-stripped input. An empty comparison name is
                    ' skipped, since IndexOf of an empty string returns 0.
                    i_포함주소_점포명 = GetDataGridView1().Rows(k7).Cells(상점정보_점포명_비교).Value.ToString.Trim.Replace(" ", "")   ''' 비정상적인 점포명
                    If i_포함주소_점포명 <> "" AndAlso i_2주소2.IndexOf(i_포함주소_점포명) >= 0 Then  '=========== 비정상적인 점포명 찾는  루틴 시작 ==========
                        Dim i_검색 As Integer
                        i_검색 = 0
                        ' Searches the original input, spaces included, for the space-stripped
                        ' name, so a name that had inner spaces gives -1 and the whole input is
                        ' kept.
                        i_검색 = _inputAddress.IndexOf(i_포함주소_점포명)
                        i_2_비교주소_단어 = GetDataGridView1().Rows(k7).Cells(상점정보_POS_마커번지수).Value.ToString.Trim
                        ' IndexOf is zero-based and Mid is one-based, so one is added to start the
                        ' slice at the name. Example: "AB 상점X 2" (8 chars), name at 3,
                        ' gives Mid(…, 4, 6) = "상점X 2 " and trims to "상점X 2".
                        If i_검색 > 0 Then
                            RemainderAddress = Mid(_inputAddress & " ", i_검색 + 1, _inputAddress.Length - i_검색 + 1).Trim
                        Else
                            RemainderAddress = Mid(_inputAddress & " ", 1, _inputAddress.Length + 2).Trim
                        End If
                        ' The same five fields are copied as in the first test, so callers cannot
                        ' tell which test matched.
                        RoadAddress = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_시구군).Value.ToString.Trim
                        BuildingAddress = GetDataGridView1().Rows(k7).Cells(상점정보_마커코드).Value.ToString.Trim

                        DongName = GetDataGridView1().Rows(k7).Cells(상점정보_동이름).Value.ToString.Trim
                        MapXCache = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_법정).Value.ToString.Trim
                        EndCoordinate = GetDataGridView1().Rows(k7).Cells(상점정보_동이름_비교).Value.ToString.Trim
                        B_검색결과 = True
                        Exit Sub
                        '=========== 점포명 찾는   루틴 끝 ==========
                    End If
                    '=============================================
                End If
            Next
        End If
    End Sub

End Class
End Namespace
