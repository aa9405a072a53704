Imports System.Data.SqlClient
Imports DataAccess
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private _shopNumber As Long
    Private _managerId As String

    Private Sub OnConfirmClick(sender As Object, e As EventArgs)
        On Error GoTo ErrHandler

        Dim connection As SqlConnection
        Dim callCount As Integer
        Dim status As Integer
        Dim existCount As Long
        Dim reader As SqlDataReader
        Dim countSql As String
        Dim sSQL1 As String


        Dim i_사무실콜 As Integer
        i_사무실콜 = CInt(Val(GridView1.CurrentRow.Cells("사무실콜").Value.ToString))
        callCount = 0
        If i_사무실콜 > 1 Then
            If SessionState.CallLimitSetting = 1 Then
                If i_사무실콜 > 3 Then
                    MsgBox("콜제한설정 초과!", vbCritical)
                    Exit Sub
                End If
            Else
                If ShopType = "1.사무실원콜" Then
                Else
                    MsgBox("콜제한설정 초과!", vbCritical)
                    Exit Sub
                End If
            End If
        End If
        _recordId = CLng(Val(GridView1.CurrentRow.Cells("전표번호").Value.ToString))
        If _recordId = 0 Then
            MsgBox("입력할 전표 선택 오류!", vbCritical)
            Exit Sub
        End If
        _selectedSlipNumber = _recordId

        Dim sdate As String = SqlConnections.DbConnection1.GetSqlDateTime2()
        If (sdate = "") Then
            sdate = SqlConnections.DbConnection1.GetSqlDateTime2()
            If (sdate = "") Then
                MsgBox("서버의 날짜정보 확인오류!", vbCritical, SessionState.Title & "_" & SessionState.EmployeeNo & "")
                Exit Sub
            End If
        End If

        _orderFare = CLng(GridView1.CurrentRow.Cells("상점_번호").Value)
        SessionState.DeliveryReserved = CInt(GridView1.CurrentRow.Cells("배송완료예약").Value)
        SessionState.DeliveryType = CInt(GridView1.CurrentRow.Cells("배송타입").Value)
        DiscountAmount = CLng(GridView1.CurrentRow.Cells("주문자_번호").Value)

        If SessionState.PaymentStatus = "입금확인" Or SessionState.PaymentStatus = "입금확인요청" Then
            If SessionState.DepositCheck = 1 And ConnectionConfig.CurrentIndex = 1 Then
                DiscountAmount = 0
            End If
        End If

        sSQL1 = sdate & "," & _managerId & GridView1.CurrentRow.Cells("전표번호99").Value.ToString.Trim

        '일단 출고자료내역을 만든다.
        countSql = "select Count(*) from tbl_출고내역_2017_20171228완료취소 where 전표번호 = " & _recordId

        existCount = CLng(SqlConnections.DbConnection1.GetOneValue(countSql))
        On Error Resume Next
        If existCount > 0 Then

            A_통합_가상계좌일괄_입출하기_20181221_20220101_20250324완료취소("입금", "완료")

        Else
            SessionState.queryText = ""
            SessionState.queryText = "insert into tbl_출고내역_2017_20171228완료취소 "


            If i_사무실콜 = 2 And GridView1.CurrentRow.Cells("의뢰구분").Value.ToString.Trim = "탁송완료" Then

                SessionState.queryText = SessionState.queryText & "( 처리_날짜, 사무실_번호, 지점명, 처리자_번호,  전표번호,  처리건수, 처리금액, 사번, 처리지점명, tbl_Key, 의뢰구분 )"

                SessionState.queryText = SessionState.queryText & "    values " & sSQL1 & ""

            Else

                SessionState.queryText = SessionState.queryText & "    values " & sSQL1 & ""

            End If

            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & "" & _recordId

            If ShopType = "" Then
            Else
                If SessionState.CallLimitSetting = 1 Then
                    SessionState.queryText = SessionState.queryText & ""
                Else
                    SessionState.queryText = SessionState.queryText & ""
                End If
            End If

            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
                SqlConnections.DbConnection1.ExecuteSQL("")
            Else
                MsgBox("내역이 이력에 남아 있지 안은 상태!", vbCritical)
                Exit Sub
            End If
        End If

        Dim logKind As String = "입금확인"
        Dim logParam As String = i_사무실콜.ToString
        Dim logSales As String = "0"
        Dim logCredit As String = "입금확인"
        Dim logCode As String = "0"
        SettingsLoader.WriteErrorLog(logKind, logParam, logSales, logCredit, _recordId, logCode)

        If _managerId.Length = 7 And _managerId <> "" And ValidFrom >= "2017-10-24" Then
            SessionState.queryText = ""
            SessionState.queryText = "INSERT INTO TBL_입출금관리_지점별_20171024_20180927 "
            sSQL1 = sdate & "" & _managerId & GridView1.CurrentRow.Cells("").Value.ToString.Trim

            SessionState.queryText = SessionState.queryText & "       (  입출금_날짜   ,사번  ,신규사번    ,신규지점     ,신규사무실번호    ,상점번호   ,상점실명  ,전표번호   ,      사용금액     ,사무실번호          ,지점명           ,은행_번호       ,입출금구분  ,입출금액  ,일자      ,계좌번호   ,계좌주  ,입출금지점명 ,입출금_사무실_번호  ,등록일자_회계)    "
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & "  VALUES       (" & sSQL1 & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & ""
            SessionState.queryText = SessionState.queryText & "" & _managerId & ""

            If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
                SqlConnections.DbConnection1.ExecuteSQL("")
            Else
                MsgBox("", vbCritical)
                Exit Sub
            End If
        End If

        SqlConnections.DbConnection1.ExecuteSQL("")
        전표Push2015(sdate)
        reader = Nothing
        connection = New SqlConnection()
        status = 0
        SessionState.queryText = ""
        SessionState.queryText = ""
        SessionState.queryText = SessionState.queryText & "" & _recordId
        SqlConnections.DbConnection1.GetReader(connection, SessionState.queryText, reader)
        If reader.Read() Then
            status = CInt(Val(reader("")))
        End If
        SqlConnections.DbConnection1.CloseReader(connection, reader)
        If status <> 5 Then
            전표_접수내역다시보기_20170720()
            SettingsLoader.LoadConfiguration(SessionState.Title, SessionState.EmployeeNo, CustomerToken, _storeCode, StoreNightStartDay, StoreNightSurchargeNo)
            상점잔액보기(_shopNumber, _shopNumber)
            MsgBox("", vbCritical)
            Exit Sub
        End If
        If SessionState.ShopCallLimitSetting = 4 Then
            상점_콜제한설정4일경우_초과콜금액정산하기(-1)
        End If
        전표_접수내역다시보기_20170720()
        SettingsLoader.LoadConfiguration(SessionState.Title, SessionState.EmployeeNo, CustomerToken, _storeCode, StoreNightStartDay, StoreNightSurchargeNo)
        상점잔액보기(_shopNumber, _shopNumber)

        Exit Sub
ErrHandler:
        MsgBox(Err.Description, vbCritical)
    End Sub
    Public Sub A_통합_가상계좌일괄_입출하기_20181221_20220101_20250324완료취소(S_입출 As String, s_입출사유 As String)

        Dim s_계좌통장명 As String = ""
        Dim ssql As String

        If s_입출사유 = "완료" Then
            s_계좌통장명 = "입금확인"
        Else
            s_계좌통장명 = "출금처리"
        End If

        ssql = ""
        ssql = "INSERT INTO TBL_입출금관리_지점별_20171024_20180927  (입출금_날짜 ,사번,신규사번,신규지점,신규사무실번호,상점번호"
        ssql = ssql & "" & _recordId & ""
        ssql = ssql & "    ,'0','0'" & ",'" & s_계좌통장명 & ""
        ssql &= "" & SessionState.AccountNumber & "" & SessionState.AccountHolder & "" & _recordId & ""
        ssql = ssql & ""

        If SqlConnections.DbConnection1.ExecuteSQL(ssql) <> -1 Then
            Exit Sub
        End If

    End Sub


End Class
End Namespace
