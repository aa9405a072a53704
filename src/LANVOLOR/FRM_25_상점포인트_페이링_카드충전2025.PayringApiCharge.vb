Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
    Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
        Inherits System.Windows.Forms.Form

        Function Payring카드충전(s상점ID As String, l금액 As Long, s카드번호 As String, s카드만료YYMM As String,
                                     b기본카드로저장 As Boolean,
                                     S_카드종류 As String, I_할부개월 As Integer, S_상점_카드ID As String) As String

            대리점_카드수수료_읽어오기()

            If _agencyCode.EndsWith("%") Then
                _agencyCode = _agencyCode.Substring(0, _agencyCode.Length - 1)
            End If

            If Int(Val(_agencyCode) * 10) < 1 Then
                _agencyCode = "2.5"
            End If

            If Int(Val(_agencyName) * 10) < 1 Then
                _agencyName = "0"
            End If

            If Int(Val(_cardCode) * 10) < 1 Then
                _cardCode = "2"
                _cardNumberText = ""
            End If

            If Int(Val(_cardFeeText) * 10) < 1 Then
                _cardFeeText = "0"
                _cardName = ""
            End If

            Dim laon_점수수료 As Integer = 0
            Dim laon_할인수수료 As Integer = 0
            Dim laon_할부수수료 As Integer = 0
            Dim laon_보류 As Integer = 0
            Dim laon_잠금 As Integer = 0

            Dim s수수료율 As String

            Dim nn_수수료 As Integer = CInt(Int(Val(_agencyCode) * 10) - Int(Val(_agencyName) * 10) - Int(Val(_cardCode) * 10) - Int(Val(_cardFeeText) * 10))

            If nn_수수료 < 22 Then
                nn_수수료 = 22

                Dim nn_할인 As Integer = CInt(Int(Val(_agencyCode) * 10) - nn_수수료)
                _agencyName = Str(nn_할인 / 10).Trim()
                _cardCode = "2"
                _cardFeeText = "2"
            End If

            s수수료율 = Str(nn_수수료 / 10).Trim()

            laon_점수수료 = CInt(l금액 * (Val(_agencyCode) * 0.01))
            laon_보류 = CInt(l금액 * (nn_수수료 * 0.001))
            laon_할인수수료 = CInt(l금액 * (Val(_agencyName) * 0.01))
            laon_할부수수료 = CInt(l금액 * (Val(_cardCode) * 0.01))
            laon_잠금 = CInt(l금액 * (Val(_cardFeeText) * 0.01))

            Dim s_대리점ID As String = "0000"
            Dim s_직원ID As String = "0000"

            Dim token As String
            Dim s_전문_1 As String = ""

            If s상점ID = "" Or l금액 <= 0 Then Return "파라메타 오류"

            Dim defaultCardFlag As String
            defaultCardFlag = "N"
            If b기본카드로저장 Then defaultCardFlag = "Y"


            s_전문_1 = ""
            s_전문_1 = s_전문_1 & ",s카드번호='" & S_상점_카드ID & "'"
            s_전문_1 = s_전문_1 & ",요청상점ID='" & s상점ID & "'"
            s_전문_1 = s_전문_1 & ",거래금액='" & l금액 & "'"
            s_전문_1 = s_전문_1 & ",결제카드번호='" & s카드번호 & "'"
            s_전문_1 = s_전문_1 & ",결제카드만료='" & s카드만료YYMM & "'"
            s_전문_1 = s_전문_1 & ",기본카드로저장='" & defaultCardFlag & "'"
            s_전문_1 = s_전문_1 & ",결제카드사='" & S_카드종류 & "'"
            s_전문_1 = s_전문_1 & ",결제할부='" & I_할부개월 & "'"
            s_전문_1 = s_전문_1 & ",kind='" & SessionState.KindId & "'"
            s_전문_1 = s_전문_1 & ",current_user='" & SessionState.Title & "'"
            s_전문_1 = s_전문_1 & ",device_id='" & SessionState.DeviceId & "'"

            s_전문_1 = s_전문_1 & ",mu1_화면수수료='" & _agencyCode & "'"

            s_전문_1 = s_전문_1 & ",s수수료율='" & s수수료율 & "'"

            If Val(_agencyName) <> 0 Then
                laon_할인수수료 = CInt(l금액 * Val(_agencyName) * 0.01)
                s_전문_1 = s_전문_1 & ",laon_2_수수료='" & laon_할인수수료 & "'"
            End If

            If Val(_cardCode) <> 0 And _cardNumberText.Trim() <> "" Then
                laon_할부수수료 = CInt(l금액 * Val(_cardCode) * 0.01)
                s_전문_1 = s_전문_1 & ",laon_3_수수료='" & laon_할부수수료 & "'"
                s_전문_1 = s_전문_1 & ",s_할부수수료='" & _cardNumberText & "'"
            End If

            If Val(_cardFeeText) <> 0 And _cardName.Trim() <> "" Then
                laon_잠금 = CInt(l금액 * Val(_cardFeeText) * 0.01)
                s_전문_1 = s_전문_1 & ",laon_6_수수료='" & laon_잠금 & "'"
                s_전문_1 = s_전문_1 & ",s_6_법인수수료='" & _cardName & "'"
            End If

            Dim sQuery As String
            sQuery = ""
            sQuery = sQuery & " UPDATE tbl_Token_Key "
            sQuery = sQuery & vbCrLf
            sQuery = sQuery & " SET 거래구분='카드', 발생건수 = 1, "
            sQuery = sQuery & vbCrLf
            sQuery = sQuery & " laon_1_수수료=" & laon_점수수료 & ", laon_5_수수료=" & laon_보류 & ","
            sQuery = sQuery & " laon_3_수수료=" & laon_할부수수료 & ", s_할부수수료='" & SqlText(_cardNumberText) & "',"
            sQuery = sQuery & " laon_6_수수료=" & laon_잠금 & ", s_6_법인수수료='" & SqlText(_cardName) & "',"
            sQuery = sQuery & " laon_2_수수료=" & laon_할인수수료 & ","
            sQuery = sQuery & " 요청금액=" & l금액 & ", current_user='" & SqlText(SessionState.Title) & "', device_id='" & SqlText(SessionState.DeviceId) & "', 대리점ID='" & SqlText(s_대리점ID) & "', 직원ID='" & SqlText(s_직원ID) & "', 요청상점ID='" & SqlText(s상점ID) & "', 요청전문='" & SqlText(s_전문_1) & "'"
            sQuery = sQuery & " WHERE "
            sQuery = sQuery & vbCrLf
            sQuery = sQuery & " TOKEN_KEY = (SELECT MAX(TOKEN_KEY) FROM tbl_Token_Key "
            sQuery = sQuery & " WHERE 대리점ID='" & SqlText(s_대리점ID) & "'"
            sQuery = sQuery & " AND 요청상점ID='" & SqlText(s상점ID) & "'"
            sQuery = sQuery & " AND 직원ID='" & SqlText(s_직원ID) & "'"
            sQuery = sQuery & " AND 발생건수 = 0) "
            sQuery = sQuery & vbCrLf

            Dim updatedRows As Long
            updatedRows = SqlConnections.Database.ExecuteSQL(sQuery)

            If updatedRows <= 0 Then Return "실패"

            sQuery = " INSERT tbl_처리중내역 (ID,  상점ID, 처리종류) VALUES "
            sQuery = sQuery & " ('" & SqlText(s_대리점ID) & "',"
            sQuery = sQuery & "'" & SqlText(s상점ID) & "',"
            sQuery = sQuery & "'카드') "
            sQuery = sQuery & " SELECT SCOPE_IDENTITY() "


            token = ""
            token = SqlConnections.Database.GetOneValue(sQuery)

            If token.Equals("") Then Return "실패.."

            Dim s_response As String = ""
            Dim s_RSLT_CD As String = ""

            Dim pollCount As Integer = 0

            Do
                System.Threading.Thread.Sleep(1000)
                Application.DoEvents()

                sQuery = " SELECT 응답메세지 FROM 동기_결제응답 WHERE "
                sQuery = sQuery & " 토큰=" & token & " "

                s_response = SqlConnections.Database.GetOneValue(sQuery)

                If s_response.Equals("취소") Then Return ""

                If s_response.Equals("실패") Then
                    sQuery = " SELECT 간단응답 FROM 동기_결제응답 WHERE "
                    sQuery = sQuery & " 토큰=" & token & " "

                    s_response = SqlConnections.Database.GetOneValue(sQuery)

                    s_RSLT_CD = ApplicationExit.ValueConverter.X1_GET_STRING(s_response, """RSLT_CD"":""")

                    Return """RSLT_CD"":""" & s_RSLT_CD
                End If

                ' Any other answer written for the token is the processor's success.
                If s_response <> "" Then Return ""

                pollCount = pollCount + 1
            Loop While pollCount <= 30

            Return "Timeout 입니다"
        End Function

        Private Shared Function SqlText(value As Object) As String
            Return Convert.ToString(value).Replace("'", "''")
        End Function

    End Class
End Namespace
