' Manages the store's delivery-area and internet-phone settings on the order form. Delivery-zone
' and surcharge rows are loaded from the database into grids and combo boxes, and the zone
' addresses are joined into shared global strings. Exception areas are drawn on the map browsers.
' A numeric phone-setting code is written back to O_SangHosData: the combo handlers build it from
' the store and surcharge indexes, and CID_설정확인 splits it apart again to restore those combos.
' Every query and update here is keyed on Title and _terminalNumber, so both must hold the current
' store before these methods run.
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits Form

        ''' <summary>
        ''' Delivery-zone rows for this store and terminal, ordered by indexnum, bound to the cart
        ''' grid by 동설정불러오기_설정화면초기화_대리점구역_우선요금제.
        ''' </summary>
        Private _resultTable3 As DataTable
        Private _resultAdapter2 As SqlClient.SqlDataAdapter
        ''' <summary>
        ''' Raised by OnDongChanged; OnPriceComboChanged clears it.
        ''' </summary>
        Private _dongChanged As Boolean
        Private _cityChanged As Boolean
        ''' <summary>
        ''' Hundreds part of the saved setting code: store combo index times 100 plus 100, so index
        ''' 0 gives 100 and index 1 gives 200.
        ''' </summary>
        Private _baseFee As Integer
        ''' <summary>
        ''' Surcharge combo index, added to _baseFee to form the saved code.
        ''' </summary>
        Private _surchargeIndex As Integer
        ''' <summary>
        ''' Surcharge rows read by 배달가능동할증테이블_20220323_읽어오기 and bound to GetGridOne.
        ''' </summary>
        Private _surchargeTable As DataTable
        Private _surchargeAdapter As SqlClient.SqlDataAdapter
        ''' <summary>
        ''' Sent as the Dang key, with Title as SangHo_Code, in every query in this file.
        ''' </summary>
        Private _terminalNumber As Long

        ''' <summary>
        ''' Rebuilds the label from entries 0 to 19 of gFn_전국권역이름배열, skipping blank ones and ending
        ''' each kept name with CRLF; the array needs at least 20 elements.
        ''' </summary>
        Public Sub Pos_예외설정보기()
            GetLabelFour().Text = ""

            For i As Integer = 0 To 19
                If gFn_전국권역이름배열(i).Trim <> "" Then
                    GetLabelFour().Text = GetLabelFour().Text & gFn_전국권역이름배열(i).Trim & vbCrLf
                End If

            Next
        End Sub

        ''' <summary>
        ''' Resets the sound panel with 0 before opening the password dialog modally.
        ''' </summary>
        Private Sub OnChangePasswordClick(sender As Object, e As EventArgs) Handles payButton.Click
            P설정_소리_판넬_초기화_2017(0)
            Frm_1_암호변경_2021.ShowDialog()

        End Sub

        Private Sub OnMouseDownCheckEnabled(sender As Object, e As MouseEventArgs) Handles CustomerComboBox.MouseDown
            If GetCustomerComboBox().Enabled = False Then
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' For a region containing "자기배달", the first keyword match in the listed order replaces the
        ''' region with a fixed prefix glued on with no space. For example, "충장로 5" gives "충장로3가충장로
        ''' 5". Any other input returns the region, a space and the keyword; a Nothing argument
        ''' throws on IndexOf.
        ''' </summary>
        Public Function 예외주소검사하기(S대표지역 As String, s검색keyword As String) As String

            If S대표지역.IndexOf("자기배달") >= 0 Then

                If s검색keyword.IndexOf("충장로") >= 0 Then
                    Return "충장로3가" & s검색keyword
                ElseIf s검색keyword.IndexOf("무진대로") >= 0 Then
                    Return "무진대로1가" & s검색keyword
                ElseIf s검색keyword.IndexOf("신용동") >= 0 Then
                    Return "신용동" & s검색keyword
                ElseIf s검색keyword.IndexOf("양동") >= 0 Then
                    Return "양동" & s검색keyword
                ElseIf s검색keyword.IndexOf("무등로") >= 0 Then
                    Return "무등로1가" & s검색keyword
                End If

            End If

            Return S대표지역 & " " & s검색keyword

        End Function

        Private Sub OnInternetPhoneChecked(sender As Object, e As EventArgs) Handles TransferRadioButton.CheckedChanged
            ' Only the checked transition acts: both phone flags are cleared, the panel is locked,
            ' code 0 is saved and the current order is reset. Unchecking does nothing.
            If (GetTransferRadioButton().Checked) Then
                _internetPhoneEnabled = False
                _internetPhoneDisabled = False
                GetSummaryPanel2().Enabled = False
                상점KT_인터넷전화_설정_저장하기(0)
                MsgBox("등록시 배달지역 설정없음 으로 가능합니다.")
                CardTerminal.주문정보_DB저장_확인후_초기화하기()
            Else
            End If
        End Sub

        Public Sub 상점KT_인터넷전화_설정_저장하기(I_설정내용 As Integer)
            queryText = ""
            queryText = " UPDATE O_SangHosData "
            ' The setting code is an Integer, so it goes in unquoted; the key strings have single
            ' quotes doubled.
            queryText = queryText & " SET KT인터넷전화_배달내역 = " & I_설정내용 & " "

            queryText = queryText & " Where SangHo_Code='" & Replace(Title, "'", "''") & "' And Dang='" & Replace(_terminalNumber, "'", "''") & "'"


            If SqlConnections.DbConnection1.ExecuteSQL(queryText) = -1 Then

            End If
        End Sub

        Private Sub OnDirectPhoneChecked(sender As Object, e As EventArgs) Handles CardRadioButton2.CheckedChanged

            ' Swaps to the summary panel and fills the three text boxes from decoded values before
            ' KT_login_변경내용저장하기 is called.
            If GetCardRadioButton2().Checked Then

                GetSidePanel2().Visible = False
                GetSummaryPanel2().Visible = True

                GetSummaryPanel2().Enabled = True

                G_kt_id = CardTerminal.문자코드_해석하기("KT_ID_PLACEHOLDER")
                G_kt_pass = CardTerminal.문자코드_해석하기("KT_PASSWORD_PLACEHOLDER")


                GetHintTextBox().Text = G_kt_id
                GetSearchTextBox().Text = G_kt_pass

                GetSearchTextBox2().Text = CardTerminal.문자코드_해석하기("KT_PC_NUMBER_PLACEHOLDER")

                KT_login_변경내용저장하기()


            Else
            End If

        End Sub


        Private Sub OnDongChanged(sender As Object, e As EventArgs)
            _dongChanged = True

        End Sub

        Private Sub OnCityChanged(sender As Object, e As EventArgs)
            _cityChanged = True
        End Sub

        Private Sub OnSelectionPlaceholder(sender As Object, e As EventArgs)
        End Sub

        Public Sub CID_설정확인()
            ' The code packs the store item as the hundreds digit and the surcharge item below it.
            ' For example, 205 gives order 2 and layout 5, selecting store item 1 and surcharge
            ' item 5. A code of 100 and any code outside 200 to 399, such as 0 or 2, leave the
            ' form unchanged.
            Select Case G_KT_인터넷전화_설정내용
                Case 100
                    Exit Sub
                Case 200 To 399

                    Dim order As Integer
                    Dim layout As Integer

                    order = Int(G_KT_인터넷전화_설정내용 / 100)
                    layout = G_KT_인터넷전화_설정내용 - (order * 100)

                    ' A layout above 15 falls back to surcharge item 0.
                    If layout > 15 Then
                        layout = 0
                    End If

                    GetCashRadioButton2().Checked = True
                    GetTransferRadioButton().Checked = False
                    GetCardRadioButton2().Checked = False

                    ' Items(order - 1) and Items(layout) throw if the combos hold fewer items than
                    ' the code implies.
                    GetStoreComboBox().Text = GetStoreComboBox().Items(order - 1)
                    GetCustomerComboBox4().Text = GetCustomerComboBox4().Items(layout)

                    GetSummaryPanel2().Visible = False

                    GetSidePanel2().Visible = True


            End Select

        End Sub

        Private Sub OnEmptyLoad(sender As Object, e As EventArgs)

        End Sub

        ''' <summary>
        ''' Restores the side panel and the first store and surcharge items. If the card option is
        ''' checked, the phone flags are cleared and the order is reset.
        ''' </summary>
        Private Sub OnCancelClick(sender As Object, e As EventArgs)

            GetSidePanel2().Visible = True
            GetSummaryPanel2().Visible = False

            GetStoreComboBox().Text = GetStoreComboBox().Items(0)

            If GetStoreComboBox().Text = "화정동" Then
                GetCustomerComboBox4().Text = GetCustomerComboBox4().Items(0)
            Else
                GetCustomerComboBox4().Text = GetCustomerComboBox4().Items(0)
            End If


            If GetCardRadioButton2().Checked Then
                _internetPhoneEnabled = False
                _internetPhoneDisabled = False
                GetSummaryPanel2().Enabled = False
                CardTerminal.주문정보_DB저장_확인후_초기화하기()

            End If

            상점KT_인터넷전화_설정_저장하기(2)
        End Sub

        Private Sub OnTextChangedSaveRegion(sender As Object, e As EventArgs) Handles orderTypeCombo.TextChanged
            ' "0층" is ignored, so the last non-zero floor text stays in s이번전화_층수_안내한후_안했는지.
            If (GetOrderTypeCombo().Text = "0층") Then

            Else
                s이번전화_층수_안내한후_안했는지 = GetOrderTypeCombo().Text
            End If
        End Sub

        Private Sub OnPriceComboChanged(sender As Object, e As EventArgs)
            ' Store index 2 gives a base of 300; with surcharge index 3 the saved code is 303,
            ' which CID_설정확인 reads back as store item 2 and surcharge item 3.
            _baseFee = GetStoreComboBox().SelectedIndex * 100 + 100
            ' The index is read again after the forced text below is applied, so the saved code
            ' uses the surcharge option shown.
            _surchargeIndex = GetCustomerComboBox4().SelectedIndex

            _dongChanged = False


            ' This store forces a fixed surcharge option and locks the combo. Every other store
            ' unlocks it.
            If GetStoreComboBox().Text = ("힘찬방범") Then
                GetCustomerComboBox4().Text = ("일반아줌마")
                _surchargeIndex = GetCustomerComboBox4().SelectedIndex
                GetCustomerComboBox4().Enabled = False
            Else
                GetCustomerComboBox4().Enabled = True
            End If

            Dim i_설정내역 As Integer
            i_설정내역 = _baseFee + _surchargeIndex

            상점KT_인터넷전화_설정_저장하기(i_설정내역)

        End Sub

        Private Sub OnEmptyClick2(sender As Object, e As EventArgs)

        End Sub

        Public Sub cmb_동선택_text를_동선택_으로표시하기()
            ' With On Error Resume Next, a failing step is skipped and the rest still run.
            On Error Resume Next

            ' HasPendingInput stays True only while the combo items and selection are being
            ' changed.
            HasPendingInput = True

            GetCustomerComboBox().Visible = True

            If GetCustomerComboBox().Items.Count = 0 Then
                GetCustomerComboBox().Items.Add("전체삭제 입니다.")
            End If


            ' If the marker is not first, it is removed and re-added, which puts it at the end of
            ' the list.
            If (GetCustomerComboBox().Items(0) = "★☞선택지번도로명") = False Then
                GetCustomerComboBox().Items.Remove("★☞선택지번도로명")
                GetCustomerComboBox().Items.Add("★☞선택지번도로명")
            End If

            GetCustomerComboBox().SelectedItem = "선택지번도로명"

            HasPendingInput = False

            ' The typed address is cleared and the check button returns to its unconfirmed caption
            ' and white colour.
            Txt_선택지번도로명().Text = ""
            GetSearchButton3().Text = "지번도로명확인"
            GetSearchButton3().BackColor = Color.White


        End Sub


        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            SettingsLoader.CheckGridEntry(GetPaymentGrid2(), "sys@Tyagv5", True)
        End Sub

        Private Sub OnEmptyPaint(sender As Object, e As EventArgs)
        End Sub

        Public Sub 동설정불러오기_설정화면초기화_대리점구역_우선요금제()
            ' Errors, such as a null cell in the loop, skip that statement instead of stopping the
            ' load.
            On Error Resume Next

            Dim s_해당동정보 As String = ""
            Dim S_DB전체주소 As String = ""
            Dim S_DB키워드주소 As String = ""


            s_해당동정보 = "SELECT * FROM O_SangHosData_배달구역내용   "
            s_해당동정보 = s_해당동정보 & " WHERE SangHo_Code='" & Replace(Title, "'", "''") & "' And Dang='" & Replace(_terminalNumber, "'", "''") & "'" & " Order By indexnum Asc "

            ' A failed query shows a message and exits. An empty result exits after binding,
            ' leaving the combo and the global strings untouched.
            If SqlConnections.DbConnection1.GetDatatable(s_해당동정보, _resultAdapter2, _resultTable3) = False Then
                MessageBox.Show("배달구역 설정정보를 가져오지 못했습니다.")
                Exit Sub
            End If

            GetCartGrid().DataSource = _resultTable3


            If GetCartGrid().RowCount > 0 Then
            Else
                Exit Sub
            End If

            g_배달가능동_처음_넣는중 = True

            Dim i As Integer

            S_DB전체주소 = ""

            S_DB키워드주소 = "전체 배달구역 지번주소 : "

            If GetCartGrid().RowCount > 0 Then
                ' Sizes the product grid to the cart rows so the per-index writes below land on
                ' existing rows.
                GetProductGrid().RowCount = GetCartGrid().RowCount
            Else
                GetProductGrid().RowCount = 0
            End If

            For i = 0 To GetCartGrid().RowCount - 1

                ' Column 4 is the trimmed address, copied to the combo and the product grid;
                ' product column 1 holds its length.
                GetCustomerComboBox().Items.Add(GetCartGrid().Rows(i).Cells(4).Value.ToString().Trim())
                GetProductGrid().Rows(i).Cells(0).Value = GetCartGrid().Rows(i).Cells(4).Value.ToString().Trim()
                GetProductGrid().Rows(i).Cells(1).Value = GetCartGrid().Rows(i).Cells(4).Value.ToString().Trim().Length

                ' Joins with ", " from the second row on. Rows ("A", 1) and ("B", 2) give "전체 배달구역
                ' 지번주소 : A, B" and "A(1), B(2)".
                If i <> 0 Then S_DB키워드주소 = S_DB키워드주소 & ", " : S_DB전체주소 = S_DB전체주소 & ", "
                S_DB키워드주소 = S_DB키워드주소 & GetCartGrid().Rows(i).Cells(4).Value.ToString().Trim()
                S_DB전체주소 = S_DB전체주소 & GetCartGrid().Rows(i).Cells(4).Value.ToString().Trim() & "(" & GetCartGrid().Rows(i).Cells(0).Value.ToString() & ")"

            Next

            G_배달가능지역전체주소 = S_DB키워드주소
            g_배달가능지역_지번정보 = S_DB전체주소

            g_배달가능동_처음_넣는중 = True

            GetCustomerComboBox().Visible = True


            배달가능지역넣기2015()


            ' The marker is inserted at index 0 after 배달가능지역넣기2015 has run.
            GetCustomerComboBox().Items.Insert(0, "★☞선택지번도로명")
            GetCustomerComboBox().SelectedItem = "선택지번도로명"

            SubTabs.Visible = True


        End Sub
        Public Sub 배달가능동할증테이블_20220323_읽어오기(ByRef S해당지역동명_모아서 As String)
            Dim s_해당동정보 As String = ""
            Dim i As Integer


            s_해당동정보 = "SELECT * FROM SQL_배달구역_할증테이블_20220323   "
            s_해당동정보 = s_해당동정보 & " WHERE SangHo_Code='" & Replace(Title, "'", "''") & "' And Dang='" & Replace(_terminalNumber, "'", "''") & "'"
            s_해당동정보 = s_해당동정보 & " Order By indexnum Asc "

            ' On a failed query or no rows, the ByRef argument keeps the caller's value; otherwise
            ' it becomes the trimmed column-0 values joined with ", ".
            If SqlConnections.DbConnection1.GetDatatable(s_해당동정보, _surchargeAdapter, _surchargeTable) = False Then
                MessageBox.Show("배달구역 설정정보를 가져오지 못했습니다.")
            Else
                GetGridOne().DataSource = _surchargeTable

                If GetGridOne().RowCount > 0 Then
                Else
                    Exit Sub
                End If

                S해당지역동명_모아서 = ""

                For i = 0 To GetGridOne().RowCount - 1
                    If i <> 0 Then S해당지역동명_모아서 = S해당지역동명_모아서 & ", "
                    S해당지역동명_모아서 = S해당지역동명_모아서 & GetGridOne().Rows(i).Cells(0).Value.ToString().Trim()

                Next
            End If

        End Sub

        Private Sub OnChangeOrderClick(sender As Object, e As EventArgs) Handles 변경ToolStripMenuItem.Click
            frm_2_동순서_변경하기.ShowDialog()
        End Sub

        Public Sub 해당상점예외지역_전체그리기()

            On Error Resume Next

            ' Reads the first ExceptionAreaCount rows of the history grid, so the grid must hold
            ' at least that many.
            If ExceptionAreaCount = 0 Then Exit Sub

            Dim S_배달지역이름 As String

            Dim s_번호 As String = ""

            ' The rollcall view is generated on PreviewBrowser, and on the secondary map if
            ' present, before any region is painted.
            MapHelper.OrderSubmitter.F_Generate_Rollcall_RichTextBox(PreviewBrowser)
            If _hasSecondaryMap Then MapHelper.OrderSubmitter.F_Generate_Rollcall_RichTextBox(GetPreviewBrowser())

            Dim i As Integer
            Dim S_CID As String

            Dim S_동_양식 As String

            For i = 0 To ExceptionAreaCount - 1

                ' CInt rounds a fractional CID before it becomes part of the label text.
                S_CID = CInt(GetHistoryGrid3().Rows(i).Cells("CID").Value)
                S_배달지역이름 = GetHistoryGrid3().Rows(i).Cells("지명").Value.ToString() & " "
                S_동_양식 = ""

                ' The label is CID, a space, the drawing name, "(동)" when 지번양식 is 1, and 순서 as two
                ' digits. CID 7, name X, 지번양식 1 and 순서 3 give "7 X(동)03".
                If GetHistoryGrid3().Rows(i).Cells("지번양식").Value = 1 Then
                    S_동_양식 = "(동)"
                Else
                    S_동_양식 = ""
                End If

                s_번호 = Format(GetHistoryGrid3().Rows(i).Cells("순서").Value, "00")

                S_배달지역이름 = GetHistoryGrid3().Rows(i).Cells("지명그리기용").Value.ToString().Trim

                ' Rows with a blank drawing name are skipped. The main browser is painted only
                ' while RoutesDrawn is False, and the preview browser is always painted.
                If S_배달지역이름 <> "" Then
                    If RoutesDrawn = False Then

                        PaintMapRegionHighlight(GetBrowser(), S_배달지역이름, S_CID & " " & S_배달지역이름 & S_동_양식 & s_번호)


                        If _hasSecondaryMap Then
                            PaintMapRegionHighlight(GetPreviewBrowser(), S_배달지역이름, S_CID & " " & S_배달지역이름 & S_동_양식 & s_번호)
                        End If

                    End If

                    PaintMapRegionHighlight(PreviewBrowser, S_배달지역이름, S_CID & " " & S_배달지역이름 & S_동_양식 & s_번호)

                    If _hasSecondaryMap Then
                        PaintMapRegionHighlight(GetPreviewBrowser(),
S_배달지역이름, S_CID & " " & S_배달지역이름 & S_동_양식 & s_번호)
                    End If

                End If



            Next
        End Sub

        ''' <summary>
        ''' Re-registers the completed slip through 완료된전표_동일하게_재등록_20220412.
        ''' </summary>
        Private Sub OnRegisterCompleted(sender As Object, e As EventArgs) Handles MenuItemOne.Click
            완료된전표_동일하게_재등록_20220412()
        End Sub
    End Class

End Namespace
