Imports System.Runtime.InteropServices
Imports ApplicationExit
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections
Imports Media
Imports Monitoring
Imports Payments

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private 공지번호 As Long
    Private _welcomeShown As Integer
    Private _accountToken As String

    Sub 공지읽어오기()
        Dim Read_con As New SqlClient.SqlConnection
        Dim Read_Rs As SqlClient.SqlDataReader = Nothing
        Dim ReadSQLa As String
        Dim 공지제목 As String
        Dim 공지내용 As String
        Dim 공지구분 As String
        Dim 공지시리얼 As String
        Dim 읽기시작일 As String
        Dim 읽기종료일 As String

        Call 배너공지_읽어오기()

        Dim 초기화일자 As String = ValueConverter.GetNowText().Substring(0, 10)

        If Hour(Now()) >= 0 And Hour(Now()) <= 7 Then
            읽기시작일 = DateAdd("d", -1, GetCodeMaskBox().Text) & " 00:00:00"
        Else
            읽기시작일 = 초기화일자 & " 00:00:00"
        End If

        읽기종료일 = DateAdd("d", +1, 초기화일자) & " 23:59:59"
        SessionState.PubNew_Version = 0
        ReadSQLa = "select * from tblSangpumConnectInfo with (nolock)"

        If SessionState.jehu_debug_mode = "Y" Then
        Else
            ReadSQLa = ReadSQLa & " where [GUBUN] = '" & Replace(SessionState.GBN_WebSmsSend, "'", "''") & "' and [readgubun] = '" & Replace(SessionState.Title, "'", "''") & "' "
            ReadSQLa = ReadSQLa & " and senddate >= '" & 읽기시작일 & "' and senddate <= '" & 읽기종료일 & "' "
            ReadSQLa += " and memo not like '%테스트%'"
            ReadSQLa += " order by idx asc"
        End If

        Try
            Call SqlConnections.Database.GetReader(Read_con, ReadSQLa, Read_Rs)
            Do While Read_Rs.Read

                공지제목 = Read_Rs("senddate")
                공지내용 = Read_Rs("memo")
                공지구분 = Read_Rs("readgubun")
                공지시리얼 = Read_Rs("idx")
                공지번호 = Val(Read_Rs("idx"))
                SessionState.PubNew_Version = Val(Read_Rs("readgubun"))

                If SessionState.PubNew_Version = 5 Then
                    ReadSQLa = ""
                    ReadSQLa = "update tblSangpumConnectInfo "
                    ReadSQLa += "set readgubun='전체' "
                    ReadSQLa = ReadSQLa + " Where gubun='20301' and idx=" & 공지번호
                    If SqlConnections.Database.ExecuteSQL(ReadSQLa) <> -1 Then
                    Else
                        MsgBox("상점 버전 업데이트 처리 중 오류가 발생하였습니다.", vbCritical + vbOKOnly)
                    End If
                    If SessionState.JOB_GB = 1 Then

                        MciPlayer.PlayIfNotBlocked("해당프로그램을 종료하고 자동업그레이드 프로그램을 이용하여 업그레이드하세요.", "업그레이드 고지")

                    End If

                Else
                    GetHeaderPanel4().Visible = True
                    GetHeaderPanel4().Parent = Me
                    GetHeaderPanel4().BringToFront()
                    GetTotalLabel().Text = 공지제목
                    GetNoticeTextBox().Text = 공지내용

                    If SessionState.JOB_GB = 1 Then
                        Call MciPlayer.PlayIfNotBlocked("업그레이드 시 주의사항", "업그레이드 고지")
                    End If

                    '--------------- 공지 노출-------------------
                    If Not (공지내용.Trim() = "") Then
                        If (공지내용.ToLower.IndexOf("<") >= 0) Then
                            SessionState.PubNew_Version_url = 공지내용
                            SessionState.pubUpdate_urlCase = 공지내용
                            FRM_0_Url공지전달.ShowDialog()
                        End If
                    End If
                End If

            Loop
            Call SqlConnections.Database.CloseReader(Read_con, Read_Rs)
        Catch ex As Exception
            Call SqlConnections.Database.CloseReader(Read_con, Read_Rs)
            Call SettingsLoader.WriteErrorLog(Me.Name, "프로그램최신화 체크 중 오류 ", SessionState.Title, SessionState.GBN_WebSmsSend, 0, "프로그램최신화 체크 중 오류")
        End Try

    End Sub

    Sub 계좌정보표시_Welcome()
        Dim 기간설정 As Integer
        Dim 일자설정 As Long

        Dim 매출 As String
        Dim 매출정보 As String
        Dim 매출할인 As String
        Dim 할인금액 As String
        Dim 승인번호 As String

        Dim tmp_brand As String
        Dim 매출등록금액 As Long
        If Initializer.SecondCount = 1 Then

            _welcomeShown = 1

            매출 = ""
            기간설정 = 0
            매출정보 = ""
            매출할인 = ""
            할인금액 = ""
            승인번호 = ""
            매출등록금액 = 0
            일자설정 = 0

            Call AccountBalanceService.JUNGBOSETTING_Welcome(
                "지불대기정보" _
               , Initializer.FlagOne _
               , Initializer.AccountNumber _
               , Initializer.SecondText _
               , SessionState.GBN_WebSmsSend _
               , 매출 _
               , 기간설정 _
               , 매출정보 _
               , 매출할인 _
               , 할인금액 _
               , 승인번호 _
               , 매출등록금액 _
               , 일자설정 _
               , _accountToken)


            GetOrderStatusLabel().Visible = True
            Dim 로고정보 As String = ""
            Dim 로고정보_한 As String = ""
            로고정보_한 = "[ NAVER / KAKAO 결제 서비스 이용중 ] "
            If Len(Initializer.AccountNumber) > 10 Then
                로고정보 = Mid(Initializer.AccountNumber, 1, 4) & "-" & Mid(Initializer.AccountNumber, 5, 5) & "-" & Mid(Initializer.AccountNumber, 10, Len(Initializer.AccountNumber) - 9)
                GetOrderStatusLabel().Text = 로고정보_한 + Initializer.SecondText + " / 계좌번호 [ " + 로고정보
            Else
                GetOrderStatusLabel().Text = 로고정보_한 + Initializer.SecondText + " / 계좌번호 [ " + Initializer.AccountNumber
            End If

            GetTitleLabel2().BackColor = Color.FromArgb(230, 255, 230)

        Else
            If SessionState.Count2 = 1 Then
                '--------------------------------------------------------------------------
                If SessionState.global_kvancatid = 1 Then
                    tmp_brand = SessionState.brand_info_fp
                    Select Case tmp_brand
                        Case "001005"
                            SessionState.global_kvan_brand_name = "KV그룹+EG"
                        Case "001036"
                            SessionState.global_kvan_brand_name = "KV그룹+GS"
                        Case "001054"
                            SessionState.global_kvan_brand_name = "KV그룹+KIS"
                        Case "001103"
                            SessionState.global_kvan_brand_name = "KV그룹+한网"
                        Case "001112"
                            SessionState.global_kvan_brand_name = "KV그룹+BC"
                        Case "001197"
                            SessionState.global_kvan_brand_name = "KV그룹+KCP"
                        Case Else
                    End Select

                    GetOrderStatusLabel().Visible = True

                    Dim formattedTid As String = ""
                    If Len(SessionState.pub_kvan_info) > 10 Then
                        formattedTid = Mid(SessionState.pub_kvan_info, 1, 4) & "-" & Mid(SessionState.pub_kvan_info, 5, 5) & "-" & Mid(SessionState.pub_kvan_info, 10, Len(SessionState.pub_kvan_info) - 9)
                        GetOrderStatusLabel().Text = "" & SessionState.global_kvan_brand_name & "  TID " & formattedTid & "" & SessionState.Email & ""
                    Else
                        GetOrderStatusLabel().Text = "" & SessionState.global_kvan_brand_name & "  TID " & SessionState.pub_kvan_info & "" & SessionState.Email & ""
                    End If
                Else
                    GetOrderStatusLabel().Visible = True
                    GetOrderStatusLabel().Text = "[ NAVER / KAKAO 결제 서비스 이용중 ] " & SessionState.global_kvan_brand_name & "  TID " & SessionState.Phone & "" & SessionState.Email & ""
                End If
                '--------------------------------------------------------------------------
            Else
                GetOrderStatusLabel().Visible = False
            End If
        End If
    End Sub

    Private Sub OnTimerTick(sender As Object, e As EventArgs) Handles PollTimer2.Tick
        GetPollTimer2().Stop()

        '지난 영업일에대한 처리를 실행한다.
        Call 영업시간확인()

        SettingsLoader.LoadRecord(SessionState.Title)
        계좌정보표시_Welcome()
    End Sub

    <ComVisible(True)>
    Partial Public Class ScriptInterface
    End Class
End Class
End Namespace
