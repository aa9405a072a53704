' Loads the current day's caller-ID calls for the signed-in service and login ID from
' TALMETRA_CID_INFO and shows them in two grids. The query result is bound to the grid returned by
' GetItemGrid2, and each of its rows is then copied by index into named columns of the grid
' returned by GetOrderGrid2. The _isGridLoaded flag makes the load run once. A separate routine
' writes an UPDATE for the row whose ACT_SEQ is _customerId, using the shared _customerColumnNames
' and _customerFieldValues arrays. Clicking a cell in orderGrid2 passes that row index on for
' display.
Option Explicit On
Imports System.Windows.Forms

Imports System.Data.SqlClient

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
   Inherits Form

   ''' <summary>
   ''' Set back to 0 on each load; the code here never reads it.
   ''' </summary>
   Dim 전화번호EXCELROW As Integer

   Public Sub POS_당일전화_DB_읽어두기_20230512_()

        ' Load only once: the flag is set only after a successful query, so a failed query leaves
        ' it False and a later call tries again.
        If (_isGridLoaded) = True Then Exit Sub

        Dim temp_temp_str As String
        Dim SearchDateSTR As String = ApplicationExit.ValueConverter.GetNowText().Substring(0, 10)

        Dim S1 As String

        Dim SearchDateFROM As String
        Dim SearchDateTO As String

      ' Between 00:00 and 07:59 the window also covers the whole previous day. For example, at
      ' 03:00 on day D it runs from D-1 00:00 up to D+1 00:00. At 09:00 it runs from D 00:00 up to
      ' D+1 00:00.
      If Hour(Now) >= 0 And Hour(Now) <= 7 Then
         SearchDateFROM = DateAdd(DateInterval.Day, -1, CDate(SearchDateSTR)) & " 00:00:00.000"
      Else
         SearchDateFROM = SearchDateSTR & " 00:00:00.000"
      End If


      ' The upper bound is exclusive, matching the strict < in the query.
      SearchDateTO = DateAdd(DateInterval.Day, 1, CDate(SearchDateSTR)) & " 00:00:00.000"

      전화번호EXCELROW = 0

      ' Filters on the session's AccountId and Title, doubling single quotes. Rows come newest
      ' first, so row 0 is the latest call.
      temp_temp_str = "   select  LINE_NUM," & _
                        "           ACT_TIME," & _
                        "           CALL_NUM," & _
                        "           JSG_PNAME," & _
                        "           JSG_LOGIN_FR_ID," & _
                        "           JSG_LOGIN_FR_NAME," & _
                        "           JSG_LOGIN_FR_PNAME," & _
                        "           JSG_LOGIN_SERVICE," & _
                        "           JSG_LOGIN_FR_SERVICEZONE," & _
                        "           FR_ID," & _
                        "           CID," & _
                        "           DIDA," & _
                        "           ACT_SEQ" & _
                        "  from  TALMETRA_CID_INFO" & _
                        "  where JSG_LOGIN_SERVICE = '" & Replace(Monitoring.SessionState.AccountId, "'", "''") & "'" & _
                        "   AND JSG_LOGIN_FR_ID = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "'" & _
                        "   AND ACT_TIME >= '" & SearchDateFROM & "'" & _
                        "   AND ACT_TIME <  '" & SearchDateTO & "'" & _
                        "  ORDER BY ACT_TIME DESC " & _
                        ""

      ' On a failed query the method shows a message and returns before binding, leaving the grids
      ' and the flag unchanged.
      If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(temp_temp_str, CustomerAdapter, CustomerTable) = False Then
         MessageBox.Show("당일전화 검색 오류")
         Exit Sub
      End If

      Me.GetItemGrid2().DataSource = CustomerTable
        _isGridLoaded = True

        '전화번호 읽어서 대기하기

        If Me.GetItemGrid2().RowCount > 0 Then

            ' Sizes the display grid to match the bound grid so that row i in one maps to row i in
            ' the other.
            Me.GetOrderGrid2().RowCount = Me.GetItemGrid2().RowCount

            For i As Integer = 0 To Me.GetItemGrid2().RowCount - 1

                ' The sequence number is 1-based: row 0 shows 1.
                Me.GetOrderGrid2().Rows(i).Cells("순번").Value = i + 1

                Me.GetOrderGrid2().Rows(i).Cells("일자").Value = Me.GetItemGrid2().Rows(i).Cells("ACT_TIME").Value

                Me.GetOrderGrid2().Rows(i).Cells("목적지_전화번호").Value = Me.GetItemGrid2().Rows(i).Cells("CALL_NUM").Value

                S1 = ""
                ' CidPriority 1 prefers CID and falls back to DIDA when CID is empty; any other
                ' value reverses the order. For example, with priority 1, CID "" and DIDA "X", S1
                ' becomes "X".
                If Monitoring.SessionState.CidPriority = 1 Then
                    S1 = Me.GetItemGrid2().Rows(i).Cells("CID").Value.ToString()
                    If S1 = "" Then S1 = Me.GetItemGrid2().Rows(i).Cells("DIDA").Value.ToString()
                Else
                    S1 = Me.GetItemGrid2().Rows(i).Cells("DIDA").Value.ToString()
                    If S1 = "" Then S1 = Me.GetItemGrid2().Rows(i).Cells("CID").Value.ToString()
                End If


                ' Shows the phone name followed by the chosen number in parentheses, for example
                ' JSG_PNAME "A" and S1 "X" give "A(X)".
                Me.GetOrderGrid2().Rows(i).Cells("전화기명").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_PNAME").Value & "(" & S1 & ")"
                Me.GetOrderGrid2().Rows(i).Cells("응답직원ID").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_LOGIN_FR_ID").Value
                Me.GetOrderGrid2().Rows(i).Cells("응답직원명").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_LOGIN_FR_NAME").Value
                Me.GetOrderGrid2().Rows(i).Cells("응답전화명").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_LOGIN_FR_PNAME").Value
                Me.GetOrderGrid2().Rows(i).Cells("담당존").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_LOGIN_FR_SERVICEZONE").Value

                Me.GetOrderGrid2().Rows(i).Cells("CID").Value = Me.GetItemGrid2().Rows(i).Cells("CID").Value
                Me.GetOrderGrid2().Rows(i).Cells("DIDA").Value = Me.GetItemGrid2().Rows(i).Cells("DIDA").Value

                Me.GetOrderGrid2().Rows(i).Cells("콜수신일").Value = Me.GetItemGrid2().Rows(i).Cells("ACT_TIME").Value
                Me.GetOrderGrid2().Rows(i).Cells("접속전화").Value = Me.GetItemGrid2().Rows(i).Cells("JSG_PNAME").Value
                Me.GetOrderGrid2().Rows(i).Cells("지역").Value = Me.GetItemGrid2().Rows(i).Cells("지역").Value

            Next

            ' The "g" format applies to the numeric 순번 values written above.
            Me.GetOrderGrid2().Columns("순번").DefaultCellStyle.Format = "g"

        End If

    End Sub

   Public Sub POS_전화번호_수신내역수정하기_20170612X()

      ' Stamps the current time, to the millisecond, into slot 1 before the statement is built.
      _customerFieldValues(1) = Format(Now(), "yyyy-MM-dd HH:mm:ss.fff")
      Monitoring.SessionState.queryText = ""

      ' Each column name comes from _customerColumnNames, and each value is trimmed with its
      ' single quotes doubled. The row is matched by ACT_SEQ against _customerId, which is spliced
      ' in unquoted.
      Monitoring.SessionState.queryText = "update  TALMETRA_CID_INFO " & _
                  "  set " & _customerColumnNames(1) & " = '" & Replace(Trim(_customerFieldValues(1)), "'", "''") & "', " & _
                  _customerColumnNames(6) & " = '" & Replace(Trim(_customerColumnNames(3)), "'", "''") & "', " & _
                  _customerColumnNames(7) & " = '" & Replace(Trim(_customerColumnNames(4)), "'", "''") & "', " & _
                  _customerColumnNames(9) & " = '" & Replace(Trim(_customerColumnNames(8)), "'", "''") & "', " & _
                  _customerColumnNames(11) & " = '" & Replace(Trim(_customerColumnNames(10)), "'", "''") & "', " & _
                  _customerColumnNames(13) & " = '" & Replace(Trim(_customerColumnNames(12)), "'", "''") & "', " & _
                  _customerColumnNames(16) & " = '" & Replace(Trim(_customerColumnNames(14)), "'", "''") & "', " & _
                  _customerColumnNames(17) & " = '" & Replace(Trim(_customerColumnNames(15)), "'", "''") & "', " & _
                  _customerColumnNames(3) & " = '" & Replace(Trim(_customerFieldValues(6)), "'", "''") & "', " & _
                  _customerColumnNames(4) & " = '" & Replace(Trim(_customerFieldValues(7)), "'", "''") & "', " & _
                  _customerColumnNames(8) & " = '" & Replace(Trim(_customerFieldValues(9)), "'", "''") & "', " & _
                  _customerColumnNames(10) & " = '" & Replace(Trim(_customerFieldValues(11)), "'", "''") & "', " & _
                  _customerColumnNames(12) & " = '" & Replace(Trim(_customerFieldValues(13)), "'", "''") & "', " & _
                  _customerColumnNames(14) & " = '" & Replace(Trim(_customerFieldValues(16)), "'", "''") & "', " & _
                  _customerColumnNames(15) & " = '" & Replace(Trim(_customerFieldValues(17)), "'", "''") & "'" & _
                  "  where ACT_SEQ = " & _customerId

      ' ExecuteSQL returning -1 is treated as failure; the full statement is shown in the message
      ' box.
      If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) = -1 Then
         MsgBox("전화번호_수신내역_수정하기_20170612X 연결오류 - " & Monitoring.SessionState.queryText, vbCritical)
         Exit Sub
      End If

   End Sub

   Private Sub DG_Main_CellClick(sender As Object, e As DataGridViewCellEventArgs)

   End Sub

   Private Sub DG_MiANExcel_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles orderGrid2.CellClick
      ' Header-row clicks arrive with RowIndex -1, and that value is passed on unchanged.
      POS_DB_선택라인_바로표시하기_20170615(e.RowIndex)

   End Sub

End Class
End Namespace
