' Event handlers for the order form. One builds hover tooltips for the call list grid from named
' cells in the hovered row, with lines joined by CR LF. Another walks the summary grid row by row
' to compute and submit store distances, and another shows one call's details in a message box.
' 콜수_보기 resets the SessionState counters, fills them from one query, sets CallCountLoaded only
' after a successful read, and then copies one counter pair into PeriodCount and PeriodTotal
' according to CallCountPeriod.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports DataAccess
Imports DataAccess.Connections
Imports Media
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Call number read by ShowCallDetail_Click when not in POS mode; that handler resets it to 0,
    ''' so a value stored here serves one click only.
    ''' </summary>
    Dim glOrderCallNumber As Long

    ''' <summary>
    ''' Runs on CellMouseEnter, so the tooltip text is set on the entered cell before the grid shows
    ''' it.
    ''' </summary>
    Private Sub CallListGrid_CellToolTip(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CallListGrid.CellMouseEnter
        ' A failing cell lookup, such as a header row with RowIndex -1 or a Nothing value whose
        ' ToString throws, skips that statement instead of raising.
        On Error Resume Next

        ' While _isReceiving is True, tooltips are not rebuilt.
        If _isReceiving = True Then Exit Sub

        ' The column decides the tooltip: 2 shows departure details, 0 shows order call counts,
        ' and 5 or 6 show the dispatch time; other columns keep their existing tooltip.
        Select Case e.ColumnIndex
            Case 2

                Dim strAAA As String = ""
                Dim strBBB As String = ""

                strAAA = CallListGrid.Rows(e.RowIndex).Cells("출발영문약칭").Value.ToString
                strBBB = CallListGrid.Rows(e.RowIndex).Cells("출발지번호").Value.ToString

                ' Prefixing "0" makes an empty phone cell parse as 0, and "0000" pads to four
                ' digits, so "37" shows as "0037" and an empty cell as "0000".
                CallListGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "출발지 : " & strAAA & Chr(13) & Chr(10) & _
                                                                         "출발지번호 : " & Format(Val("0" & CallListGrid.Rows(e.RowIndex).Cells("출발지전화번호").Value.ToString), "0000") & Chr(13) & Chr(10) & _
                                                                         "-----------------------------" & Chr(13) & Chr(10) & _
                                                                         "출발상세지번 : " & strBBB

            Case 0
                Dim strAAA As String = ""
                Dim strBBB As String = ""
                Dim dbl주문콜수 As Double
                Dim dbl실배차콜수 As Double
                Dim strtitle As String

                strAAA = CallListGrid.Rows(e.RowIndex).Cells("주문영문약칭").Value.ToString
                strBBB = CallListGrid.Rows(e.RowIndex).Cells("주문지번호").Value.ToString
                ' Val returns 0 for empty or non-numeric text, so a row without counts falls to
                ' the branch that shows no counts.
                dbl주문콜수 = Val(CallListGrid.Rows(e.RowIndex).Cells("주문콜수").Value.ToString)
                dbl실배차콜수 = Val(CallListGrid.Rows(e.RowIndex).Cells("배차콜수").Value.ToString)
                ' strtitle stays empty and is appended to every tooltip variant below.
                strtitle = ""

                ' Example: 주문콜수 3 and 배차콜수 3 give a single "콜수 : 3" line; 5 and 2 give three count
                ' lines, with the difference shown as 3.
                If dbl주문콜수 > 0 Then
                    If dbl주문콜수 = dbl실배차콜수 Then
                        CallListGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "콜수 : " & Format(dbl주문콜수, "0") & Chr(13) & Chr(10) & _
                                                                                                 "주문지 : " & strAAA & Chr(13) & Chr(10) & _
                                                                                                 "주문지번호 : " & strBBB & strtitle
                    Else
                        CallListGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "주문콜수 : " & Format(dbl주문콜수, "0") & Chr(13) & Chr(10) & _
                                                                                       "배차콜수 : " & Format(dbl실배차콜수, "0") & Chr(13) & Chr(10) & _
                                                                                       "미배차 : " & Format(dbl주문콜수 - dbl실배차콜수, "0") & Chr(13) & Chr(10) & _
                                                                                       "주문지 : " & strAAA & Chr(13) & Chr(10) & _
                                                                                       "주문지번호 : " & strBBB & strtitle
                    End If
                Else
                    CallListGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "주문지 : " & strAAA & Chr(13) & Chr(10) & _
                                                                                     "주문지번호 : " & strBBB & strtitle
                End If
            Case 5, 6
                Dim strAAA As String = ""
                ' This compares the cell's text, not a date, with "1900-01-01", so only text that
                ' sorts after that string gets a tooltip; a DBNull value's text is empty and sorts
                ' before it.
                If CallListGrid.Rows(e.RowIndex).Cells("AcceptReserveTime").Value.ToString > "1900-01-01" Then
                    If IsDBNull(CallListGrid.Rows(e.RowIndex).Cells("AcceptReserveTime").Value) Then
                    Else
                        ' For example, a value of 14:05 on the fifth of a month shows as
                        ' "yyyy-MM-dd 14:05".
                        strAAA = "배차시간 : " & Format(CallListGrid.Rows(e.RowIndex).Cells("AcceptReserveTime").Value, "yyyy-MM-dd HH:mm")
                        CallListGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = strAAA
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Moves the panel up one pixel per click and shows the new Top in the button text, e.g. Top
    ''' 120 becomes 119.
    ''' </summary>
    Private Sub MoveContentPanelUp_Click(sender As Object, e As EventArgs)
        GetContentPanel3().Top = GetContentPanel3().Top - 1
        GetFifthButton2().Text = GetContentPanel3().Top
    End Sub

    ''' <summary>
    ''' For each summary row, a count query keyed on CustomerToken, _storeCode and the row's
    ''' coordinates decides whether a distance must be computed and submitted.
    ''' </summary>
    Private Sub DistanceUpdate_Click(sender As Object, e As EventArgs) Handles addButton.Click
        Dim strStatus As String
        Dim strLongitude As String
        Dim strLatitude As String
        Dim strTitle As String
        Dim conn As SqlConnection
        Dim i As Integer
        Dim lngCount As Long
        Dim reader As SqlDataReader
        Dim sqlString As String

        ' An empty grid or a "No" answer ends the handler before any query runs.
        If Not SummaryGrid.RowCount > 0 Then Exit Sub

        If Not MsgBox("", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub

        strLatitude = ""
        strLongitude = ""
        strTitle = ""
        strStatus = ""

        For i = 0 To SummaryGrid.RowCount - 1
            strLatitude = SummaryGrid.Rows(i).Cells("").Value.ToString.Trim
            strLongitude = SummaryGrid.Rows(i).Cells("").Value.ToString.Trim
            strTitle = SummaryGrid.Rows(i).Cells("").Value.ToString.Trim

            sqlString = ""
            reader = Nothing
            conn = New SqlConnection
            lngCount = 0

            sqlString = ""
            ' Single quotes are doubled so each value stays inside its SQL string literal.
            sqlString = sqlString & "" & Replace(CustomerToken, "'", "''") & ""
            sqlString = sqlString & "" & Replace(_storeCode, "'", "''") & ""
            sqlString = sqlString & "" & Replace(strLatitude, "'", "''") & ""
            sqlString = sqlString & "" & Replace(strLongitude, "'", "''") & ""

            ' Prefixing "" turns a Nothing result into text; Long.Parse then needs an integer
            ' string.
            lngCount = Long.Parse("" & SqlConnections.Database.GetOneValue(sqlString))

            ' A count above zero means the pair is already recorded, so only the status text is
            ' updated.
            If lngCount > 0 Then
            Else
                ' Each of the four values is normalized, converted with CDbl, and measured in
                ' meters; Fix truncates toward zero, so 1523.8 becomes "1523".
                DistanceText = "" & Fix(DistanceCalculator.CalculateDistance(CDbl(MAPNormalizeCoordinates(CustomerToken)), CDbl(MAPNormalizeCoordinates(_storeCode)), CDbl(MAPNormalizeCoordinates(strLatitude)), CDbl(MAPNormalizeCoordinates(strLongitude)), DistanceCalculator.DistanceUnit.Meter))

                ' A zero distance is not submitted.
                If Val(DistanceText) = 0 Then
                    strStatus = ""
                Else
                    SettingsLoader.SubmitReport(CustomerToken, _storeCode, strLatitude, strLongitude, DistanceText)
                    strStatus = ""
                End If
            End If

            ' Progress shows the remaining rows: with 10 rows, i = 0 shows 10 and the last row
            ' shows 1.
            GetAddButton().Text = strTitle & strStatus & "" & (SummaryGrid.RowCount - i) & ""
        Next

        MsgBox("")
        GetAddButton().Text = ""
    End Sub

    Private Sub Reserved_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' In POS mode the call number comes from _recordId; otherwise it comes from glOrderCallNumber.
    ''' </summary>
    Private Sub ShowCallDetail_Click(sender As Object, e As EventArgs)
        Dim lngCallNumber As Long = 0
        Dim sqlString As String
        Dim strResult As String
        Dim strValue3 As String
        Dim strMessage As String
        Dim strValue2 As String
        Dim strValue1 As String
        Dim strValue4 As String

        If _isPosMode Then
            lngCallNumber = _recordId
        Else
            lngCallNumber = glOrderCallNumber
        End If

        ' Reset in both modes, so a later click without a newly stored number shows nothing
        ' outside POS mode.
        glOrderCallNumber = 0

        ' A call number of 0 means no call is selected, so no query runs.
        If lngCallNumber = 0 Then
        Else
            sqlString = ""
            sqlString = ""
            sqlString += ""
            sqlString = sqlString & "" & lngCallNumber

            strResult = SqlConnections.Database.GetOneValue(sqlString)

            ' An empty result shows no message; otherwise four fields are pulled from the one
            ' result string with ValueConverter.ExtractValue.
            If Not strResult = "" Then
                strValue1 = ValueConverter.ExtractValue(strResult, "")
                strValue2 = ValueConverter.ExtractValue(strResult, "")
                strValue3 = ValueConverter.ExtractValue(strResult, "")
                strValue4 = ValueConverter.ExtractValue(strResult, "")

                strMessage = ""
                strMessage = "" & strValue1 & ""
                strMessage = strMessage & "" & strValue2 & ""
                strMessage = strMessage & "" & strValue3 & ""
                strMessage = strMessage & "" & strValue4 & ""

                MsgBox(strMessage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads per-agency call counts into SessionState and picks the pair used for the current
    ''' period.
    ''' </summary>
    Public Sub 콜수_보기()
        ' Zeroing all twelve counters first means a failed query leaves zeros rather than older
        ' values.
        SessionState.CallCount1 = 0
        SessionState.CallCount2 = 0
        SessionState.CallCount3 = 0
        SessionState.CallCount4 = 0
        SessionState.CallCount5 = 0
        SessionState.CallCount6 = 0
        SessionState.CallCount7 = 0
        SessionState.CallCount8 = 0
        SessionState.CallCount9 = 0
        SessionState.CallCount10 = 0
        SessionState.CallCount11 = 0
        SessionState.CallCount12 = 0

        Dim conn As SqlConnection
        Dim reader As SqlDataReader = Nothing
        conn = New SqlConnection

        Dim sqlString As String = ""
        sqlString = ""
        sqlString += ""
        sqlString += ""
        sqlString += ""
        sqlString += ""
        sqlString += ""
        sqlString += ""
        sqlString = sqlString & "" & SessionState.AgencyId & ""

        Try
            SqlConnections.Database.GetReader(conn, sqlString, reader)

            ' Every row overwrites the same six counters, so with several rows the last row's
            ' values remain.
            Do While reader.Read()
                ' Concatenating with "" turns DBNull into empty text, which Val reads as 0.
                SessionState.CallCount1 = CInt(Val("" & reader("")))
                SessionState.CallCount2 = CInt(Val("" & reader("")))
                SessionState.CallCount3 = CInt(Val("" & reader("")))
                SessionState.CallCount4 = CInt(Val("" & reader("")))
                SessionState.CallCount5 = CInt(Val("" & reader("")))
                SessionState.CallCount6 = CInt(Val("" & reader("")))
            Loop

            SqlConnections.Database.CloseReader(conn, reader)
        Catch ex As Exception
            SqlConnections.Database.CloseReader(conn, reader)
            SettingsLoader.WriteErrorLogWithDetail("", "", SessionState.Title, SessionState.UserId, 0, "", sqlString)
            Exit Sub
        End Try

        SessionState.CallCountLoaded = True

        ' Period 0 uses counters 6 and 5, period 1 uses 4 and 3, and period 2 uses 2 and 1; any
        ' other value leaves PeriodCount and PeriodTotal unchanged.
        Select Case SessionState.CallCountPeriod
            Case 0
                SessionState.PeriodCount = SessionState.CallCount6
                SessionState.PeriodTotal = SessionState.CallCount5
            Case 1
                SessionState.PeriodCount = SessionState.CallCount4
                SessionState.PeriodTotal = SessionState.CallCount3
            Case 2
                SessionState.PeriodCount = SessionState.CallCount2
                SessionState.PeriodTotal = SessionState.CallCount1
        End Select
    End Sub

    Private Sub 지도사용중지_Tick(sender As System.Object, e As System.EventArgs)

        ' Input above 100 clears the text, so Val reads 0, e.g. 150 becomes 0.
        If Val(GetQuantityInput().TextNoComma) > 100 Then GetQuantityInput().Text = ""

        ' CInt rounds half to even, so 42.5 becomes 42.
        GetScrollBar().Value = CInt(Val(GetQuantityInput().TextNoComma))
        _volumeLevel = GetScrollBar().Value

        SelectedValueStore.SetValue(GetScrollBar().Value)

        MciPlayer.PlayIfNotBlocked("int지도사용", "0")

        ' Output mode recreates Num.ls in the application folder on every tick, so the file holds
        ' only the latest level.
        FileOpen(1, My.Application.Info.DirectoryPath & "\Num.ls", OpenMode.Output)
        Write(1, _volumeLevel)
        FileClose(1)

        ' The stored value is set again after the file write, with the same level as before.
        SelectedValueStore.SetValue(_volumeLevel)

    End Sub

End Class
End Namespace
