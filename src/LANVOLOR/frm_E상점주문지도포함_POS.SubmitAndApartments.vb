' Handles the order submit button and loads a member list into SummaryGrid. The click handler
' takes the time from the database, may ask for confirmation on a trial customer choice or a
' fax-phone match, then maps the clicked caption to an internal order type. It records a colour
' word in _pendingCode2 and passes the order type to 주문버턴_누른상태로_만들기. Two near-identical loaders
' build one SELECT against member from the comma-separated SessionState.Category, bind it to
' SummaryGrid and hide helper columns. They share _resultTable4, _dataAdapter7 and _isGridLoaded2,
' so whichever loads first fills the grid and later calls to either return at once.
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Filled by GetDatatable in both loaders and then bound as SummaryGrid's data source.
    ''' </summary>
    Dim _resultTable4 As DataTable
    Dim _dataAdapter7 As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Reset to False on every click and set True only when the user presses OK on the trial-stage
    ''' prompt.
    ''' </summary>
    Dim _isConfirmed As Boolean
    ''' <summary>
    ''' Reset on every click and set True only in the Case Else branch, when ExtraProductName is
    ''' found inside the product name text.
    ''' </summary>
    Dim _isMatchFound As Boolean

    ''' <summary>
    ''' Colour word (red, green, gold, blue, black or purple) taken from whichever confirmation the
    ''' user accepted; cleared at the start of every click.
    ''' </summary>
    Dim _pendingCode2 As String
    ''' <summary>
    ''' Checked first by both loaders and set only after a successful query, so it stops repeat
    ''' loads from either method.
    ''' </summary>
    Dim _isGridLoaded2 As Boolean


    Private Sub HandleButtonClick(sender As Object, ByVal e As EventArgs) Handles SubmitButton.Click
        Dim buttonText As String

        ' Sets the local date and time from the database server's clock. A platform that cannot
        ' set the clock throws PlatformNotSupportedException, which is ignored, and the click
        ' carries on.
        Dim sqlNow As String = SqlConnections.Database.GetSqlDateTime()
        Try : Today = CDate(sqlNow) : TimeOfDay = CDate(sqlNow) : Catch ex As PlatformNotSupportedException : End Try

        Dim bResult, bProceed As Boolean
        ' The Case Else branch reads this later and keeps ExtraProductName only while it is True.
        IsManualProductEnabled = GetReportRadio().Checked
        _pendingCode2 = ""
        _isConfirmed = False


        ' This customer choice needs OK on a warning. Cancel leaves before any state changes
        ' beyond the resets above.
        If (GetCustomerComboBox().Text = "스포츠카") Then
            If MsgBox("스포츠카은 현재 시험단계입니다. 호출팀에 문의바랍니다.", MsgBoxStyle.OkCancel, SessionState.Title & "스포츠카" & SessionState.Separator & "고객서비스") = MsgBoxResult.Ok Then
                _isConfirmed = True
            Else
                Exit Sub
            End If
        End If

        ' In edit mode the fax-phone membership check and its prompt are skipped.
        If (Me.IsEditMode) Then
            '호출전(아니면호출후)
        Else

            bResult = False
            ' Dashes are removed only for the emptiness test. For example, "02-123" becomes
            ' "02123", so the check runs; "--" becomes "", so it is skipped.
            If Me.GetFaxPhoneBox().Text.Replace("-", "") <> "" Then
                Call 전표에_POS전표전화가_있는지여부확인(bResult)
            End If

            If (bResult = True) Then

                ' Yes goes on to the normal order flow. No resets the phone input window and the
                ' screen, then leaves without taking the order.
                If MsgBox("입력하신 전화번호" & Me.GetFaxPhoneBox().Text & "로" & vbNewLine & "회원 추가 요금제에 등록하시겠습니까?", MsgBoxStyle.YesNo, SessionState.Title & "고객서비스" & SessionState.Separator & "회원거리입력") = MsgBoxResult.Yes Then
                    '추가
                Else
                    '2017-07-27 바로 닫히도록 수정
                    '【목적 : 요금제_추가입력_전화번호입력창_초기화 】
                    p_요금제_추가입력_전화번호입력창_초기화_20180525()

                    InputTextBox.Text = ""

                    GetItemPanel().Visible = False

                    GetButtonPanel5().Visible = False

                    ' When RetryCount is zero, the initial screen is shown directly. Otherwise
                    ' HeaderPanel3 is placed exactly over PreviewBrowser's bounds and brought to
                    ' the front, the product panel and browser are hidden, and the reset runs with
                    ' a second argument of 1.
                    If ConnectionConfig.RetryCount = 0 Then
                        Call 초기화면버턴누른효과(0, 0)
                    Else
                        GetHeaderPanel3().Top = PreviewBrowser.Top
                        GetHeaderPanel3().Left = PreviewBrowser.Left
                        GetHeaderPanel3().Width = PreviewBrowser.Width
                        GetHeaderPanel3().Height = PreviewBrowser.Height

                        GetHeaderPanel3().Visible = True
                        GetHeaderPanel3().BringToFront()
                        GetProductPanel().Visible = False
                        PreviewBrowser.Visible = False
                        Call 초기화면버턴누른효과(0, 1)
                    End If

                    화면표시_현금카드_호출_요금제_추가입력_전화번호입력창_열고닫기_20170726(0, False)
                    Exit Sub
                End If
            End If

        End If

        ' While this flag is True, further order-button clicks do nothing. The edit-mode cancel
        ' branches below and a declined prompt set it back to False.
        If (Me._isButtonBusy) Then
        Else

            ' Set before any dialog appears, so each early Exit Sub below must clear it first, as
            ' every declined prompt does.
            Me._isButtonBusy = True

            ' A late-bound read of the caption of the control that raised the event, so sender
            ' must expose a Text property.
            buttonText = sender.text

            _isMatchFound = False

            ' Maps the visible caption to the order type passed on at the end. For example, 오토콜
            ' becomes 프리시승점, which later ticks OptionCheck3. An unlisted caption keeps its text
            ' and clears IsExtraProductEnabled.
            Select Case buttonText
                Case "오토콜"

                    buttonText = "프리시승점"

                    ' Confirmations appear only while a search is active. The first true condition
                    ' in the If/ElseIf picks the prompt and colour. If no condition holds, no code
                    ' is set and the order continues.
                    If _isSearchActive Then

                        ' Here OptionOneFlag leads to the red prompt and OptionTwoFlag to the
                        ' green one.
                        If (OptionOneFlag = 1) Then
                            bResult = MsgBox("이용완료 고객이 입력한 전화번호를" & vbNewLine & "홍길동단말기로 입력하였습니다." & vbNewLine & vbNewLine & "프리시를 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bResult Then

                                _pendingCode2 = "red"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        ElseIf (OptionTwoFlag = 1) Then

                            bProceed = MsgBox("일반배차로 처리될 수 있습니다.진행하려면 확인, 오토콜을 취소하려면 취소를 클릭하기 바랍니다.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bProceed Then
                                _pendingCode2 = "green"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        End If
                    End If

                    IsExtraProductEnabled = True
                Case "행복전화"

                    buttonText = "행복전화"
                    If _isSearchActive Then

                        ' For the 공항 type, or failing that OptionTwoFlag, either accepted prompt
                        ' records gold.
                        If ImageType = "공항" Then

                            bResult = MsgBox("공항고객이 입력한 전화번호를" & vbNewLine & "홍길동단말기로 입력하였습니다." & vbNewLine & vbNewLine & "행복전화을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bResult Then

                                _pendingCode2 = "gold"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If


                        ElseIf (OptionTwoFlag = 1) Then

                            bProceed = MsgBox("일반배차로 처리될 수 있습니다.진행하려면 확인, 오토콜을 취소하려면 취소를 클릭하기 바랍니다.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bProceed Then

                                _pendingCode2 = "gold"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If

                        End If

                    End If

                    IsExtraProductEnabled = True
                Case "이웃이웃"

                    buttonText = "이웃이웃"
                    If _isSearchActive Then

                        If ImageType = "공항" Then

                            bResult = MsgBox("공항고객이 입력한 전화번호를" & vbNewLine & "홍길동단말기로 입력하였습니다." & vbNewLine & vbNewLine & "이웃이웃을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bResult Then

                                _pendingCode2 = "blue"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        ElseIf (OptionTwoFlag = 1) Then

                            bProceed = MsgBox("일반배차로 처리될 수 있습니다.진행하려면 확인, 오토콜을 취소하려면 취소를 클릭하기 바랍니다.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bProceed Then

                                _pendingCode2 = "blue"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        End If
                    End If

                    IsExtraProductEnabled = True

                Case "SR호출"

                    ' The SR호출 caption becomes 서비스운전, and either accepted prompt records black.
                    buttonText = "서비스운전"
                    If _isSearchActive Then


                        If ImageType = "공항" Then

                            bResult = MsgBox("공항고객이 입력한 전화번호를" & vbNewLine & "홍길동단말기로 입력하였습니다." & vbNewLine & vbNewLine & "서비스운전을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bResult Then

                                _pendingCode2 = "black"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        ElseIf (OptionTwoFlag = 1) Then

                            bProceed = MsgBox("일반배차로 처리될 수 있습니다.진행하려면 확인, 오토콜을 취소하려면 취소를 클릭하기 바랍니다.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bProceed Then

                                _pendingCode2 = "black"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        End If
                    End If
                    IsExtraProductEnabled = True
                Case "운전댁"

                    ' The 운전댁 caption becomes 친절운전 with purple; its fallback prompt depends on
                    ' OptionOneFlag rather than OptionTwoFlag.
                    buttonText = "친절운전"
                    If _isSearchActive Then


                        If ImageType = "공항" Then

                            bResult = MsgBox("공항고객이 입력한 전화번호를" & vbNewLine & "홍길동단말기로 입력하였습니다." & vbNewLine & vbNewLine & "친절운전을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bResult Then

                                _pendingCode2 = "purple"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        ElseIf (OptionOneFlag = 1) Then

                            bProceed = MsgBox("이용완료 고객이 입력한 전화번호를 홍길동단말기로 " & vbNewLine & "입력하였습니다." & vbNewLine & vbNewLine & "친절운전을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            If bProceed Then

                                _pendingCode2 = "purple"
                            Else
                                Me._isButtonBusy = False
                                Exit Sub
                            End If
                        End If
                    End If
                    IsExtraProductEnabled = True
                Case Else

                    ' Any other caption is a plain order. _isMatchFound notes whether the typed
                    ' product name already contains the trimmed extra name: product "사과세트" with
                    ' extra "세트" gives IndexOf 2, which is >= 0, so True.
                    IsExtraProductEnabled = False
                    If ExtraProductName.Trim <> "" And Not GetReportRadio().Checked Then

                        If GetProductNameBox().Text <> "" Then

                            If GetProductNameBox().Text.IndexOf(ExtraProductName.Trim) >= 0 Then

                                _isMatchFound = True
                            End If
                        End If
                    End If
                    ' Outside manual product mode, the extra name is cleared so it does not carry
                    ' into the next order.
                    If IsManualProductEnabled Then
                    Else
                        ExtraProductName = ""
                    End If
            End Select

            ' Both boxes are cleared first so only the current order type can tick one. No case
            ' above produces 선입금승점, so OptionCheck2 is ticked only when the raw caption is that
            ' text.
            OptionCheck3.Checked = False
            OptionCheck2.Checked = False
            If (buttonText = "프리시승점") Then
                OptionCheck3.Checked = True
            End If
            If (buttonText = "선입금승점") Then
                OptionCheck2.Checked = True
            End If

            If (IsEditMode) Then

                ' Val reads leading digits, so only an ImageType starting with 1 takes the first
                ' case; "공항" gives 0. For type 1, edit mode asks once more per order type and sets
                ' the matching colour, replacing any earlier one.
                Select Case Val(ImageType)
                    Case 1
                        Select Case buttonText
                            Case "프리시승점"
                                bResult = MsgBox("이용완료 고객에게 프리시를 권유합니다." & vbNewLine & vbNewLine & "프리시를 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes

                                If bResult Then

                                    _pendingCode2 = "red"
                                Else
                                    Me._isButtonBusy = False
                                    Exit Sub
                                End If

                            Case "행복전화"

                                bResult = MsgBox("프연수지점단말기로 등록된 번호를" & vbNewLine & "이용완료 고객과 상담하셨습니다." & vbNewLine & vbNewLine & "행복전화을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes

                                If bResult Then

                                    _pendingCode2 = "gold"
                                Else
                                    Me._isButtonBusy = False
                                    Exit Sub
                                End If

                            Case "이웃이웃"

                                bResult = MsgBox("송도지점단말기로 등록된 번호를" & vbNewLine & "이용완료 고객과 상담하셨습니다." & vbNewLine & vbNewLine & "이웃이웃을 등록하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes

                                If bResult Then

                                    _pendingCode2 = "blue"
                                Else
                                    Me._isButtonBusy = False
                                    Exit Sub
                                End If

                            Case Else

                        End Select
                    Case Else
                        '일반 호출
                End Select

            End If


            ' Receives the mapped order type, not the raw caption.
            Call 주문버턴_누른상태로_만들기(buttonText)



        End If


    End Sub

    ''' <summary>
    ''' Loads active members (상태 '1', 복사번호 not '0') whose 회사번호 starts with SessionState.Title, binds
    ''' them to SummaryGrid and hides helper columns. s동명 is appended as-is into the select list, so
    ''' it must be empty or start with a comma. i해당지역 is not read.
    ''' </summary>
    Sub 아파트읽어오기(ByVal s동명 As String, i해당지역 As Int32)
        Dim sel아파트, s동문자열 As String
        Dim idx, idx2 As Integer
        Dim bSelected As Boolean
        s동문자열 = ""
        idx = 0
        idx2 = 0
        sel아파트 = Trim(SessionState.Category)
        bSelected = False
        ' Splitting an empty Category still yields one element, so i동갯수 is at least 1 and the
        ' single-category form is used.
        Dim s동Array() As String = sel아파트.Split(",")
        Dim i동갯수 As Integer = s동Array.Length
        Dim x As Integer

        ' Returns before any SQL if either loader has already filled the grid.
        If _isGridLoaded2 Then
            Exit Sub
        End If
        ' Layout stays suspended through binding and column hiding; the failure path below resumes
        ' it too.
        SummaryGrid.SuspendLayout()

        ' 동명 falls back to 회사번호 plus 'S' when com_nick is an empty string.
        s동문자열 = "SELECT distinct case when com_nick =''  then 회사번호+'S'  else com_nick end as  동명,복사번호"
        ' Each category becomes a constant column, with quotes doubled, plus its charindex within
        ' the 동리스트 column. For Category "A,B", i동갯수 is 2 and the loop runs once for x = 1, adding
        ' 동리스트1 = 'B' and 정렬순서1. Only the multi-category form adds an empty 추가동리스트.
        If i동갯수 = 1 Then
            s동문자열 = s동문자열 & ",동리스트 = '" & Replace(SessionState.Category, "'", "''") & "'"
            s동문자열 = s동문자열 & ",정렬순서 = charindex('" & Replace(SessionState.Category, "'", "''") & "',동리스트)"
        Else
            s동문자열 = s동문자열 & ",동리스트 = '" & Replace(s동Array(0), "'", "''") & "'"
            s동문자열 = s동문자열 & ",정렬순서 = charindex('" & Replace(s동Array(0), "'", "''") & "',동리스트)"
            For x = 1 To i동갯수 - 1
                s동문자열 = s동문자열 & ",동리스트" & x & " = '" & Replace(s동Array(x), "'", "''") & "'"
                s동문자열 = s동문자열 & ",정렬순서" & x & " = charindex('" & Replace(s동Array(x), "'", "''") & "',동리스트)"
            Next
            s동문자열 = s동문자열 & " ,추가동리스트=''"
        End If
        s동문자열 = s동문자열 & s동명

        ' Prefix match on the title, with quotes doubled inside the literal.
        s동문자열 = s동문자열 & " from  member where 회사번호 like '" & Replace(SessionState.Title, "'", "''") & "%' AND 상태= '1' AND 복사번호 <> '0'"
        ' Rows are ordered by the first category's position.
        s동문자열 = s동문자열 & " ORDER BY 정렬순서"


        ' On failure the grid keeps its previous data source and the flag stays unset.
        If Not SqlConnections.Database.GetDatatable(s동문자열, _dataAdapter7, _resultTable4) Then
            SummaryGrid.ResumeLayout()
            Exit Sub
        Else
            SummaryGrid.DataSource = _resultTable4
        End If

        ' The flag is set only after a successful query, so a failed load is tried again later.
        _isGridLoaded2 = True
        SummaryGrid.Columns("동리스트").Visible = False
        SummaryGrid.Columns("정렬순서").Visible = False

        SummaryGrid.Columns("동명").Visible = False
        SummaryGrid.Columns("복사번호").Visible = False


        ' The query builds 추가동리스트 only when there are several categories and never builds 하위리스트 or
        ' 포인트, so the result must contain these names for the lookups to find a column to hide.
        SummaryGrid.Columns("추가동리스트").Visible = False
        SummaryGrid.Columns("하위리스트").Visible = False
        SummaryGrid.Columns("포인트").Visible = False
        ' Uses the same bounds as the query loop, so the hidden numbered columns are exactly those
        ' generated, for example 동리스트1 and 정렬순서1 for two categories.
        For x = 1 To i동갯수 - 1
            SummaryGrid.Columns("동리스트" & x).Visible = False
            SummaryGrid.Columns("정렬순서" & x).Visible = False
        Next


        ' Keeps the bound row count in _rowCount for other members of the form.
        _rowCount = SummaryGrid.RowCount
        SummaryGrid.ResumeLayout()


    End Sub
    ''' <summary>
    '''  거리요금제읽어오기
    ''' </summary>
    Sub 거리요금제테이블읽어오기2005(ByVal s동명 As String, i해당지역 As Int32)
        ' Runs the same query and column hiding as 아파트읽어오기, sharing its table, adapter and flag.
        ' It also stores SummaryGrid in dbg아파트검색_202005 and neither suspends nor resumes layout.
        Dim sel아파트, s동문자열 As String
        Dim idx, idx2 As Integer
        Dim bSelected As Boolean
        s동문자열 = ""
        idx = 0
        idx2 = 0
        ' Assigned before the flag check, so the grid reference is stored even when the load is
        ' skipped.
        dbg아파트검색_202005 = SummaryGrid
        sel아파트 = Trim(SessionState.Category)
        bSelected = False
        Dim s동Array() As String = sel아파트.Split(",")
        Dim i동갯수 As Integer = s동Array.Length
        Dim x As Integer

        If _isGridLoaded2 Then
            Exit Sub
        End If

        s동문자열 = "SELECT distinct case when com_nick =''  then 회사번호+'S'  else com_nick end as  동명,복사번호"
        If i동갯수 = 1 Then
            s동문자열 = s동문자열 & ",동리스트 = '" & Replace(SessionState.Category, "'", "''") & "'"
            s동문자열 = s동문자열 & ",정렬순서 = charindex('" & Replace(SessionState.Category, "'", "''") & "',동리스트)"
        Else
            s동문자열 = s동문자열 & ",동리스트 = '" & Replace(s동Array(0), "'", "''") & "'"
            s동문자열 = s동문자열 & ",정렬순서 = charindex('" & Replace(s동Array(0), "'", "''") & "',동리스트)"
            For x = 1 To i동갯수 - 1
                s동문자열 = s동문자열 & ",동리스트" & x & " = '" & Replace(s동Array(x), "'", "''") & "'"
                s동문자열 = s동문자열 & ",정렬순서" & x & " = charindex('" & Replace(s동Array(x), "'", "''") & "',동리스트)"
            Next
            s동문자열 = s동문자열 & " ,추가동리스트=''"
        End If
        s동문자열 = s동문자열 & s동명

        s동문자열 = s동문자열 & " from  member where 회사번호 like '" & Replace(SessionState.Title, "'", "''") & "%' AND 상태= '1' AND 복사번호 <> '0'"
        s동문자열 = s동문자열 & " ORDER BY 정렬순서"

        ' On failure the flag stays unset, so the next call of either loader queries again.
        If Not SqlConnections.Database.GetDatatable(s동문자열, _dataAdapter7, _resultTable4) Then
            Exit Sub
        Else
            SummaryGrid.DataSource = _resultTable4
        End If

        _isGridLoaded2 = True
        SummaryGrid.Columns("동리스트").Visible = False
        SummaryGrid.Columns("정렬순서").Visible = False

        SummaryGrid.Columns("동명").Visible = False
        SummaryGrid.Columns("복사번호").Visible = False


        SummaryGrid.Columns("추가동리스트").Visible = False
        SummaryGrid.Columns("하위리스트").Visible = False
        SummaryGrid.Columns("포인트").Visible = False
        For x = 1 To i동갯수 - 1
            SummaryGrid.Columns("동리스트" & x).Visible = False
            SummaryGrid.Columns("정렬순서" & x).Visible = False
        Next


        ' Updates _rowCount the same way the other loader does after binding.
        _rowCount = SummaryGrid.RowCount

    End Sub

End Class
End Namespace
