' Handles window resizing, footer button image swaps and a substring helper, and resubmits the
' slip selected in the main grid as a new order. RegisterDeliveryOrder reads the slip number from
' the current row and checks the server time, the region code and whether delivery to that region
' is blocked. It then copies the row with INSERT…SELECT, runs follow-up updates and settlement,
' and reloads the data. Finally it calls 해당전표위치찾기 with _selectedSlipNumber to scroll back to the
' slip it copied.
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
    Partial Public Class frm_E상점주문지도포함_POS
        Inherits System.Windows.Forms.Form

        Dim IsMaximized As Boolean
        ''' <summary>
        ''' Keeps the resubmitted slip number so the grid can be repositioned on it after the list
        ''' has been reloaded.
        ''' </summary>
        Dim _selectedSlipNumber As Long
        ''' <summary>
        ''' Set to False each time a resubmission passes the slip-number check.
        ''' </summary>
        Dim IsProcessing As Boolean

        Private Sub OnFormResize2(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
            If Me.WindowState = FormWindowState.Maximized Then
                IsMaximized = True
            Else
                IsMaximized = False
            End If
            ' When the window returns to Normal or Maximized after having been minimized, the
            ' canvas panel is moved 405 pixels in from the form's right edge.
            If Me.WindowState = FormWindowState.Minimized Then
                WasMinimized = True
            End If
            If (Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Normal) And WasMinimized = True Then
                GetCanvasPanel().Left = Me.Width - 405
                If SessionState.FormLAYcount = 0 Then
                Else
                End If
            End If
            ' FormFont_reDim works as a one-shot flag: when it is set, font setup is skipped once
            ' and the flag is cleared; otherwise fonts are reapplied on every resize.
            If SessionState.FormFont_reDim = True Then
                SessionState.FormFont_reDim = False
            Else
                폰트설정하기()
            End If
            계좌정보최종위치_표시하기_20160529()

        End Sub

        ''' <summary>
        ''' Returns the text between the first sBefore and the next sAfter after it. Example: for
        ''' "a[b]c" with "[" and "]", nIndex = 1 + 1 = 2, nCount = 3, and the length 3 - 2 = 1 gives
        ''' "b".
        ''' </summary>
        Function GetBetweenString(ByVal sAll As String, ByVal sBefore As String, ByVal sAfter As String, ByRef sBetween As String) As Boolean
            Dim nIndex As Integer
            Dim nCount As Integer

            GetBetweenString = False
            sBetween = ""

            Try
                ' A missing sBefore makes IndexOf return -1, so nIndex becomes sBefore.Length - 1,
                ' which the tests below treat as not found.
                nIndex = sAll.IndexOf(sBefore) + sBefore.Length

                ' sBefore 문자열이 있다면
                If sBefore.Length <= nIndex Then
                    ' sAfter 문자열이 있는 위치를 구한다
                    ' nIndex위치부터 검색한다
                    nCount = sAll.IndexOf(sAfter, nIndex)
                Else
                    nCount = 0
                End If

                ' Returns False with an empty sBetween when sBefore is missing or when sAfter is
                ' not found after it.
                If nIndex < sBefore.Length Or nCount < 0 Or nCount < nIndex Then
                    sBetween = ""
                    GetBetweenString = False
                    Exit Function
                End If


                ' Turns the absolute end position into a length for Substring.
                nCount = nCount - nIndex
                sBetween = sAll.Substring(nIndex, nCount)


            Catch
            End Try

            GetBetweenString = True

        End Function

        ''' <summary>
        ''' The footer panel takes its background image from other panels so that it reacts as the
        ''' pointer enters, moves over or is released on the buttons.
        ''' </summary>
        Private Sub OnLeftButtonMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.footerPanel2.BackgroundImage = Me.GetBodyPanel().BackgroundImage
        End Sub

        Private Sub OnLeftButtonMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.footerPanel2.BackgroundImage = Me.GetFooterPanel6().BackgroundImage
        End Sub

        Private Sub OnHelpLinkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' Opens the admin web page in the default browser through the shell.
            Call Process.Start("http://www.order-office.example/admin/")
        End Sub

        Private Sub OnLeftButtonEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.footerPanel2.BackgroundImage = Me.GetHeaderPanel2().BackgroundImage
        End Sub

        Private Sub OnRightButtonEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.footerPanel2.BackgroundImage = Me.GetFooterPanel6().BackgroundImage
        End Sub

        Private Sub RegisterDeliveryOrder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
            ' Resubmission runs only when Initializer.SecondCount is exactly 1.
            If Initializer.SecondCount = 1 Then

            Else
                Exit Sub
            End If
            ' Errors skip to the next statement. If there is no current row, the assignment below
            ' fails, pInt_원본전표길이 stays 0, and the method exits at the length check.
            On Error Resume Next
            Dim pInt_원본전표길이 As Integer
            pInt_원본전표길이 = Val(GetMainGrid().CurrentRow.Cells("cSEQ").Value.ToString)
            Dim pInt_i As Integer
            pInt_i = 0
            ' A cSEQ value below 5, for example 3, ends the method silently.
            If pInt_원본전표길이 < 5 Then Exit Sub
            ' Header2 holds the slip number. It is copied to _selectedSlipNumber for reselection
            ' after the reload.
            _recordId = Val(GetMainGrid().CurrentRow.Cells("Header2").Value.ToString)
            _selectedSlipNumber = _recordId

            If _recordId = 0 Then
                MsgBox("선택 전표번호가 없습니다", MsgBoxStyle.Critical)
                Exit Sub
            End If
            IsProcessing = False

            Dim mStr_지역번호 As String
            Dim pStr_접수구분 As String
            Dim pStr_SqlString As String
            Dim pStr_CurDate As String

            'Check Network time
            pStr_CurDate = SqlConnections.DbConnection1.GetSqlDateTime2()
            ' Server time is fetched again once. An empty result both times is treated as a
            ' network failure. The value is later passed to 전표Push2015.
            If pStr_CurDate = "" Then
                pStr_CurDate = SqlConnections.DbConnection1.GetSqlDateTime2()
                If pStr_CurDate = "" Then
                    MsgBox("네트웍에 문제가 있네요. 조금 후 시도해 보세요")
                    Exit Sub
                End If
            End If

            pStr_SqlString = ""
            pStr_SqlString = "select GRP_CODE "
            pStr_SqlString &= "from tbl_ABClocation "
            pStr_SqlString = pStr_SqlString & "where call_No =" & _recordId
            mStr_지역번호 = SqlConnections.DbConnection1.GetOneValue(pStr_SqlString)
            If mStr_지역번호 = "" Then
                MsgBox("기존 전표의 지역번호를 찾을 수 없습니다.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            배달불가지역설정_검사(mStr_지역번호)
            If IsDeliveryBlocked = True Then '불가지역이면 리턴
                Exit Sub
            End If

            ' The new remark is "재접수 " followed by the row's trimmed Header1 value.
            pStr_접수구분 = "재접수 " & GetMainGrid().CurrentRow.Cells("Header1").Value.ToString.Trim

            SessionState.queryText = ""
            ' Copies the order fields of the original row. The remark and both store-name columns
            ' are replaced (the session title with quotes doubled), and the time is set to
            ' getdate().
            SessionState.queryText = "insert into tbl_ABCjunpyo "
            SessionState.queryText &= "(비고, 주문구분, 상호번호, 접수상호, 출발지, 출발지상세, 도착지, 도착지상세, 물품, 운임, 결제구분, 고객명, 고객전화, 접수시간) "
            SessionState.queryText = SessionState.queryText & "select '" & pStr_접수구분.Replace("'", "''") & "', "
            SessionState.queryText &= "주문구분, "
            SessionState.queryText = SessionState.queryText & "'" & SessionState.Title.Replace("'", "''") & "', "
            SessionState.queryText = SessionState.queryText & "'" & SessionState.Title.Replace("'", "''") & "', "
            SessionState.queryText &= "출발지, "
            SessionState.queryText &= "출발지상세, "
            SessionState.queryText &= "도착지, "
            SessionState.queryText &= "도착지상세, "
            SessionState.queryText &= "물품, "
            SessionState.queryText &= "운임, "
            SessionState.queryText &= "결제구분, "
            SessionState.queryText &= "고객명, "
            SessionState.queryText &= "고객전화, "
            SessionState.queryText &= "getdate() "
            SessionState.queryText &= "from tbl_ABCjunpyo "
            SessionState.queryText = SessionState.queryText & "where call_No = " & _recordId

            ' ExecuteSQL returning -1 counts as failure. On success, every row with an empty 접수시간
            ' gets the current time.
            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
                SqlConnections.DbConnection1.ExecuteSQL("update tbl_ABCjunpyo set 접수시간 = getdate() where 접수시간 is null")
            Else
                MsgBox("전표 복사에 문제가 생기네요", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Call SettingsLoader.WriteErrorLog("전표재접수", pInt_원본전표길이.ToString(), "COPY", "tbl_ABCjunpyo", _recordId, "F")

            ' Sets every null 합승번호 in the table to 0.
            SqlConnections.DbConnection1.ExecuteSQL("update tbl_ABCjunpyo set 합승번호 = 0 where 합승번호 is null")

            전표Push2015(pStr_CurDate)


            ' In mode 4 the excess call amount is settled with -1 for the added call.
            If SessionState.운임공제_운임표공제 = 4 Then
                상점_콜제한설정4일경우_초과콜금액정산하기(-1)
            End If

            전표_접수내역다시보기_20170720()

            ' Reloads the store settings and balance before the grid is repositioned.
            SettingsLoader.LoadConfiguration(SessionState.Title, SessionState.StoreKey, CustomerToken, _storeCode, StoreNightStartDay, StoreNightSurchargeNo)

            상점잔액보기(_storeBalance, _storeBalance)

            해당전표위치찾기(_selectedSlipNumber)

        End Sub

        ''' <summary>
        ''' Stops the animation timer and scans Header2 in a straight line for the slip. It scrolls
        ''' to the first match and selects it, then restarts the timer. On an empty grid it clears
        ''' the selection and returns with the timer still stopped.
        ''' </summary>
        Public Sub 해당전표위치찾기(L_위치찾기_전표번호 As Long)
            GetAnimationTimer().Stop()

            If GetMainGrid().RowCount > 0 Then
            Else
                GetMainGrid().ClearSelection()
                Exit Sub
            End If

            Dim rowIndex As Integer
            For rowIndex = 0 To GetMainGrid().RowCount - 1

                If GetMainGrid().Rows(rowIndex).Cells("Header2").Value = L_위치찾기_전표번호 Then
                    GetMainGrid().ClearSelection()
                    GetMainGrid().FirstDisplayedScrollingRowIndex = rowIndex
                    GetMainGrid().Rows(rowIndex).Selected = True
                    Exit For
                End If
            Next
            GetAnimationTimer().Start()
            Exit Sub

        End Sub

    End Class
End Namespace
