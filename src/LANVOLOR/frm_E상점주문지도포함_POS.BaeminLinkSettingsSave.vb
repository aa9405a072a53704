' Copies the settings panel's checkboxes and radio buttons into Monitoring.SessionState flags and
' applies them. The Baemin direct-link routine either starts MapTimer, whose tick launches
' PrintWorker, or switches the link off and reinitialises the Baemin connection. Saving runs that
' routine when the link is off or not yet applied, then updates startup registration, shows or
' closes the widget, and may end the process.
Imports System.Data.SqlClient
Imports System.Math

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim _exitAfterSave As Boolean

    Dim _baeminDirectLinked As Boolean
    ''' <summary>
    ''' Set after the Baemin routine has run once, so a later save with the link still on does not
    ''' restart MapTimer.
    ''' </summary>
    Dim _baeminSettingApplied As Boolean

    Sub 배민직접연동_설정()

        If GetCheckBox2().Checked = True Then
            Monitoring.SessionState.gPosBaeFlag = 1
            _baeminDirectLinked = True

            ' Defers the background start to the timer tick instead of running it here.
            MapTimer.Start()
        Else
            GetSearchButton5().BackColor = Color.WhiteSmoke
            GetLabel7().Text = "배민 연동 사용안함"
            Monitoring.SessionState.gPosBaeFlag = 0
            Monitoring.SessionState.gBaeConfStatus = False
            Monitoring.SessionState.ConnectionManager.ConfigBaeMinConnectUseFlag(False)

            Monitoring.SessionState.ConnectionManager.InitBaeminOnly()
        End If

        _baeminSettingApplied = True

    End Sub

    Private Sub OnMapTimerTick(sender As System.Object, e As System.EventArgs) Handles mapTimer.Tick

        ' Stopping first makes the tick fire only once, because RunWorkerAsync throws if
        ' PrintWorker is already busy.
        MapTimer.Stop()
        PrintWorker.RunWorkerAsync()


    End Sub

    Sub 환경설정_내용저장하기_20240803()

        ' Any failing step is skipped and the remaining settings are still applied.
        On Error Resume Next

        If AutoRefreshCheckBox.Checked = True Then
            Monitoring.SessionState.AutoMsgPrint = 1
        Else
            Monitoring.SessionState.AutoMsgPrint = 0
        End If


        ' Val reads leading digits, and empty or non-numeric text gives 0. For example, "15" gives
        ' 15 and "12abc" gives 12.
        Monitoring.SessionState.SelectedDelayMinutes = CInt(Val("" & QuantityInput2.TextNoComma))


        If GetCheckBox1().Checked = True Then
            Monitoring.SessionState.AutoLemondFormPrint = 1
        Else
            Monitoring.SessionState.AutoLemondFormPrint = 0
        End If

        ' The stored value is the inverse of the checkbox: checked stores 0.
        If GetOptionCheckBox().Checked = True Then
            Monitoring.SessionState.ScreenZoom = 0
        Else
            Monitoring.SessionState.ScreenZoom = 1
        End If

        If GetCheckBoxOne().Checked = True Then
            Monitoring.SessionState.ColorStatus = 1
        Else
            Monitoring.SessionState.ColorStatus = 0
        End If

        If MapIncludeCheckBox.Checked = True Then
            Monitoring.SessionState.MapIncludeUse = 1
        Else
            Monitoring.SessionState.MapIncludeUse = 0
        End If


        POS_사용동의_여부설정_20170912()

        If Monitoring.SessionState.GB_LicensePos7Use = 1 Then Monitoring.SessionState.ConnectionManager.InitSerialOnly()

        If GetCheckBox2().Checked = True Then
            Monitoring.SessionState.gPosBaeFlag = 1

            If _baeminSettingApplied = False Then 배민직접연동_설정()
        Else
            ' Turning the link off always reruns the routine, which resets the label, the flags
            ' and the connection.
            Monitoring.SessionState.gPosBaeFlag = 0

            배민직접연동_설정()

        End If

        Dim nFlag As Integer
        ' Keeps the old value so the startup entry changes only on a flip. 0 to 1 adds it, 1 to 0
        ' removes it, and an unchanged value does nothing.
        nFlag = Monitoring.SessionState.MsgPrintUse

        If GetAmountRadio().Checked = True Then
            Monitoring.SessionState.MsgPrintUse = 1
        Else
            Monitoring.SessionState.MsgPrintUse = 0
        End If

        If GetDineInRadio().Checked = True Then
            Monitoring.SessionState.DineInUse = 1
        Else
            Monitoring.SessionState.DineInUse = 0
        End If

        환경설정_컴퓨터본체_저장하기()

        P설정_소리_판넬_초기화_2017(0)
        환경설정_추가_환경설정_상태보기_20160714()

        If Not nFlag = Monitoring.SessionState.MsgPrintUse Then
            If Monitoring.SessionState.MsgPrintUse = 1 Then
                ServiceHost.StartupRegistry.AddToStartup()
            Else
                ServiceHost.StartupRegistry.RemoveFromStartup()
            End If
        End If

        ' A value of 0 reloads the buttons and shows the widget, and any other value closes it.
        If Monitoring.SessionState.POSScreenStatus = 0 Then
            POS_버턴읽어오기_20170621()
            frmWidget.Show()
        Else
            frmWidget.Close()
        End If

        If _exitAfterSave = True Then
            ' Set before End, which stops the process at once without the usual form closing
            ' events.
            _appExiting = True
            ApplicationExit.ValueConverter.fbs_Release_Remove()
            End
        End If

    End Sub

    Private Sub HandleNoOp(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Label101_Click(sender As System.Object, e As System.EventArgs)

        Frm_E_관리자정보.ShowDialog()

    End Sub

    Private Sub HandleUnusedEvent2(sender As System.Object, e As System.EventArgs)


    End Sub

End Class
End Namespace
