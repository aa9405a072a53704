' Partial form code that loads a POS link setting into a text box, lets card charging go ahead
' only when a connection counter is 1, and fills two grids with monthly statistics and daily sales
' for the current center and shop. T일별월별통계내역화면보기 turns the selected date into a month range
' through P시작종료일자계산하기, then runs two queries through SqlConnections.Database.GetDatatable, each
' bound through its own adapter and table fields. Charging passes its state through SessionState:
' g충전선택구분 and g신청완료여부 are reset to 0 before the dialogs open and are read after they close.
Imports System.Data.SqlClient
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' The primary pair backs GetPaymentGrid2 and the secondary pair backs RiderGrid, and as fields
    ''' they keep each bound table alive after the filling method returns.
    ''' </summary>
    Dim _primaryDataTable As DataTable
    Dim _primaryAdapter As SqlDataAdapter
    Dim _secondaryDataTable As DataTable
    Dim _secondaryAdapter As SqlDataAdapter

    '포스연동 설정관리
    Public Sub 포스연동_설정불러오기()
        ' The database is configured first, before the single-value lookup below runs.
        Call SettingsLoader.ConfigureDatabase()

        Dim rs As SqlDataReader = Nothing
        Dim cn As New SqlConnection
        Dim strCmd As String
        Dim R_포스조회자료연결url As String

        strCmd = ""
        strCmd &= ""
        ' The quoted center code, shop code and setting key are appended to the command. The value
        ' GetOneValue returns is shown as is in AddressTextBox.
        strCmd &= "'" & SessionState.g거점코드 & "', '" & SessionState.g상점코드 & "', '스피드피_포스_신규주문자료동기화')"

        R_포스조회자료연결url = SqlConnections.DbConnection1.GetOneValue(strCmd)

        AddressTextBox.Text = R_포스조회자료연결url
    End Sub


    Private Sub ChargeHistoryClick(sender As Object, e As EventArgs) Handles ChargeHistoryButton.Click

        Frm_상점충전내역보기_20250304.ShowDialog()

    End Sub

    Public Sub 카드충전_202501()


        ' Only a SecondCount of exactly 1 lets charging continue. Any other value shows the
        ' message and returns.
        If Initializer.SecondCount = 1 Then

        Else
            MsgBox("포스(pos) 연결이 안되어있는 상태입니다. 충전에 관련된 부분은 시스템지원팀에 문의바랍니다." & vbCrLf & vbCrLf &
                   "▶ 🤙아래 번호로 문의 바랍니다 🙊", vbCritical,
                   SessionState.Title & vbCrLf & SessionState.pubRiderTelnum & vbCrLf &
                   "(유선 0000-0000 / 핸드폰 010-0000-0000)")
            Exit Sub
        End If

        Dim Current_잔액s As Long

        ' Both flags are reset so a value left from an earlier run cannot steer the branch below.
        ' The dialog sets g충전선택구분, and 3 leads to the application form.
        SessionState.g충전선택구분 = 0
        SessionState.g신청완료여부 = 0
        FRM_25_상점포인트_페이링_카드충전2025.ShowDialog()

        If SessionState.g충전선택구분 = 3 Then
            Frm_25_상점카드충전_페이링_신청작성.ShowDialog()
            ' When the application form reports completion with 1, the method returns without
            ' showing the message.
            If SessionState.g신청완료여부 = 1 Then
                Exit Sub
            End If
            MsgBox("", vbCritical, SessionState.Title & "" & SessionState.pubRiderTelnum & "")
        Else
            ' The balance starts at 0 and is passed to the balance view, which may fill it.
            Current_잔액s = 0
            통합가상계좌_상점잔액보기_20181227(Current_잔액s)
        End If

    End Sub

    Public Sub T일별월별통계내역화면보기(ByVal S_선택일자 As String)
        Dim 일 As Date : Dim 월 As Date : Dim sMsg As String : Dim msgB As String : Dim SH2 As String
        Dim 일자1 As String : Dim 일자2 As String : Dim S시점 As String
        SH2 = "" : 일자1 = "" : 일자2 = ""
        '선택월일 : 년 월 일 까지 체크
        일 = S_선택일자
        월 = S_선택일자

        ' Both arguments come from the same date, so the range covers one month. For 2025-02-14,
        ' 일자1 becomes "2025-02-01" and 일자2 becomes "2025-02-31", and both are quoted into the
        ' BETWEEN below.
        Call P시작종료일자계산하기(Format(일, "yyyy-MM"), Format(월, "yyyy-MM"), 일자1, 일자2)

        sMsg = "SELECT distinct OLD_상점코드, OLD_상점명, X_상점타입코드Org, X_상점타입코드 "
        msgB = ", DV_개별상점만, DV_기본weight as 기본weight FROM VI_010_센터기준상점리스트 " & vbCrLf
        ' 증가율% is |ShipQty − totalQty| / totalQty × 100 with up to two decimals. For example,
        ' totalQty 200 and ShipQty 230 give "15%", and a zero or non-numeric quantity gives
        ' '0.00%'.
        S시점 = "SELECT 기준년월,목적지구churn, 신규churn, totalQty as 배달량, ShipQty as 배달량최대, " &
            " (totalQty - isnull(ShipQty,0)) as 건수차이, " &
            " CASE WHEN fn_IsNumeric(totalQty) = 1 AND fn_IsNumeric(ShipQty) = 1 AND 1 * totalQty > 0 " &
            " THEN FORMAT1(ABS(100.0 * 1 * (1 * ShipQty - 1 * totalQty )/( 1 *  totalQty )) , '0.##') + '%' " &
            " ELSE '0.00%' END AS [증가율%] "
        S시점 += " FROM T_일별통계내역 A, VI_010_센터기준상점리스트 B "
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += sMsg
        S시점 = S시점 & "WHERE 상점코드 = old_상점코드 AND 거점코드 = '" & SessionState.Title & "' AND (OLD_상점코드 = '" & SessionState.Title & "" & SessionState.pubRiderTelnum & "') "
        S시점 = S시점 & "AND 기준년월 BETWEEN '" & 일자1 & "' AND '" & 일자2 & "' "
        S시점 += ""
        S시점 += SH2
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += ""
        S시점 += msgB
        S시점 = S시점 & "" & SessionState.Title & "" & SessionState.Title & "" & SessionState.pubRiderTelnum & ""
        S시점 = S시점 & "" & 일자1 & "" & 일자2 & ""
        S시점 += ""
        S시점 += SH2
        S시점 += "order by  기준년월, 순번 "
        ' If the load fails, the grid keeps its earlier DataSource, and the row count and
        ' formatting below still run against it.
        If SqlConnections.Database.GetDatatable(S시점, _primaryAdapter, _primaryDataTable) = False Then
        Else
            GetPaymentGrid2.DataSource = _primaryDataTable
        End If
        _rowCount2 = GetPaymentGrid2.RowCount
        ' Columns looked up by name must match the SQL aliases. The formats and widths are set
        ' only once a load has given the grid its columns, and 기본weight, which the first SELECT
        ' list does not name, only when the result holds it.
        If GetPaymentGrid2.ColumnCount > 0 Then
            If GetPaymentGrid2.Columns.Contains("기본weight") Then GetPaymentGrid2.Columns("기본weight").DefaultCellStyle.Format = "0"
            GetPaymentGrid2.Columns("목적지구churn").DefaultCellStyle.Format = "#,##0"
            GetPaymentGrid2.Columns("신규churn").DefaultCellStyle.Format = "#,##0"
            GetPaymentGrid2.Columns("배달량").DefaultCellStyle.Format = "#,##0"
            GetPaymentGrid2.Columns("배달량최대").DefaultCellStyle.Format = "#,##0"
            GetPaymentGrid2.Columns(0).Width = 80
            GetPaymentGrid2.Columns(1).Width = 80
            GetPaymentGrid2.Columns(2).Width = 80
            GetPaymentGrid2.Columns(3).Width = 80
            GetPaymentGrid2.Columns(4).Width = 250
        End If

        If GetPaymentGrid2.SelectedCells.Count > 0 Then GetPaymentGrid2.ClearSelection()
        If GetPaymentGrid2.RowCount > 0 Then
            For i = 0 To GetPaymentGrid2.RowCount - 1
                ' Rows whose 기준년월 contains "SYSTEM_ADD" are painted light red across every column.
                ' Rows with a null value are skipped.
                If GetPaymentGrid2.Rows(i).Cells("기준년월").Value Is Nothing Then
                ElseIf GetPaymentGrid2.Rows(i).Cells("기준년월").Value.ToString.IndexOf("SYSTEM_ADD") >= 0 Then
                    For k = 0 To GetPaymentGrid2.ColumnCount - 1
                        '  이거 색깔 변경하는거 선택하여주심됨
                        GetPaymentGrid2.Rows(i).Cells(k).Style.BackColor = System.Drawing.Color.FromArgb(255, 220, 220)
                    Next k
                End If
            Next i
        End If

        ' Each 1콜단가차이 column divides a difference by 총건수차이, and a 0 count returns '0' instead. For
        ' example, 지구churn차이 5000 over 총건수차이 4 gives "1,250".
        S시점 = "SELECT fn_IntDateValue(운행일자) as 운행일자, 건수 as 운행건수, 배달량, churn, 평균단가, totalQty - isnull(ShipQty,0) as 배달량차이, " &
            "CASE 총건수차이 WHEN 0 THEN '0' " &
            "ELSE format1(1 * (지구churn차이)/(1 * 총건수차이),'#,##0') END as 지구churn1콜단가차이," &
            "CASE 총건수차이 WHEN 0 THEN '0' " &
            "ELSE format1(1 * (배달량차이)/(1 * 총건수차이),'#,##0') END as 배달량1콜단가차이," &
            "지구churn차이,총건수차이,초과건수1, 초과건수2, 초과건수3, 초과건수4, 초과콜내역 "
        S시점 += " FROM T_일별매출실적 "
        ' When SecondCount is 1, rows whose 배달구분 is '포스' are left out. Otherwise every delivery
        ' type is listed, newest 운행일자 first.
        If Initializer.SecondCount = 1 Then
            S시점 += ""
            S시점 = S시점 & "WHERE 거점코드 = '" & SessionState.Title & "' AND 상점코드 = '" & SessionState.pubRiderTelnum & "' "
            S시점 = S시점 & "AND 운행일자 between '" & 일자1 & "' and '" & 일자2 & "' "
            S시점 += " and isnull(배달구분,'') != '포스' "
            S시점 += "order by 운행일자 desc"
        Else
            S시점 += ""
            S시점 = S시점 & "WHERE 거점코드 = '" & SessionState.Title & "' AND 상점코드 = '" & SessionState.pubRiderTelnum & "' "
            S시점 = S시점 & "AND 운행일자 between '" & 일자1 & "' and '" & 일자2 & "' "
            S시점 += ""
            S시점 += "order by 운행일자 desc"
        End If
        If SqlConnections.Database.GetDatatable(S시점, _secondaryAdapter, _secondaryDataTable) = False Then
        Else
            RiderGrid.DataSource = _secondaryDataTable
        End If
        _rowCount2 = RiderGrid.RowCount
        ' With no rows the method stops here, so the column formats and widths are set only after
        ' data has arrived.
        If _rowCount2 > 0 Then
        Else
            Exit Sub
        End If
        ' Column 1 is 운행건수 by its place in the SELECT, so the counts show with thousands
        ' separators and are right-aligned.
        RiderGrid.Columns(1).DefaultCellStyle.Format = "#,##0"
        RiderGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        RiderGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        RiderGrid.Columns(0).Width = 80
        RiderGrid.Columns(1).Width = 80
        RiderGrid.Columns(2).Width = 560
        RiderGrid.Columns(3).Width = 80

        If RiderGrid.SelectedCells.Count > 0 Then RiderGrid.ClearSelection()
    End Sub


    ''' <summary>
    ''' "-01" and "-31" are appended to the yyyy-MM inputs whatever the month's length, and the
    ''' results go back to the caller through the ByRef arguments.
    ''' </summary>
    Public Sub P시작종료일자계산하기(ByVal D시작일자 As String, ByVal d종료일자 As String, ByRef 시작일자 As String, ByRef 종료일자 As String)
        Dim n년월 As String
        n년월 = Format(Now, "yyyy-MM")
        시작일자 = D시작일자 & "-01"
        종료일자 = d종료일자 & "-31"
    End Sub

End Class

End Namespace
