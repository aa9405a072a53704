' Part of the order-entry form that saves the five search-condition checkboxes and the items-grid
' column widths to small files in the application folder and reads them back. It also sends a test
' print over a serial port, copies the first discount-grid row into shared session state, and runs
' a refresh step that decides when to pull address and phone data. Private flags link these paths:
' _cardDialogOpen is raised by the card-amount entry while its modal dialog is open, and the
' refresh step reads it to skip work. Each file routine opens file number 1 and closes it before
' returning, so one routine must finish before another starts.
Imports System.Text
Imports DataAccess
Imports Monitoring


Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gates the address fetch in the refresh step; while False, that step only updates the status
    ''' label.
    ''' </summary>
    Private _addressPending As Boolean
    ''' <summary>
    ''' Column widths for the items grid, indexed by column index; they are loaded from and saved to
    ''' the 311_GridSIZE_O file.
    ''' </summary>
    Private _columnWidths3 As Integer()
    Private _resizingGrid As Boolean
    ''' <summary>
    ''' When True, the grid-size save returns without writing, so width changes are not persisted.
    ''' </summary>
    Private _skipGridSave As Boolean
    Private _orderSlipNo As String
    ''' <summary>
    ''' Chooses the refresh-step branch: False only shows the stopped label, True shows the current
    ''' time and may fetch the address.
    ''' </summary>
    Private _isOffline As Boolean
    ''' <summary>
    ''' True only while the card-amount dialog is shown, so the refresh step can skip work during
    ''' the modal wait.
    ''' </summary>
    Private _cardDialogOpen As Boolean
    ''' <summary>
    ''' Set after the first pending pass of the refresh step, so the address fetch runs from the
    ''' second pass on.
    ''' </summary>
    Private _addressLoaded As Boolean

    ''' <summary>
    ''' Writes the five checkbox states in a fixed order; the loader reads them in the same order,
    ''' so both lists must change together.
    ''' </summary>
    Public Sub 전표_검색조건_변경_저장하기()
        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\311_E_SearchCONDIISON", OpenMode.Output)

        Write(1, Me.Main_CheckBox01.Checked)
        Write(1, Me.Main_CheckBox02.Checked)
        Write(1, Me.Main_CheckBox03.Checked)
        Write(1, Me.Main_CheckBox04.Checked)
        Write(1, Me.Main_CheckBox05.Checked)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Reads the values back into the checkboxes in save order. With On Error Resume Next, a
    ''' missing or short file leaves the remaining boxes unchanged.
    ''' </summary>
    Public Sub 전표_검색조건_변경_불러오기_170905()
        On Error Resume Next

        FileOpen(1, My.Application.Info.DirectoryPath & "\311_E_SearchCONDIISON", OpenMode.Input)

        Input(1, Me.Main_CheckBox01.Checked)
        Input(1, Me.Main_CheckBox02.Checked)
        Input(1, Me.Main_CheckBox03.Checked)
        Input(1, Me.Main_CheckBox04.Checked)
        Input(1, Me.Main_CheckBox05.Checked)

        FileClose(1)


    End Sub
    ''' <summary>
    ''' Any of the five checkboxes saves the whole condition set first and then re-runs the slip
    ''' listing, so the listing uses the new state.
    ''' </summary>
    Private Sub OnOrderSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles Main_CheckBox01.Click, Main_CheckBox02.Click, Main_CheckBox03.Click, Main_CheckBox04.Click, Main_CheckBox05.Click

        Dim n_index As Integer = 0

        n_index = Val(Mid(sender.name, 5, 1))

        전표_검색조건_변경_저장하기()

        전표_접수내역다시보기_20170720()

    End Sub
    Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Any diagnostic text that does not contain "Success" (case-sensitive) is treated as a fault
    ''' and only warns the user.
    ''' </summary>
    Public Sub POS_프린트POrt_OPEN상태확인()
        Dim STR_진단 As String

        STR_진단 = SessionState.ConnectionManager.CheckStatus()

        If STR_진단.IndexOf("Success") >= 0 Then
        Else
            MsgBox("POS 프린터 상태가 정상이 아닙니다" & vbNewLine & "확인후 다시 실행해 주십시요" & vbNewLine & "이창을 닫으시고 다시 포지션(검색)을 하십시요", MsgBoxStyle.Critical)

        End If
    End Sub

    ''' <summary>
    ''' Copies the first discount-grid row into session fields. There is no error handler, so an
    ''' empty grid or a null cell raises an exception here.
    ''' </summary>
    Public Sub 고객관리_1번위치_표시하기()
        SessionState.PUB_CUST_NO = Me.GetDiscountGrid.Rows(0).Cells("WRITE_DATE").Value.ToString
        SessionState.PUB_DEAL_SER = Me.GetDiscountGrid.Rows(0).Cells("DEAL_SER").Value.ToString
        SessionState.PUB_CUST_CO = Me.GetDiscountGrid.Rows(0).Cells("CUST_CO").Value.ToString
        SessionState.PUB_CAR_NO = Me.GetDiscountGrid.Rows(0).Cells("CAR_NO").Value.ToString
        SessionState.PUB_CUST_AREA = Me.GetDiscountGrid.Rows(0).Cells("CUST_AREA").Value.ToString
        SessionState.PUB_CUST_GRP = Me.GetDiscountGrid.Rows(0).Cells("CUST_GRP").Value.ToString
        SessionState.PUB_CUST_SAYOU = Me.GetDiscountGrid.Rows(0).Cells("VOC_C").Value.ToString

        SessionState.PUB_CUST_ADDR = SessionState.DI_ADDR01 & SessionState.DI_ADDR02

        ' Falls back to the number field as the company name when the company is blank, for
        ' example "" with "1234" gives "1234".
        If SessionState.PUB_CUST_CO = "" And SessionState.PUB_CUST_NO <> "" Then SessionState.PUB_CUST_CO = SessionState.PUB_CUST_NO

        AddressDetail = SessionState.PUB_CAR_NO

        DetailAddress2 = SessionState.PUB_CUST_NO

        고객관리_보이기_지도끄기_지도검색준비()
    End Sub

    Public Sub POS_COMPORT_검색하기()


    End Sub


    ''' <summary>
    ''' Opens the configured port at 9600 baud, 8 data bits, no parity and one stop bit. It writes a
    ''' fixed control-byte sequence and test text, then closes the port.
    ''' </summary>
    Public Sub 프린트테스트20170912_COM()
        On Error Resume Next

        Dim L_SET_Print As Long = 0
        Dim L_FILE_NUM As Long = 0
        Dim bytesWrite() As Byte
        Dim intLen As Integer

        Dim STR_FILE_NAME As String = ""
        Dim STR_PORT_NAME As String = ""

        Dim STR_DATE As String
        Dim tmp_cn As Long = 0

        STR_DATE = Format(Now, "yyyy-MM-dd HH:mm:ss")


        With GetScalePort
            .PortName = SessionState.PrintPortName
            .BaudRate = "9600"
            .Parity = IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = IO.Ports.StopBits.One
            .Open() 'rs232 통신포트 열기

            STR_FILE_NAME = SessionState.PrintPortName
            STR_PORT_NAME = "COM점검중"

            ' Because of Resume Next, an Open failure does not stop the method; this check is what
            ' ends it before anything is written.
            If .IsOpen = False Then
                MsgBox("프린트PORT 동작이 안됩니다" & vbNewLine & "확인후 다시 시작해 주십시요", MsgBoxStyle.Critical, "프린트PORT")
                Exit Sub
            End If

            .RtsEnable = True

            L_FILE_NUM = 0
            Dim STR_SEND As String = ""
            Dim LBL_SEND As String = ""

            Dim eUc_se As Encoding
            eUc_se = Encoding.Default
            bytesWrite = eUc_se.GetBytes(LBL_SEND)
            intLen = eUc_se.GetByteCount(LBL_SEND)

            .Write(Chr(&H1D) & "L" & Chr(30) & Chr(2))

            ' Sent as bytes from Encoding.Default rather than as a string, so a single zero byte
            ' reaches the port.
            LBL_SEND = Chr(&H0)
            bytesWrite = eUc_se.GetBytes(LBL_SEND)
            intLen = eUc_se.GetByteCount(LBL_SEND)
            .Write(bytesWrite, 0, intLen)

            .Write(Chr(&H1D))
            .Write(Chr(&H29))
            .Write(Chr(&H6B))
            .Write(Chr(&H64))


            .Write(STR_FILE_NAME & "tx_1.txt")
            .Write(STR_PORT_NAME & "출력되셧니")


            .Write(Chr(&H11))

            .Write(Chr(&H1A))
            .Write(Chr(&H0))

            .Write(Chr(&H11))
            .Write(Chr(&H12))

            .Write(Chr(&H1D))
            .Write(Chr(&H2F))
            .Write(Chr(&H0))


            .Write(Chr(&H1D))
            .Write(Chr(&H2F))
            .Write(Chr(&H1))

            .Close() '포트 닫기

        End With

    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles printMenuItem.Click
        프린트테스트20170912_COM()

    End Sub

    Private Sub OnDeleteClick(sender As Object, e As EventArgs) Handles ThirdMenuItem.Click
        POS_접수_전표삭제처리하기()

    End Sub

    ''' <summary>
    ''' Runs only when the slip number or the extra note is non-blank. A search with MatchStatus 0
    ''' and a blank slip number stops before anything is saved.
    ''' </summary>
    Public Sub POS_test주소()

        If Not (_orderSlipNo = "") Or Not (ExtraNote = "") Then
            POS_선택_연동_전화_주소검색하기_신주소_구주소_구분을먼저한다_20190401()

            If MatchStatus = 0 Then
                If _orderSlipNo.Trim = "" Then Exit Sub
            Else
            End If

            POS_Serial_해당내용을_고객관리주문전표에저장하기_170908()
        End If
    End Sub

    ''' <summary>
    ''' Records the new width for that column and rewrites the whole width file on every change,
    ''' unless saving is suppressed.
    ''' </summary>
    Private Sub OnColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles ItemsGrid.ColumnWidthChanged
        On Error Resume Next
        _columnWidths3(e.Column.Index) = GetItemsGrid.Columns.Item(e.Column.Index).Width

        Call Dbg_고객전화_수신목록2_GridSize저장하기()

    End Sub
    ''' <summary>
    ''' Applies the stored widths, replacing any below 20 with 100. If columns 0 and 1 both end up
    ''' at 100, which is what an unread file yields, a default layout of 30, 58, 48, 145, 200 and
    ''' DefaultColumnWidth is used.
    ''' </summary>
    Public Sub Dbg_고객전화_수신목록2_size조정()
        On Error Resume Next

        Dim n_pos As Integer

        _resizingGrid = True

        For n_pos = 0 To GetItemsGrid.ColumnCount - 1
            If _columnWidths3(n_pos) < 20 Then _columnWidths3(n_pos) = 100
            GetItemsGrid.Columns.Item(n_pos).Width = _columnWidths3(n_pos)
        Next

        If _columnWidths3(0) = 100 And _columnWidths3(1) = 100 Then
            GetItemsGrid.Columns.Item(0).Width = 30
            GetItemsGrid.Columns.Item(1).Width = 58
            GetItemsGrid.Columns.Item(2).Width = 48
            GetItemsGrid.Columns.Item(3).Width = 145
            GetItemsGrid.Columns.Item(4).Width = 200
            GetItemsGrid.Columns.Item(5).Width = DefaultColumnWidth
        End If

        _resizingGrid = False

        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads one width per current column in file order. Values under 20 become 100, so a read that
    ''' fails and leaves 0 still ends up as 100.
    ''' </summary>
    Public Sub Dbg_고객전화_수신목록2_GridSize읽어오기()
        On Error Resume Next

        Dim n_pos As Integer

        FileOpen(1, My.Application.Info.DirectoryPath & "\311_GridSIZE_O", OpenMode.Input)

        For n_pos = 0 To GetItemsGrid.ColumnCount - 1
            Input(1, _columnWidths3(n_pos))
            If _columnWidths3(n_pos) < 20 Then _columnWidths3(n_pos) = 100
        Next

        FileClose(1)

    End Sub

    Public Sub Dbg_고객전화_수신목록2_GridSize저장하기()
        On Error Resume Next
        If _skipGridSave = True Then Exit Sub

        FileOpen(1, My.Application.Info.DirectoryPath & "\311_GridSIZE_O", OpenMode.Output)

        Dim n_pos As Integer

        For n_pos = 0 To GetItemsGrid.ColumnCount - 1
            Write(1, _columnWidths3(n_pos))
        Next

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Refresh step guarded by DataUnchanged as a one-shot skip: a True value is cleared and the
    ''' call returns. After a phone-window fetch it sets the flag again, so the next call is
    ''' skipped.
    ''' </summary>
    Public Sub POS_자료읽어오기_공통_20170621()
        Dim b_pos As Boolean

        If DataUnchanged = True Then
            DataUnchanged = False
            Exit Sub
        End If

        ' While the border panel is visible, the step goes on only if the phone window just became
        ' active; otherwise it returns at once.
        If GetBorderPanel.Visible = True Then
            '전화번호입력창
            If SessionState.PhoneWindowActive = True Then
                SessionState.PhoneWindowActive = False

                DataUnchanged = True

                b_pos = False
                POS_주소_전화_가져오기_20170616(b_pos)
            Else
                Exit Sub
            End If
        End If

        If _isOffline = False Then
            GetCountLabel.Text = "타이머중지"
        Else
            GetCountLabel.Text = "포지션진행중." & Format(Now, "HH:mm:ss")
            If _addressPending = False Then
            Else
                If _cardDialogOpen = True Then
                    Exit Sub
                End If

                ' On the first pending pass this only marks _addressLoaded; the fetch runs on
                ' later passes, as long as the card dialog is not open.
                If _addressLoaded = True Then
                    b_pos = False
                    POS_주소_전화_가져오기_20170616(b_pos)
                End If
                _addressLoaded = True

            End If
        End If

        If _cardDialogOpen = True Then
            _cardDialogOpen = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Looks in s_비교문자 for numbered forms of a place name ending in 동, 읍, 면, 로 or 가; any other
    ''' ending leaves the outputs as they were cleared. For example, "신림동" gives the stem "신림", and
    ''' if "신림2동" is found the outputs are "2동" and "신림2동". S_1동존재_동이름 is not cleared, so it keeps
    ''' its earlier value when nothing matches.
    ''' </summary>
    Public Sub POS_1동2동_1가2가_검색하기(s_비교문자 As String, ByRef s_1동존재 As String, S_동이름 As String, ByRef S_1동존재_동이름 As String)

        Dim n_num As Integer
        Dim n_여자 As Integer
        Dim S_MIDDD As String
        Dim n_man As Integer

        DongName = ""
        s_1동존재 = ""
        S_MIDDD = ""

        If Mid(S_동이름, S_동이름.Length, 1) = "동" Or
            Mid(S_동이름, S_동이름.Length, 1) = "읍" Or
            Mid(S_동이름, S_동이름.Length, 1) = "면" Or
            Mid(S_동이름, S_동이름.Length, 1) = "로" Or
            Mid(S_동이름, S_동이름.Length, 1) = "가" Then
            S_MIDDD = Mid(S_동이름, 1, S_동이름.Length - 1)
        Else
            Exit Sub
        End If

        For n_num = 1 To 9
            ' Str puts a leading space before positive numbers; Trim removes it, so 1 becomes "1".
            If s_비교문자.IndexOf(S_MIDDD & Str(n_num).Trim & "동") >= 0 Then
                s_1동존재 = Str(n_num).Trim & "동"
                S_1동존재_동이름 = S_MIDDD & Str(n_num).Trim & "동"
                Exit For
            End If
        Next

        If s_1동존재 <> "" Then Exit Sub

        For n_여자 = 1 To 9
            If s_비교문자.IndexOf(S_MIDDD & Str(n_여자).Trim & "가") >= 0 Then
                s_1동존재 = Str(n_여자).Trim & "가"
                S_1동존재_동이름 = S_MIDDD & Str(n_여자).Trim & "가"
                Exit For
            End If
        Next


        ' Uses the full name rather than the stem, for example "중앙로" plus "1로". It runs even after
        ' a 가 match, so a later 로 match replaces that result.
        For n_man = 1 To 9
            If s_비교문자.IndexOf(S_동이름 & Str(n_man).Trim & "로") >= 0 Then
                s_1동존재 = Str(n_man).Trim & "로"
                S_1동존재_동이름 = S_동이름 & Str(n_man).Trim & "로"
                Exit For
            End If
        Next


    End Sub

    Private Sub OnShowFirstMapClick(sender As Object, e As EventArgs)
        SettingsLoader.CheckGridEntry(GetOrderGrid3, "", True)
    End Sub

    Private Sub OnShowSecondMapClick(sender As Object, e As EventArgs)
        SettingsLoader.CheckGridEntry(ItemsGrid, "", True)
    End Sub

    Private Sub OnShowThirdMapClick(sender As Object, e As EventArgs)
        SettingsLoader.CheckGridEntry(TaxGrid, "", True)
    End Sub

    Private Sub OnShowFourthMapClick(sender As Object, e As EventArgs)
        SettingsLoader.CheckGridEntry(InvoiceGrid, "", True)
    End Sub

    ''' <summary>
    ''' Sets the amount to charge. A nonzero _pendingAmount is passed on without a dialog. Otherwise
    ''' the amount is entered through the modal dialog when B_금액입력여부 is True, or the payment is
    ''' simply marked confirmed when it is False.
    ''' </summary>
    Public Sub 결제금액_입력_공통_20170904(B_금액입력여부 As Boolean)

        SessionState.CardPayAmount = 0

        If _pendingAmount <> 0 Then
            '기존 승인된 거에서 추가 되는 금액
            SessionState.CardPayAmount = _pendingAmount
        Else

            If B_금액입력여부 = True Then
                SessionState.CardPayAmount = 0

                _pendingAmount = 0

                SessionState.CardPayConfirmed = False
                SessionState.CardPayCoupon = _couponPaid
                SessionState.CardPayMinutes = _deliveryMinutes
                SessionState.CardPayMode = 1
                SessionState.CardPayDelay = _hasPendingDelay

                ' The flag brackets the modal call so the refresh step skips its work during the
                ' dialog.
                _cardDialogOpen = True
                My.Forms.frm_카드결제금액입력.ShowDialog()
                _cardDialogOpen = False

                ' On cancel the coupon value is not copied back and the method returns with
                ' CardPayAmount still 0.
                If SessionState.CardPayConfirmed = False Then
                    Exit Sub
                End If

                _couponPaid = SessionState.CardPayCoupon

            Else
                SessionState.CardPayConfirmed = True

            End If

        End If

    End Sub

End Class
End Namespace
