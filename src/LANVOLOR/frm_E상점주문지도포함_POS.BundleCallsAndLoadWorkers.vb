' Runs the bundled-call order flow and the form's background loading. POS_주문전표_묶음콜처리하기 wraps
' POS_접수_묶음콜_접수하기_20230512, which resets selection state, sets the bundle-call flags and runs the
' shared order-edit routine. The wrapper then reads IsModified to decide between an error box and
' 주문버턴_누른상태로_만들기. loadWorker's DoWork refreshes the date and settings, then posts progress codes;
' its handler fills the address grid (code 1) and copies the call list into GetOrderGrid2 (code 2)
' on the UI thread. saveWorker's DoWork loads favorites, drivers and address search data and
' appends timing marks to LoadTimeLog.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private CustomerTable As DataTable
    Private CustomerAdapter As SqlClient.SqlDataAdapter
    Private _favoriteAddressCount As Integer
    Private _callListCount As Integer
    Private Mode As Integer
    Private _isGridLoaded As Boolean
    Private IsAddressEditing As Boolean
    Private _pendingAmount As Long
    ''' <summary>
    ''' Shared across every instance of the form, so it holds whichever grid the most recent
    ''' progress code 1 assigned.
    ''' </summary>
    Public Shared dbg_주소직접검색2019_2020 As DataGridView
    Private _isUpdatingOrder As Boolean
    Private _centerAgencyTable As DataTable
    Private _centerAgencyAdapter As SqlClient.SqlDataAdapter
    Private _isReceiving As Boolean
    ''' <summary>
    ''' Indexed directly by call number in 묶음콜_내용표시하기, so a number outside the array bounds throws.
    ''' </summary>
    Private _callFlags() As Boolean
    Private _dailyCallCount2 As Long
    Private _addressTable As DataTable
    Private _addressAdapter As SqlClient.SqlDataAdapter
    Private IsEditMode As Boolean
    Private IsLoaded As Boolean
    Private SavedTotal As Long
    Private IsReservationInProgress As Boolean
    Private IsModified As Boolean

    Sub 묶음콜_내용표시하기_20170501(ByVal I_NO As Integer)
        Dim Value_number As String = ""

        ' I_NO must be a valid index into _callFlags.
        If _callFlags(I_NO) = True Then
            Value_number = StringTable.GetString(460596)
        Else
            Value_number = ""
        End If

        ' Pumps pending window messages so the UI repaints before control returns to the caller.
        Application.DoEvents()
    End Sub


    Sub 묶음콜_항목_내역_해당번호_보기(ByVal I_no As Integer, ByVal B_보이기 As Boolean)

    End Sub


    Private Sub OnHidePanelClick(sender As Object, e As EventArgs)
        GetBottomPanel().Visible = False
    End Sub

    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Sub POS_주문전표_묶음콜처리하기()

        ' Raised for the whole bundle receive and lowered on both exit paths below, so other code
        ' can tell a reservation is running.
        IsReservationInProgress = True


        ' Cleared before the receive so that only a change made during this call counts as
        ' success.
        IsModified = False


        ' Checked before the receive starts, so the receive path sees bundle mode as on.
        GetBundleCallCheckBox().Checked = True

        POS_접수_묶음콜_접수하기_20230512()



        ' Success is judged only through IsModified; if the receive left it False, the flag is
        ' lowered and the order button is not pressed.
        If IsModified = False Then
            IsReservationInProgress = False

            MsgBox(StringTable.GetString(460606), MsgBoxStyle.Critical)

            Exit Sub
        End If



        Dim wno As String = StringTable.GetString(460720)

        주문버턴_누른상태로_만들기(wno)


        IsReservationInProgress = False

    End Sub


    Sub POS_접수_묶음콜_접수하기_20230512()

        ' Selection variables are reset first so that no choice from an earlier order leaks into
        ' the bundle.
        POS_선택변수_초기화_202004020_1()


        _isReceiving = True

        IsEditMode = True
        ' Mode 1 marks this receive as a bundle call.
        Mode = 1 '묶음콜 콜번호
        IsLoaded = True
        ' Running total starts at zero for each new bundle.
        SavedTotal = 0


        mapPanel4.Visible = False


        IsAddressEditing = True '묶음콜 첫번째 콜인가?
        _pendingAmount = 0 '묶음콜 첫번째 콜 번호

        ' Resets the shared first-bundle-call number together with the local _pendingAmount.
        Monitoring.SessionState.FirstBundleCallNumber = 0

        Dim 현재상황 As String = ""

        Dim 콜선택 As String = ""

        Monitoring.SessionState.RepeatRing = True


        ' Held True only while the shared order-edit routine runs, so that routine can tell it is
        ' serving a bundle receive.
        _isUpdatingOrder = True '묶음콜 접수 중 
        주문전표_수정하기_통합_20160630_XXX()

        _isUpdatingOrder = False

        Application.DoEvents()

        ' Cleared last, after DoEvents, so input queued during the receive is not treated as
        ' pending.
        HasPendingInput = False

    End Sub

    Sub 센터지사_대리점읽기_REC_20230515()

        Dim sql As String = StringTable.GetString(460740)

        ' Two query shapes: with a non-blank Description it filters by AgencyId and Description,
        ' otherwise by AgencyId alone.
        If Monitoring.SessionState.Description.Trim <> "" Then
            ' Single quotes in Description are doubled so the value stays inside a SQL string
            ' literal; AgencyId is appended as is.
            sql = sql & StringTable.GetString(460792) & Monitoring.SessionState.AgencyId & StringTable.GetString(460822) & Replace(Monitoring.SessionState.Description, "'", "''") & StringTable.GetString(460852)
        Else

            sql = sql & StringTable.GetString(460888) & Monitoring.SessionState.AgencyId & StringTable.GetString(460918)

        End If

        sql = sql & StringTable.GetString(460928) &
                    StringTable.GetString(460950)

        sql = sql & StringTable.GetString(461008)

        ' Title is quote-doubled the same way before being placed in the query.
        sql = sql & StringTable.GetString(461048) &
              StringTable.GetString(461104) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(461150) &
              StringTable.GetString(461160) &
              StringTable.GetString(461202) &
              StringTable.GetString(461222) &
              StringTable.GetString(461250) &
                   StringTable.GetString(461278) & Monitoring.SessionState.AgencyId & StringTable.GetString(461386) &
                      StringTable.GetString(461394) &
                      StringTable.GetString(461420)


        ' If the query fails, the method returns and orderGrid2 keeps whatever source it had.
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(sql, _centerAgencyAdapter, _centerAgencyTable) = False Then Exit Sub

        ' The grid binds to the same table the adapter filled, so the adapter can be reused
        ' against it.
        orderGrid2.DataSource = _centerAgencyTable


    End Sub

    Sub 콜수_읽어오기_PUSH_36보내기()

        ' Str gives a leading space for non-negative numbers, so Trim keeps it out of the topic.
        Dim send_all As String = StringTable.GetString(461452) & Str(_dailyCallCount2).Trim

        ' Waits for the MQTT session: up to 11 checks with a 1-second sleep after each failed one,
        ' so about 11 seconds at most, blocking the calling thread.
        For i As Integer = 0 To 10
            If MqttClientService.MqttSessionManager.IsClientConnected() = True Then Exit For
            System.Threading.Thread.Sleep(1000)
        Next

        Dim value As String = ""

        ' Implicit Long-to-string conversion here adds no leading space, unlike Str above.
        value = StringTable.GetString(461474) & _dailyCallCount2 & StringTable.GetString(461500) &
                Format(Now, StringTable.GetString(461514)) & StringTable.GetString(461556) & Monitoring.SessionState.ManagementNumber

        ' Publishes whether or not the wait loop saw a connection.
        MqttClientService.MqttSessionManager.PublishMessage(send_all, value)

    End Sub

    Private Sub OnBackgroundWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles loadWorker.DoWork
        ' Updated before anything else so the date-based steps below use the current day.
        DateChecker.UpdateToday()


        ' The monthly and same-day call count steps run only when ServerMode is 4.
        If Monitoring.SessionState.ServerMode = 4 Then
            이달_전일까지_누적콜수_계산하기()
            당일_콜수_검사하기()
        End If

        ' Strings and settings load before any progress is reported, so the UI-side handlers run
        ' after both are in place.
        DataAccess.SettingsLoader.ImportStringsFromFile()

        DataAccess.SettingsLoader.LoadSettings()

        ' Codes are posted in the order 4, 3, 1, 2; the handler has no branch for 3 and an empty
        ' one for 4, so only 1 and 2 do work, on the UI thread.
        loadWorker.ReportProgress(4)

        loadWorker.ReportProgress(3)

        loadWorker.ReportProgress(1)


        loadWorker.ReportProgress(2)

    End Sub

    Private Sub OnBackgroundProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles loadWorker.ProgressChanged

        Select Case e.ProgressPercentage

            Case 0
            Case 1
                Dim sql_지역명지사 As String = ""
                ' Publishes this form's grid through the shared field before it is filled.
                dbg_주소직접검색2019_2020 = GetDataGridView1()

                sql_지역명지사 = StringTable.GetString(461568) _
                       & StringTable.GetString(461698) _
                        & StringTable.GetString(461768) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(461818) _
                       & StringTable.GetString(461864)

                ' On failure the handler returns and the grid stays unbound.
                If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(sql_지역명지사, _addressAdapter, _addressTable) = False Then Exit Sub

                GetDataGridView1().DataSource = _addressTable

            Case 2
                ' Guard makes code 2 load the list only once; the flag is set only after a
                ' successful load.
                If _isGridLoaded = True Then Exit Sub '자동콜이 중지 중이면..

                ' Date part taken from the first ten characters of the server time string.
                Dim 이달의가장빠른날 As String = ValueConverter.GetServerNow().Substring(0, 10)

                Dim 첫날 As String

                ' Before 08:00 local time, the window starts on the day before the server date;
                ' from 08:00 on it starts on the server date itself. In both cases it ends on the
                ' following day.
                If Hour(Now) >= 0 And Hour(Now) <= 7 Then
                    첫날 = DateAdd(StringTable.GetString(461912), -1, 이달의가장빠른날) & StringTable.GetString(461918)
                Else
                    첫날 = 이달의가장빠른날 & StringTable.GetString(461940)
                End If

                Dim 다음날 As String = DateAdd(StringTable.GetString(461962), 1, 이달의가장빠른날) & StringTable.GetString(461968)

                _callListCount = 0

                Dim sql As String = StringTable.GetString(461990) _
                   & StringTable.GetString(462044) _
                   & StringTable.GetString(462060) _
                   & StringTable.GetString(462132) _
                   & StringTable.GetString(462206) _
                   & StringTable.GetString(462270) _
                   & StringTable.GetString(462334) _
                   & StringTable.GetString(462406) _
                   & StringTable.GetString(462478) _
                   & StringTable.GetString(462542) _
                   & StringTable.GetString(462610) _
                   & StringTable.GetString(462692) _
                    & StringTable.GetString(462774) & Replace(Monitoring.SessionState.BranchCode, "'", "''") & StringTable.GetString(462810) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(462844)


                ' Appends the window bounds computed above to the query.
                sql = sql & StringTable.GetString(462860) & 첫날 & StringTable.GetString(462898) & 다음날 & StringTable.GetString(462932)


                sql = sql & StringTable.GetString(462944)

                ' A failed load shows a message and leaves _isGridLoaded False, so a later code 2
                ' tries again.
                If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(sql, CustomerAdapter, CustomerTable) = False Then
                    MessageBox.Show(StringTable.GetString(462992))
                    Exit Sub
                End If

                GetItemGrid2().DataSource = CustomerTable
                _isGridLoaded = True '자동콜이 중지 중이면..

                If GetItemGrid2().RowCount > 0 Then
                    ' The order grid is sized to match the bound item grid and then filled cell by
                    ' cell rather than bound.
                    GetOrderGrid2().RowCount = GetItemGrid2().RowCount

                    Dim irow As Integer

                    For irow = 0 To GetItemGrid2().RowCount - 1
                        ' First cell holds a 1-based row number.
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463048)).Value = irow + 1
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463070)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463092)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463100)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463122)).Value

                        Dim get_CID As String = ""

                        ' CidMode 1 reads one pair of columns and any other mode reads another
                        ' pair. In each pair the second column is used only when the first is
                        ' empty.
                        If Monitoring.SessionState.CidMode = 1 Then
                            get_CID = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463136)).Value.ToString

                            If get_CID = "" Then
                                get_CID = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463146)).Value.ToString
                            End If
                        Else
                            get_CID = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463156)).Value.ToString

                            If get_CID = "" Then
                                get_CID = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463166)).Value.ToString
                            End If
                        End If

                        ' Joins a value from the item row with the chosen CID, separated by a
                        ' fixed string.
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463176)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463200)).Value & StringTable.GetString(463216) & get_CID

                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463224)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463254)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463270)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463294)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463304)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463328)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463338)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463360)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463374)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463396)).Value '배차소요시간
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463410)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463436)).Value '접수원메모

                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463454)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463478)).Value
                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463506)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463530)).Value '접수메모

                        GetOrderGrid2().Rows(irow).Cells(StringTable.GetString(463540)).Value = GetItemGrid2().Rows(irow).Cells(StringTable.GetString(463566)).Value
                    Next


                    ' A display format is applied to one column once all rows are filled.
                    GetOrderGrid2().Columns(StringTable.GetString(463578)).DefaultCellStyle.Format = StringTable.GetString(463600)

                End If

            Case 4


        End Select


    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so the loaders it calls execute off the UI thread.
    ''' </summary>
    Private Sub OnStartupWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles saveWorker.DoWork

        Monitoring.SessionState.LoadTimeLog = Monitoring.SessionState.LoadTimeLog & StringTable.GetString(463620) & Format(Now(), StringTable.GetString(463642))

        ' Reset before the favorites loader runs so its count starts from zero.
        _favoriteAddressCount = 0

        전체가나다_주소즐겨찾기_읽어오기()

        담당기사읽어오기()

        ' Timestamps are appended around each load step, so LoadTimeLog records how long each step
        ' took.
        Monitoring.SessionState.LoadTimeLog = Monitoring.SessionState.LoadTimeLog & StringTable.GetString(463664) & Format(Now(), StringTable.GetString(463686))

        Monitoring.SessionState.LoadTimeLog = Monitoring.SessionState.LoadTimeLog & StringTable.GetString(463708) & Format(Now(), StringTable.GetString(463734))

        주소직접검색_2019_읽어오기()


        Monitoring.SessionState.LoadTimeLog = Monitoring.SessionState.LoadTimeLog & StringTable.GetString(463756) & Format(Now(), StringTable.GetString(463782))


        ' The push is sent only when Weight is positive.
        If Monitoring.SessionState.Weight > 0 Then
            잔여콜상황_요구_PUSH_20230524()
        End If

        Dim sql As String


        sql = StringTable.GetString(463804)


        ' Title is quote-doubled before being placed in the query.
        sql = sql & StringTable.GetString(463876) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.GetString(463908)

        ' The single value the query returns becomes SessionState.CallManager.
        Monitoring.SessionState.CallManager = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(sql)


    End Sub
End Class
End Namespace
