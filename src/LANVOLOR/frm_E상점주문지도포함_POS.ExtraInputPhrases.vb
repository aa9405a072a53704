' Resets the order screen's map view to its first state and manages a grid of reusable note
' phrases that is loaded from and saved to files under the application directory. It also edits
' the free-text note box by toggling phrases into it or adjusting a surcharge amount. One click
' handler makes the phrase grid editable, another locks it and writes it out, and cell clicks push
' phrases into InputTextBox. The note box and fax phone box are later combined with payment and
' address text into Monitoring.SessionState.RequestMemo, which is cut to 290 characters. A
' separate matching routine walks the product grid and stores the first name that matches in
' DongName.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Private _hasSecondaryMap As Boolean
    Private _isSelectionSuppressed As Boolean
    Private DongName As String
    Private _isTextChangeSuppressed As Boolean

    ''' <summary>
    ''' Returns to the first screen. PreviewBrowser is placed on the border panel or the third tab
    ''' page depending on IsDefaultScreen. The item, button, summary and map panels are hidden.
    ''' Store exception areas and address history are redrawn, and HasValidAddress is cleared at the
    ''' end.
    ''' </summary>
    Sub 구역지정우선_거리요금제_읽은_가나다지역_있을경우_첫화면표시()

        GetPaymentPanel2().Visible = True

        If IsDefaultScreen = True Then
            GetPaymentPanel2().BringToFront()
            PreviewBrowser.Parent = GetBorderPanel()
        Else
            PreviewBrowser.Parent = ThirdTabPage
        End If
        ' PreviewBrowser is brought to front after re-parenting, so it sits on top of whichever
        ' container now holds it.
        PreviewBrowser.BringToFront()


        wwwmap지도위치정하기(0)


        cmb_동선택_text를_동선택_으로표시하기()

        GetMapPanel().Visible = False

        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False

        GetSummaryPanel6().Visible = False

        Call 해당상점예외지역_전체그리기()

        ' For each browser, the history delete-save runs before the redraw. The second browser is
        ' handled only when _hasSecondaryMap is set.
        MapHelper.OrderSubmitter.SmsAddressHistoryDeleteSave(PreviewBrowser, CustomerToken, _storeCode)
        MapHelper.OrderSubmitter.SmsAddressHistorySearchDbRedraw(PreviewBrowser, CustomerToken, _storeCode, 0)
        If _hasSecondaryMap = True Then
            MapHelper.OrderSubmitter.SmsAddressHistoryDeleteSave(GetPreviewBrowser(), CustomerToken, _storeCode)

            MapHelper.OrderSubmitter.SmsAddressHistorySearchDbRedraw(GetPreviewBrowser(), CustomerToken, _storeCode, 0)
        End If

        GetOrderPanel().Top = -5

        GetHeaderPanel3().Visible = True : GetFifthLabel().BringToFront() : GetFourthLabel().BringToFront()


        GetPaymentPanel2().Visible = True
        ' IsAddressPending is consumed once. When set, it is cleared and the hint text, consonant
        ' panel and list tab are left as they are. Otherwise those three are reset.
        If IsAddressPending = True Then
            IsAddressPending = False
        Else
            GetAddressLabel().HintDetails.HintText = StringTable.StringTable.GetString(401570)
            ConsonantSearchPanel.Visible = False
            GetListTabPage().Visible = True
        End If
        GetListTabPage().BringToFront()
        HasValidAddress = False
    End Sub

    Private Sub HandleNoOpLoad(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Only the character matching string-table entry 401600 moves focus to the eighth button.
    ''' Every other key passes through unchanged.
    ''' </summary>
    Private Sub HandleKeyPressFocusDestination(sender As Object, e As KeyPressEventArgs) Handles FaxPhoneBox.KeyPress
        If CStr(e.KeyChar) = StringTable.StringTable.GetString(401600) Then
            GetEighthButton().Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' On the matching character, focus goes to the fax phone box when it is visible and to the
    ''' eighth button otherwise.
    ''' </summary>
    Private Sub HandleKeyPressFocusAlternate(sender As Object, e As KeyPressEventArgs) Handles InputTextBox.KeyPress
        If CStr(e.KeyChar) = StringTable.StringTable.GetString(401606) Then
            If GetFaxPhoneBox().Visible = True Then
                GetFaxPhoneBox().Focus()
            Else
                GetEighthButton().Focus()
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Entering and leaving both clear the two suppression flags, so neither flag carries over from
    ''' one focus change to the next.
    ''' </summary>
    Private Sub ResetEditFlagsOnEnter(sender As Object, e As EventArgs)


        _isSelectionSuppressed = False
        _isTextChangeSuppressed = False

    End Sub

    Private Sub ResetEditFlagsOnLeave(sender As Object, e As EventArgs)


        _isSelectionSuppressed = False
        _isTextChangeSuppressed = False

    End Sub


    ''' <summary>
    ''' The sender's name is used as a step key. An existing surcharge is parsed out of the note,
    ''' the step is added to it, and the surcharge text is rewritten at the end of the note.
    ''' </summary>
    Private Sub ApplyFareAdjustment(sender As Object, e As EventArgs)
        Dim S_문자값 As String = CStr(sender.ToName())


        Dim S_할증문자 As String = ""
        Dim I_할증금액 As Integer = 0
        Dim S_기존할증문자 As String = ""
        Dim I_보정값 As Integer

        ' The form "할증4&0000" is rewritten to "할증 4000" before any parsing.
        InputTextBox.Text = InputTextBox.Text.Replace("할증4&0000", "할증 4000")

        ' An existing amount is parsed only when the note has the marker and contains "0000".
        ' Otherwise the amount starts at 0. For "할증10000", the marker index is 0 and the "0000"
        ' index is 3. Mid(text, 3, 5) gives "10000", and Mid(text, 1, 7) gives the whole "할증10000"
        ' as the old text to remove.
        If (InputTextBox.Text.IndexOf("할증") >= 0 Or InputTextBox.Text.IndexOf("-할증") >= 0) And InputTextBox.Text.IndexOf("0000") >= 0 Then
            Dim I_할증위치 As Integer = InputTextBox.Text.IndexOf("할증")
            Dim I_금액위치 As Integer = InputTextBox.Text.IndexOf("0000")
            Dim S_금액문자 As String = Mid(InputTextBox.Text, I_할증위치 + 3, I_금액위치 - I_할증위치 + 2).Trim.Replace("&", "")
            I_할증금액 = CInt(Val(S_금액문자))
            S_기존할증문자 = Mid(InputTextBox.Text, I_할증위치 + 1, I_금액위치 - I_할증위치 + 4).Trim
        End If
        I_보정값 = 0
        ' Name "800" adds 100, "4000" adds 500, "-4000" subtracts 500 and "10000" adds 1000. Any
        ' other name exits with the note untouched, apart from the normalisation above.
        Select Case S_문자값
            Case "800" : I_보정값 = 100
            Case "4000" : I_보정값 = 500
            Case "-4000" : I_보정값 = -500
            Case "10000" : I_보정값 = 1000
            Case Else : Exit Sub
        End Select
        '=========================================================================================================
        I_할증금액 = I_할증금액 + I_보정값
        ' The sign decides the form. Zero gives no text, so only a trailing space is added. A
        ' positive total keeps the marker with plain digits, so 500 + 500 gives "할증1000". A negative total keeps the
        ' marker, so 0 - 500 gives "할증-500".
        Select Case I_할증금액
            Case 0 : S_할증문자 = ""
            Case Is > 0 : S_할증문자 = "할증" & Format(I_할증금액, "0")
            Case Is < 0 : S_할증문자 = "할증" & Format(I_할증금액, "#,##0")
        End Select

        ' The old surcharge text is removed only when one was parsed and the trimmed note is
        ' longer than 8 characters. The new text is then appended after a single space.
        If Me.InputTextBox.Text.Trim.Length > 8 And Not S_기존할증문자 = "" Then
            InputTextBox.Text = InputTextBox.Text.Replace(S_기존할증문자, "")
        End If
        InputTextBox.Text = InputTextBox.Text.Trim & " " & S_할증문자

    End Sub

    ''' <summary>
    ''' Writes each non-blank first-column value of OrderGrid5 through file number 1. Write quotes
    ''' each value, so Input can read it back. A row whose value is null throws and is skipped by
    ''' the inner catch. An empty grid writes nothing and leaves any existing file alone. Any other
    ''' failure shows a critical message box.
    ''' </summary>
    Sub 추가입력_내용_저장하기()


        Try
        If GetOrderGrid5().RowCount > 0 = True Then
            FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(401870), OpenMode.Output)
            Dim S_저장값 As String = ""
            For I_행 = 0 To GetOrderGrid5().RowCount - 1

                Try
                    S_저장값 = GetOrderGrid5().Rows(I_행).Cells(0).Value.ToString.Trim

                    If Not S_저장값 = "" = True Then
                        Write(1, S_저장값)
                    End If
                Catch ex As Exception

                End Try
            Next
            FileClose(1)

        End If

        Catch ex As Exception
        MsgBox(" 파일생성 에러 발생 관리자에게 문의바람", MsgBoxStyle.Critical) : Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Clears the grid and inserts each non-blank value read at row 0 with height 30. Read errors,
    ''' including a missing file, are swallowed, and rows read before the error stay. If nothing was
    ''' read, four rows are created and the first three get default phrases. The grid is then sorted
    ''' ascending on column 0, so the reversed insertion order does not matter.
    ''' </summary>
    Sub 추가입력_내용_읽어오기()
        Dim I_카운트 As Integer = 0

        Try

            FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(401926), OpenMode.Input)

            Dim S_읽은값 As String = ""


            GetOrderGrid5().Rows.Clear()
            Do While Not EOF(1)
                Input(1, S_읽은값)
                If Not S_읽은값.Trim = "" = True Then


                    GetOrderGrid5().Rows.Insert(0, 1) : GetOrderGrid5().Rows(0).Cells(0).Value = S_읽은값 : GetOrderGrid5().Rows(0).Height = 30
                    I_카운트 = I_카운트 + 1

                End If
            Loop
            FileClose(1)
        Catch ex As Exception

        End Try

        If I_카운트 = 0 = True Then
            GetOrderGrid5().RowCount = 4
            GetOrderGrid5().Rows(0).Cells(0).Value = "차량대···" : GetOrderGrid5().Rows(0).Height = 30
            GetOrderGrid5().Rows(1).Cells(0).Value = "하차비···" : GetOrderGrid5().Rows(1).Height = 30
            GetOrderGrid5().Rows(2).Cells(0).Value = "식약비···" : GetOrderGrid5().Rows(2).Height = 30
            I_카운트 = 3
        End If

        GetOrderGrid5().ClearSelection()
        GetOrderGrid5().Sort(GetOrderGrid5().Columns(0), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    ''' <summary>
    ''' Saving locks the grid and hides the reset button before writing. This pairs with
    ''' HandleEnableEditClick, which undoes both.
    ''' </summary>
    Private Sub HandleSaveInputClick(sender As Object, e As EventArgs)

        GetOrderGrid5().ReadOnly = True
        GetResetButton().Visible = False
        추가입력_내용_저장하기()
    End Sub

    ''' <summary>
    ''' Cancelling only hides the panel and reset button. It neither saves nor sets the grid back to
    ''' read-only.
    ''' </summary>
    Private Sub HandleCancelInputClick(sender As Object, e As EventArgs)
        GetButtonPanel5().Visible = False
        GetResetButton().Visible = False

    End Sub
    ''' <summary>
    ''' Hides PreviewBrowser and puts a picture into LogoPicture chosen by the item panel's back
    ''' colour. Gray uses the map picture, peach uses the zoom picture, and any other colour uses
    ''' the barcode picture. DoEvents lets that repaint before panels change.
    ''' </summary>
    Sub 추가내용_입력창_열리기()
        PreviewBrowser.Visible = False
        If GetItemPanel().BackColor = Color.FromArgb(166, 166, 166) = True Then
            LogoPicture().Image = GetMapPictureBox().Image
        ElseIf GetItemPanel().BackColor = Color.FromArgb(252, 213, 181) = True Then
            LogoPicture().Image = GetZoomPictureBox().Image
        Else
            LogoPicture().Image = BarcodePicture().Image
        End If
        Application.DoEvents()

        ' While the list tab is visible, the item and button panels stay hidden. Otherwise both
        ' are shown on top and the phrase selection is cleared.
        If GetListTabPage().Visible = True Then

            GetItemPanel().Visible = False
            GetButtonPanel5().Visible = False

            GetButtonPanel5().Visible = False
        Else
            GetItemPanel().Visible = True
            GetItemPanel().BringToFront()

            GetButtonPanel5().Visible = True
            GetButtonPanel5().BringToFront()


            GetOrderGrid5().ClearSelection()
            GetItemGrid3().Visible = False
            Application.DoEvents()

        End If

        ' And binds tighter than Or. This test is therefore true for compact layout with mode 0,
        ' or for mode 2 whatever the compact flag is. Only then is the item panel brought to
        ' front. Both branches move it to Left 2 in compact layout.
        If Monitoring.SessionState.IsCompactLayout = True And Monitoring.SessionState.LayoutMode = 0 Or Monitoring.SessionState.LayoutMode = 2 Then

            If Monitoring.SessionState.IsCompactLayout = True Then GetItemPanel().Left = 2


            GetItemPanel().BringToFront()
        Else
            If Monitoring.SessionState.IsCompactLayout = True Then GetItemPanel().Left = 2
        End If

        MapPanel4.Visible = False
        Application.DoEvents()
    End Sub

    Private Sub HandlePanelNoOp(sender As Object, e As EventArgs)

    End Sub

    Private Sub HandleGridCellNoOp(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Clicking a phrase toggles it. If it is already in the note, every occurrence is removed.
    ''' Otherwise it is appended with no separator. Header clicks (row or column -1) are ignored.
    ''' </summary>
    Private Sub HandleGridCellMouseToggle(sender As Object, e As DataGridViewCellMouseEventArgs) Handles OrderGrid5.CellMouseClick
        Dim S_선택값 As String
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
        Else
            ' Setting CurrentCell first makes CurrentRow the clicked row. A null value is caught
            ' and becomes "", which leaves the note unchanged.
            GetOrderGrid5().CurrentCell = GetOrderGrid5().Rows(e.RowIndex).Cells(e.ColumnIndex)
            Try
                S_선택값 = GetOrderGrid5().CurrentRow.Cells(0).Value.ToString
            Catch ex As Exception
                S_선택값 = ""
            End Try
            If S_선택값 = "" Then Exit Sub
            If InputTextBox.Text.IndexOf(S_선택값) >= 0 Then
                InputTextBox.Text = InputTextBox.Text.Replace(S_선택값, "").Trim
            Else
                InputTextBox.Text &= S_선택값.Trim
            End If
            ' The caret is placed at the end so typing continues after the toggled text.
            InputTextBox.SelectionStart = InputTextBox.Text.Length
        End If
    End Sub

    Private Sub HandleEnableEditClick(sender As Object, e As EventArgs)
        GetOrderGrid5().ReadOnly = False
        GetResetButton().Visible = True
    End Sub


    ''' <summary>
    ''' Builds RequestMemo from parts. Payment text comes from OptionCheck3, or else from
    ''' OptionCheck2. Extra text and destination are added with a prefix only when non-blank. Mode 0
    ''' uses SearchBox2 when Index is 1, else the address label if it is non-blank, else SearchBox2,
    ''' and the default destination replaces the typed one on the default screen. Mode 1 prefixes
    ''' the customer combo text. Any other mode leaves the memo as it was, but it is still
    ''' truncated.
    ''' </summary>
    Public Sub 목적지추가내용_선결제_쿠폰결제_목적지추가확인_고정요금제(ByVal I_요금제방식 As Integer)
        Dim 결제방법 As String = ""
        Dim 추가목적지 As String
        Dim 목적지 As String


        If OptionCheck3.Checked = True Then
            결제방법 = StringTable.StringTable.GetString(402028)
        ElseIf OptionCheck2.Checked = True Then
            결제방법 = StringTable.StringTable.GetString(402044)
        End If

        추가목적지 = ""
        If Me.InputTextBox.Text.Trim = "" = True Then
        Else
            추가목적지 = StringTable.StringTable.GetString(402062) & Me.InputTextBox.Text.Trim
        End If
        목적지 = ""
        If Me.GetFaxPhoneBox().Text.Trim = "" = True Then
        Else
            목적지 = StringTable.StringTable.GetString(402068) & Me.GetFaxPhoneBox().Text.Trim
        End If

        Select Case I_요금제방식
            Case 0

                If IsDefaultScreen = True And Not Monitoring.SessionState.DefaultDestination = "" = True Then
                    목적지 = StringTable.StringTable.GetString(402076) & Monitoring.SessionState.DefaultDestination

                End If
                If Monitoring.SessionState.Index = 1 Then
                    Monitoring.SessionState.RequestMemo = GetSearchBox2().Text & 추가목적지 & 목적지 & 결제방법

                ElseIf GetAddressLabel().Text.Trim = "" = False Then
                    Monitoring.SessionState.RequestMemo = GetAddressLabel().Text & 추가목적지 & 목적지 & 결제방법

                Else


                    Monitoring.SessionState.RequestMemo = GetSearchBox2().Text & 추가목적지 & 목적지 & 결제방법

                End If




            Case 1
                Monitoring.SessionState.RequestMemo = GetCustomerComboBox().Text & StringTable.StringTable.GetString(402084) & GetAddressLabel().Text & 추가목적지 & 목적지 & 결제방법

            ' With Index 1 and a pending address detail, the pending detail and name are copied
            ' into MapY and MapX.
            Case 2

                Monitoring.SessionState.RequestMemo = GetAddressLabel().Text & 추가목적지 & 목적지 & 결제방법

                If Monitoring.SessionState.Index = 1 Then
                    If Not PendingAddressDetail = "" Then
                        MapY = PendingAddressDetail
                        MapX = PendingAddressName
                    End If
                End If


                If Not MapY.Trim = "" And Not MapX.Trim = "" Then
                    If Not Monitoring.SessionState.RequestMemo = "" Then Monitoring.SessionState.RequestMemo = Monitoring.SessionState.RequestMemo
                End If
        End Select
        ' Only the first 290 characters are kept.
        If Len(Monitoring.SessionState.RequestMemo) > 290 = True Then
            Monitoring.SessionState.RequestMemo = Mid(Monitoring.SessionState.RequestMemo, 1, 290)
        End If
    End Sub
    ''' <summary>
    ''' Runs only when the customer combo has items and the compared text is non-blank. Each product
    ''' grid row's first cell loses dashes and parentheses to form a name. "예외+name." in the
    ''' compared text is reduced to the name before testing. The first match is stored in DongName
    ''' and the search stops. When nothing matches, DongName keeps its previous value.
    ''' </summary>
    Sub POS_등록된목적지검색_앞부분동이름인경우_20180212(ByVal S_비교문자 As String)
        Dim I_결과값_배열 As Integer
        Dim 목적지스플릿동문자열 As String
        Dim 목적지스플릿문자열 As String
        Dim 동위치 As Integer

        If GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim.Length > 0 = True Then
            For POS_예외동목적지_찾기 = 0 To Me.GetProductGrid().RowCount - 1
                목적지스플릿문자열 = Me.GetProductGrid().Rows(POS_예외동목적지_찾기).Cells(0).Value.ToString.Trim
                목적지스플릿동문자열 = 목적지스플릿문자열.Replace("-", "").Trim
                동위치 = 0
                If 목적지스플릿동문자열.IndexOf("(") >= 0 Then
                    목적지스플릿동문자열 = 목적지스플릿동문자열.Replace("(", "").Trim
                    목적지스플릿동문자열 = 목적지스플릿동문자열.Replace(")", "").Trim
                End If
                If 목적지스플릿문자열 = StringTable.StringTable.GetString(402114) Then
                    목적지스플릿동문자열 = StringTable.StringTable.GetString(402128)
                End If

                S_비교문자 = S_비교문자.Replace("예외+" & 목적지스플릿문자열 & ".", 목적지스플릿문자열)
                I_결과값_배열 = 0


                목적지에_번지가아닌_아파트동이름이포함되어있는가예1아니요0(S_비교문자, 목적지스플릿동문자열, I_결과값_배열)
                If I_결과값_배열 = 1 Then
                    Me.DongName = 목적지스플릿동문자열

                    Exit Sub
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Looks only at the single character right after the first occurrence of the name. A name at
    ''' 0-based index 3 with length 2 checks Mid position 6, which is index 5. The result is 1 only
    ''' when that character equals entry 402172 or 402178. It is 0 when the name is absent, when the
    ''' character equals 402154, when it lies in the range [402160, 402166), and in every other
    ''' case.
    ''' </summary>
    Public Sub 목적지에_번지가아닌_아파트동이름이포함되어있는가예1아니요0(ByVal S_비교문자 As String, ByVal S_동이름 As String, ByRef I_결과값 As Integer)

        Dim I_위치 As Integer = -1
        I_위치 = S_비교문자.IndexOf(S_동이름)
        If I_위치 < 0 Then
            I_결과값 = 0
        ElseIf Mid(S_비교문자, I_위치 + S_동이름.Length + 1, 1) = StringTable.StringTable.GetString(402154) = True Then
            I_결과값 = 0
        ElseIf Mid(S_비교문자, I_위치 + S_동이름.Length + 1, 1) >= StringTable.StringTable.GetString(402160) And Mid(S_비교문자, I_위치 + S_동이름.Length + 1, 1) < StringTable.StringTable.GetString(402166) = True Then
            I_결과값 = 0
        ElseIf Mid(S_비교문자, I_위치 + S_동이름.Length + 1, 1) = StringTable.StringTable.GetString(402172) Or Mid(S_비교문자, I_위치 + S_동이름.Length + 1, 1) = StringTable.StringTable.GetString(402178) = True Then
            I_결과값 = 1
        Else
            I_결과값 = 0
        End If
    End Sub


End Class
End Namespace
