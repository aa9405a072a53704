Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Dim IsLoadingLocked As Boolean

    Public Sub 상점목적지변경_POS접수()

        If Me.GetCallGrid().CurrentRow.Cells("접수상태").Value <> 6 Then
            MsgBox("현재의 주문전표는 POS 목적지위치 변경을 할수 없습니다. 배차대기중인건이어야 합니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        _isReceiving = True
        Dim intOrderNumber As Integer = 0

        intOrderNumber = Me.GetCallGrid().CurrentRow.Cells("주문번호").Value
        Me._recordId = Me.GetCallGrid().CurrentRow.Cells("구분코드ID").Value

        SessionState.출발지도착지변경구분 = SessionState.목적지변경
        SessionState.변경화면제목 = SessionState.Title

        SessionState.상점명 = Me.GetCallGrid().CurrentRow.Cells("상점명").Value.ToString
        SessionState.콜ID = Me.GetCallGrid().CurrentRow.Cells("콜ID").Value
        SessionState.접수ID = 0
        SessionState.주문자명 = ""

        Dim strTotalSQL As String = ""

        strTotalSQL = "SELECT * FROM TB_HISTORY_E"

        strTotalSQL = strTotalSQL & " WHERE 주문번호 = " & Me._recordId

        SessionState.주문자명 = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strTotalSQL)

        SessionState.주문매장 = ""

        SessionState.주문메뉴 = ""

        SessionState.출발지명 = Me.GetCallGrid().CurrentRow.Cells("출발지").Value.ToString

        SessionState.출발지X = Me.GetCallGrid().CurrentRow.Cells("출발지코드X").Value.ToString

        SessionState.실주행정산 = 0

        SessionState.출발지Y = 0

        SessionState.할증금액 = CLng(Val(Me.GetCallGrid().CurrentRow.Cells("주문자전화").Value.ToString))

        SessionState.출발지변경필요 = False

        If Me.CustomerToken = "" Then
            SessionState.도착지콜센터ID = SessionState.Name
            SessionState.도착지정보 = SessionState.Path2
        Else

            SessionState.도착지콜센터ID = Me.CustomerToken
            SessionState.도착지정보 = Me._storeCode

        End If

        Dim strAoutDestination As String

        strAoutDestination = Me.GetCallGrid().CurrentRow.Cells("도착지").Value.ToString

        SessionState.도착지명 = Trim(Replace(strAoutDestination, "(출발)", "", 1, -1))

        SessionState.사용자강제배차 = False

        Dim strVoiceOption As String = Me.GetCallGrid().CurrentRow.Cells("직접선택").Value.ToString.Trim

        Select Case strVoiceOption

            Case "행선지 동의 요청"
                SessionState.행선지동의구분 = 0

            Case "행선지 동의'"
                SessionState.행선지동의구분 = 1

            Case Else
                SessionState.행선지동의구분 = 2
        End Select

        Dim strCallCenterID As String = Trim(Replace(Me.GetCallGrid().CurrentRow.Cells("콜센터아이디").Value.ToString, "앱호출", "", 1, -1))

        Dim intDriverSelPosition As Integer = -1

        If Me.GetDriverGrid().RowCount > 0 Then

            Dim intRowIndex As Integer

            For intRowIndex = 0 To Me.GetDriverGrid().RowCount - 1

                If Me.GetDriverGrid().Rows(intRowIndex).Cells("ID").Value = Me._recordId Then
                    intDriverSelPosition = intRowIndex
                    Exit For
                End If
            Next

        End If

        If intDriverSelPosition > -1 Then

            SessionState.기사전화번호 = Me.GetDriverGrid().Rows(intDriverSelPosition).Cells("추천기사1").Value.ToString.Trim

            SessionState.기사번호 = Me.GetDriverGrid().Rows(intDriverSelPosition).Cells("추천기사2").Value.ToString.Trim

            If SessionState.기사전화번호 <> "" Then
                SessionState.기사전화번호 = SessionState.기사전화번호.Replace("'", "")
            End If

            SessionState.기사상태 = Me.GetDriverGrid().Rows(intDriverSelPosition).Cells("추천기사3").Value.ToString.Trim

            If SessionState.기사전화번호 <> "" Then

                SessionState.기사번호 = SessionState.기사번호.Replace("'", "")

                If SessionState.기사상태 <> "" Then
                    SessionState.기사번호 = SessionState.기사번호.Replace(SessionState.기사상태, "")
                End If
            End If

            SessionState.주문자명 = Me.GetDriverGrid().Rows(intDriverSelPosition).Cells("추천기사4").Value.ToString.Trim
            SessionState.로그인키 = Me.GetDriverGrid().Rows(intDriverSelPosition).Cells("추천기사5").Value.ToString.Trim

        End If

        SessionState.바로전화저장 = False

        Me.IsLoadingLocked = True
        SessionState.사용자강제배차 = False

        frm_대리점_상점_주문위치변경_202311통합.ShowDialog()

        frm_대리점_상점_주문위치변경_202311통합.Dispose()


        Dim strOrderAmount As String

        Dim strReqeustPrevCenter As String

        Dim strAddress As String

        If SessionState.사용자강제배차 = False Then

            If Me.GetContentPanel3().Visible = True Then
                화면_가장기본적으로_초기화_20170620()
            End If

            Call 초기화면버턴누른효과(0, 1)

            _isReceiving = False

            Exit Sub

        End If


        Dim strTotalUpdatSQL As String = ""

        strTotalUpdatSQL = "update T_CALLS set "

        strOrderAmount = SessionState.주문금액.Replace(",", "")

        strAddress = ""
        strReqeustPrevCenter = ""

        If SessionState.할증금액 <> 0 Then
            strAddress = Str(SessionState.할증금액).Trim
        End If

        If SessionState.할증금액 <> 0 Then
            strReqeustPrevCenter = "할증요금 " & Format(SessionState.할증금액, "#,#") & "원 첨가"
        End If

        If SessionState.결제방법 <> "" Then
            SessionState.결제방법 = SessionState.결제방법.Replace(SessionState.회사명, "")
        End If

        If SessionState.결제방법2.Trim <> "" Then

            If SessionState.결제방법2 <> SessionState.결제방법 Then

                strOrderAmount = SessionState.결제방법 & "," & SessionState.결제방법2 & "콜접수"
            Else

                strOrderAmount = SessionState.결제방법

            End If
        Else

            strOrderAmount = strOrderAmount & SessionState.결제방법

        End If


        strTotalUpdatSQL = strTotalUpdatSQL & "" & strOrderAmount & strReqeustPrevCenter & ""

        strTotalUpdatSQL = strTotalUpdatSQL & "추가요금 = " & SessionState.추가요금 & ","

        strTotalUpdatSQL = strTotalUpdatSQL & "PAYMENT = N'" & Replace(SessionState.결제방법, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "PAYMENT2 = N'" & Replace(SessionState.결제방법2, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "주문매장 = N'" & Replace(SessionState.주문매장, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "주문메뉴 = N'" & Replace(SessionState.주문메뉴, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "할증금액 = " & strAddress & ","

        strTotalUpdatSQL = strTotalUpdatSQL & "할증사유 = '" & Replace(SessionState.할증사유, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "인수자명 = N'" & Replace(SessionState.인수자명, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "회사명 = N'" & Replace(SessionState.회사명, "'", "''") & "',"

        strTotalUpdatSQL = strTotalUpdatSQL & "실주행정산 = " & SessionState.실주행정산 & ","

        Select Case SessionState.실주행정산

            Case 0, 1
                strTotalUpdatSQL = strTotalUpdatSQL & "경유지출발지 = '(,)',"

                strTotalUpdatSQL = strTotalUpdatSQL & "경유지도착지 = '(,)'"

        End Select

        strTotalUpdatSQL = strTotalUpdatSQL & " WHERE 콜ID = " & Me._recordId

        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(strTotalUpdatSQL) <> -1 Then

        Else
            MsgBox("첨가요금 업데이트 실패", MsgBoxStyle.Critical)
        End If

        If Me.GetContentPanel3().Visible = True Then
            화면_가장기본적으로_초기화_20170620()
        End If

        Call 초기화면버턴누른효과(0, 1)

        _isReceiving = False


        전표_접수내역다시보기_20170720()


    End Sub


End Class


End Namespace
