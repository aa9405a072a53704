' Keeps the form's receipt and kitchen printer choices in SessionState, stores the receipt printer
' port in Table_main and rewrites a six-field text file beside the executable on each change. It
' also runs the delivery-fee expense dialog when its data is open, marks a deleted slip's rows and
' publishes a status update over MQTT, and prints a test slip on a USB printer. The four change
' handlers all call 프린트설정확인 with no arguments, so its result depends only on current control state
' and SessionState.
Imports DataAccess.Connections
Imports Monitoring
Imports MqttClientService

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' When True, 프린트설정확인 returns at once, so control events raised meanwhile leave SessionState,
    ''' the database and the settings file untouched.
    ''' </summary>
    Dim SkipPrintSetup As Boolean
    ''' <summary>
    ''' Concatenated into the MQTT filter text in POS_접수_전표삭제처리하기; it is not assigned in this file.
    ''' </summary>
    Dim ReceiptNumber As Long


    ''' <summary>
    ''' Works in a fixed order: the receipt part (flag, panel, port, database), then the kitchen
    ''' part, then both display names, then the file write, which always records the values just
    ''' set.
    ''' </summary>
    Public Sub 프린트설정확인()

        If SkipPrintSetup = True Then Exit Sub

        ' With the credit radio checked, receipt printing turns on only if the port text is not
        ' blank; "   " trims to "" and sets the flag to 0 with no update.
        If Me.GetCreditRadioButton().Checked = True Then
            Me.GetDetailPanel2().Visible = True

            SessionState.Str_RCPTPrinter = Me.GetProductComboBox2().Text
            If SessionState.Str_RCPTPrinter.Trim = "" Then
                SessionState.Use_POS_RCPTprinter = 0
            Else
                SessionState.Use_POS_RCPTprinter = 1
                SessionState.queryText = ""
                SessionState.queryText = "update Table_main set "
                ' Single quotes are doubled for the SQL literal, so a value O'Neil is written as
                ' O''Neil.
                SessionState.queryText = SessionState.queryText & " P_Data = '" & Replace(SessionState.Str_RCPTPrinter, "'", "''") & "' "
                SessionState.queryText = SessionState.queryText & " Where p_subumu = '" & Replace(SessionState.Title, "'", "''") & "' and p_main='something' and p_name = '" & Replace(SessionState.strCallType, "'", "''") & "' "


                ' Both branches of this check are empty, so the method goes on to the file write
                ' whatever the update returns.
                If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then

                End If
            End If
        Else
            ' Even with receipt printing off, the current port text is still saved to SessionState
            ' and Table_main.
            SessionState.Use_POS_RCPTprinter = 0
            Me.GetDetailPanel2().Visible = False
            SessionState.Str_RCPTPrinter = Me.GetProductComboBox2().Text
            SessionState.queryText = ""
            SessionState.queryText = "update Table_main set "
            SessionState.queryText = SessionState.queryText & " P_DaTa = '" & Replace(SessionState.Str_RCPTPrinter, "'", "''") & "' "
            SessionState.queryText = SessionState.queryText & " Where p_subumu = '" & Replace(SessionState.Title, "'", "''") & "' and p_main='something' and p_name = '" & Replace(SessionState.strCallType, "'", "''") & "' "

            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then

            End If
        End If

        '--------------------------------------------------------------------------------------
        If GetFirstRadioButton().Checked = True Then
            ' Only the flag and panel depend on the radio; the kitchen port is taken in both
            ' branches, with no blank check and no database update.
            SessionState.Use_POS_KITCHprinter = 1
            Me.GetSummaryPanel().Visible = True
            SessionState.Str_KICHPrinter = Me.GetRegionComboBox().Text
        Else
            SessionState.Use_POS_KITCHprinter = 0
            Me.GetSummaryPanel().Visible = False
            SessionState.Str_KICHPrinter = Me.GetRegionComboBox().Text
        End If

        ' These names are what 프린트테스트20160818_USB passes to PrinterStart for printer 1 and 2.
        SessionState.Str_RCPTPrinterName = GetPaymentComboBox().Text
        SessionState.Str_KICHPrinterName = GetCategoryComboBox().Text
        '---------------------------------------------------------------------------------------

        FileOpen(1, My.Application.Info.DirectoryPath & "\Default_RCPT_KICH_Print.Txt", OpenMode.Output)   '열기

        '---------------------------------------------------------------------------------------
        Write(1, SessionState.Use_POS_RCPTprinter)
        ' The file, opened with OpenMode.Output so earlier contents are replaced, holds flag, port
        ' and name for the receipt printer, then the same three for the kitchen printer; a reader
        ' must use this order.
        Write(1, SessionState.Str_RCPTPrinter)
        Write(1, SessionState.Str_RCPTPrinterName)
        Write(1, SessionState.Use_POS_KITCHprinter)
        Write(1, SessionState.Str_KICHPrinter)
        Write(1, SessionState.Str_KICHPrinterName)
        ' Releases file number 1, which the next call opens again.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' This and the three handlers below do nothing but rerun 프린트설정확인.
    ''' </summary>
    Private Sub OnPrintSettingsChanged(sender As Object, e As EventArgs) Handles CreditRadioButton.CheckedChanged
        Call 프린트설정확인()
    End Sub

    Private Sub OnPrintSettingsSaved(sender As Object, e As EventArgs) Handles PaymentComboBox.SelectedIndexChanged
        Call 프린트설정확인()
    End Sub

    Private Sub OnPrintSettingsRefreshed(sender As Object, e As EventArgs) Handles FirstRadioButton.CheckedChanged
        Call 프린트설정확인()
    End Sub

    Private Sub OnPrintSettingsReset(sender As Object, e As EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        Call 프린트설정확인()
    End Sub

    ''' <summary>
    ''' Goes on only when SessionState.지출증빙데이타가열려있나 is 1; any other value shows an error box and
    ''' returns before the dialog.
    ''' </summary>
    Private Sub OnDeliveryExpenseButtonClick(sender As Object, e As EventArgs) Handles PrintButton8.Click
        '   //배달료 지출증빙이 되어있는지  확인후 배달종료를 해야한다.
        If SessionState.지출증빙데이타가열려있나 = 1 Then
            GetPrintButton8().Enabled = True
        Else
            MsgBox("지출증빙데이타가 종료되어있어서 접수/배달취소처리 할수 없습니다.", MsgBoxStyle.Critical, "현재 사무실에서 지출증빙데이타 열려있는 PC가 존재합니다.")
            Exit Sub
        End If

        ' Copies the current call type into strLastCallType before the modal dialog runs.
        SessionState.strLastCallType = SessionState.strCallType

        ' ShowDialog blocks until the dialog is dismissed, so the mode reset and tab switch below
        ' run only afterward.
        Frm_배달료지출증빙.ShowDialog()

        Frm_배달료지출증빙.Close()
        _businessMode = 0
        해당선택업무방식에따른버턴변경_2017(_businessMode)

        ' Both the index and the tab are set to the first page of MainTabs.
        MainTabs.SelectedIndex = 0
        MainTabs.SelectedTab = MainTabs.TabPages.Item(0)
    End Sub


    ''' <summary>
    ''' Marks the rows of the slip in DeletedSlipId as deleted, clears DeletedSlipId, reloads the
    ''' receipt list, then sends a status update through MqttSessionManager.
    ''' </summary>
    Sub POS_접수_전표삭제처리하기()

        ''-----------------------------------------------------------------------
        ''접수된주문지를 다시불러와서 뿌린다.
        Dim str_msg As String = ""

        str_msg = "Update Table_Juwonjanggui_sub set "
        str_msg = str_msg & "main_key = 'deleted'  "
        str_msg = str_msg & " where strWorkJeonpyo_num = '" & DeletedSlipId & "'"

        If SqlConnections.DbConnection1.ExecuteSQL(str_msg) <> -1 Then

        End If

        ' Cleared after the update, so a later call without a new slip number updates rows whose
        ' slip number is '0'.
        Me.DeletedSlipId = 0

        Call 전표_접수내역다시보기_20170720()

        Dim wqstr_cymd_JUWON_DATETIME As String
        ' Built from ReceiptNumber and passed as the first argument of PublishMessage, with the
        ' UPDATE text as the second.
        wqstr_cymd_JUWON_DATETIME = "WHERE str_jwGUBUN ='6' AND str_jwDRIVER_id='" & ReceiptNumber

        Dim wquery As String

        Dim Ncount1 As Integer
        ' Checks the connection up to six times, one second apart (0 to 5), about six seconds at
        ' most; the publish below runs whether or not it connected.
        For Ncount1 = 0 To 5
            If MqttSessionManager.IsClientConnected() = True Then
                Exit For
            End If
            Threading.Thread.Sleep(1000)
        Next

        Dim strNowDatetime As String
        ' The timestamp comes from the database through GetSqlDateTime2 and fills sms_send_time.
        strNowDatetime = SqlConnections.DbConnection1.GetSqlDateTime2()

        ' Sets int_status to SessionState.nStep3_완료전표출력.
        wquery = "UPDATE Table_com_vcs_index SET  int_status = '" & SessionState.nStep3_완료전표출력 & "', sms_send_time ='" & strNowDatetime & "'"


        Call MqttSessionManager.PublishMessage(wqstr_cymd_JUWON_DATETIME, wquery)

        Exit Sub
    End Sub

    ''' <summary>
    ''' Tests printer 1: only the exact text "USB 프린트" in the port combo takes the USB path; any
    ''' other text goes to the COM routine.
    ''' </summary>
    Private Sub OnPrinterOneSelected(sender As Object, e As EventArgs) Handles PrintButton.Click

        If GetProductComboBox2().Text = "USB 프린트" Then
            프린트테스트20160818_USB(1)
        Else
            프린트테스트20160818_COM(1)
        End If
    End Sub
    ''' <summary>
    ''' Same choice for printer 2, using the region combo and passing 2.
    ''' </summary>
    Private Sub OnPrinterTwoSelected(sender As Object, e As EventArgs) Handles CloseButton4.Click

        If GetRegionComboBox().Text = "USB 프린트" Then
            프린트테스트20160818_USB(2)
        Else
            프린트테스트20160818_COM(2)

        End If
    End Sub

    ''' <summary>
    ''' The number picks the combo pair, 1 for payment and product, 2 for category and region; any
    ''' other value exits before printing. The slip holds the port and name lines, one start line
    ''' and three end lines, then PrinterEnd.
    ''' </summary>
    Public Sub 프린트테스트20160818_USB(I_테스트1번호 As Integer)
        ' Any error, from PrinterStart or a PrinterPrint call, moves on to the next statement, so
        ' the sequence keeps going and PrinterEnd is still reached.
        On Error Resume Next
        Dim NL_Ret As Long
        Dim NI_Port As Long
        Dim nwrite As Long = 0
        Dim nlngrtn As Long = 0

        Dim cpData() As Byte
        Dim bCancel As Boolean
        Dim strWritten As String
        Dim NCopys As Integer

        Dim MStr As String
        Dim MStr_rfce As String
        Dim MStr_sndr As String
        Dim NPrt_A_Count As Long
        Dim nwrite2 As Long
        Dim lngrtn As Long = 0

        Dim strNow As String
        ' Taken once, so the start line and all three end lines show the same time.
        strNow = Format(Now, "yy-MM-dd HH:mm:ss")


        Select Case I_테스트1번호
            Case 1

                ' The printer is opened by the name in the payment combo, while the product combo
                ' text is only printed.
                clsUsbPrinterRaw.PrinterStart(Trim(GetPaymentComboBox().Text))
                MStr_sndr = GetProductComboBox2().Text
                MStr_rfce = GetPaymentComboBox().Text
            Case 2

                clsUsbPrinterRaw.PrinterStart(Trim(GetCategoryComboBox().Text))
                MStr_sndr = GetRegionComboBox().Text
                MStr_rfce = GetCategoryComboBox().Text
            Case Else
                Exit Sub
        End Select
        nwrite = 0
        strWritten = ""
        MStr = ""
        ' Encoding.Default is the system's ANSI code page; PrinterPrint is given the strings
        ' themselves.
        Dim strEUCkr As System.Text.Encoding = System.Text.Encoding.Default

        cpData = strEUCkr.GetBytes(MStr)
        NCopys = strEUCkr.GetByteCount(MStr)
        ' Each control sequence is built with Chr and sent as its own PrinterPrint call, in the
        ' order shown.
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(64)))


        MStr = Chr(27) & "@"


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(80)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(74) & Chr(24)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(87) & Chr(0) & Chr(0)))


        ' The port text, then the printer name, each on its own line.
        clsUsbPrinterRaw.PrinterPrint(MStr_sndr & vbCrLf)

        clsUsbPrinterRaw.PrinterPrint(MStr_rfce & vbCrLf)


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(3)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(74) & Chr(24)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(87)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        ' The start line sits between two identical Chr(27) & Chr(69) sends, as each end line
        ' below does.
        MStr = "    콜시작 :" & strNow
        cpData = strEUCkr.GetBytes(MStr)
        NCopys = strEUCkr.GetByteCount(MStr)
        clsUsbPrinterRaw.PrinterPrint(MStr & vbCrLf)


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(125)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(7)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(99) & Chr(53)))


        '----------------------------------------------
        '----------------------------------------------

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(3)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(87)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        ' This end block is repeated three times; the second and third swap the order of the two
        ' sequences after the text line.
        MStr = "    콜종료 :" & strNow
        cpData = strEUCkr.GetBytes(MStr)
        NCopys = strEUCkr.GetByteCount(MStr)
        clsUsbPrinterRaw.PrinterPrint(MStr & vbCrLf)


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(125)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(7)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(99) & Chr(53)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(3)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(87)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        MStr = "    콜종료 :" & strNow
        cpData = strEUCkr.GetBytes(MStr)
        NCopys = strEUCkr.GetByteCount(MStr)
        clsUsbPrinterRaw.PrinterPrint(MStr & vbCrLf)


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(7)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(125)))
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(99) & Chr(53)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(3)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(46)))
        clsUsbPrinterRaw.PrinterPrint((Chr(28) & Chr(87)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        MStr = "    콜종료 :" & strNow
        cpData = strEUCkr.GetBytes(MStr)
        NCopys = strEUCkr.GetByteCount(MStr)
        clsUsbPrinterRaw.PrinterPrint(MStr & vbCrLf)


        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(69)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(7)))

        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(125)))
        ' The last sequence differs from the block endings (Chr(14) in place of Chr(7)) before the
        ' job is closed.
        clsUsbPrinterRaw.PrinterPrint((Chr(27) & Chr(100) & Chr(14)))

        ' Ends the job opened by PrinterStart in the Select Case; only 1 or 2 get this far.
        clsUsbPrinterRaw.PrinterEnd()


    End Sub


End Class
End Namespace
