' Charges a shop point card through Payring from this form's input boxes. 충전하기 checks the amount
' and picks the card. The card is a typed or preselected card number, or a card ID key, depending
' on the mode. It then builds a validity string (year text plus a two-digit month) and an
' installment value, and calls Payring카드충전. An empty return leads to a TB_PAY_STORE3 lookup that
' decides whether to offer a payment memo. A non-empty return is shown with a trace string built
' along the way.
Namespace LANVOLOR
Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits Form

    Public Sub 충전하기(ByVal I_종류1_카드번호2_카드ID As Integer)
        'I_종류 = 1 :: (카드번호 사용하기), 0 :: (카드번호 미사용하기)

        On Error Resume Next

        ' Val of blank or non-numeric text gives 0, so empty input is rejected here as well as a
        ' real zero.
        If Val("" & GetAmountInput().TextNoComma) = 0 Then
            MsgBox("충전금액을 확인해주세요", vbCritical)
            Exit Sub
        End If

        ' The upper bound is inclusive: 999999 passes, while 1000000 clears the box and stops.
        If Val("" & GetAmountInput().TextNoComma) > 999999 Then
            MsgBox("[집계] 금액입력 범위를 초과하였습니다.", vbCritical)
            GetAmountInput().Text = ""
            Exit Sub
        End If

        Dim I_플래그 As Boolean
        Dim SaveValue1 As String = ""
        Dim I금액 As Long, I_적용일자 As String
        Dim I_카드번호 As String = "", I_유효기간 As String, I_카드인증처리 As String, S인증번호 As String, 년월월 As String, I_카드KEY As String
        Dim strSQL_CardData As String
        Dim I_충전기록 As String

        년월월 = Str(Monitoring.SessionState.loginDate).Trim


        I금액 = Val(GetAmountInput().TextNoComma)
        I_카드KEY = ""
        I_충전기록 = ""

        ' A value of 1 selects card-number mode; any other value takes the card ID branch.
        If I_종류1_카드번호2_카드ID = 1 Then
            ' The text "미사용" in the second box means the number is not typed, so the preselected
            ' card number is used instead. I_충전기록 only collects labels for the error message at
            ' the end.
            If GetCardNumberBox2().Text.Trim = "미사용" Then
                I_카드번호 = Bootstrap.Initializer.SelectedCardNumber
                I_충전기록 += "꼬미카드_사용합니다#"
            Else

                I_카드번호 = GetCardNumberBox1().Text.Trim & GetCardNumberBox2().Text.Trim & GetCardNumberBox3().Text.Trim & GetCardNumberBox4().Text.Trim
                ' Fewer than 16 concatenated characters is labelled as the 15-digit form.
                If I_카드번호.Length < 16 Then
                    I_충전기록 += "카드번호_15자리"
                Else
                    I_충전기록 += "카드번호_16자리"
                End If
            End If


        Else

            I_카드KEY = GetCardIdBox().Text.Trim
            If I_카드KEY.Trim = "" Then
                I_충전기록 += "회원카드번호_NONE_"
                If GetCardNumberBox2().Text.Trim = "미사용" Then
                    I_카드번호 = Bootstrap.Initializer.SelectedCardNumber
                    I_충전기록 += "꼬미_사용합니다_"
                Else

                    I_카드번호 = GetCardNumberBox1().Text.Trim & GetCardNumberBox2().Text.Trim & GetCardNumberBox3().Text.Trim & GetCardNumberBox4().Text.Trim
                    If I_카드번호.Length < 16 Then
                        I_충전기록 += "카드번호_15자리"
                    Else
                        I_충전기록 += "카드번호_16자리"
                    End If
                End If

                I_카드번호 = Bootstrap.Initializer.SelectedCardNumber
            Else
                I_충전기록 += "회원카드_KEY_입력_"
            End If

        End If

        I_적용일자 = GetExpiryYearBox().Text
        ' Pads the month to two digits: month 3 gives 100+3=103, which becomes " 103", is trimmed
        ' to "103", and Mid from position 2 yields "03"; month 12 gives "12".
        I_카드인증처리 = Mid(Str(100 + Val(GetExpiryMonthBox().Text)).Trim, 2, 2)
        I_유효기간 = GetExpiryYearBox().Text & Mid(Str(100 + Val(GetExpiryMonthBox().Text)).Trim, 2, 2)
        I_플래그 = False
        Dim I_인증번호사용 As Integer = 0

        If I_종류1_카드번호2_카드ID = 1 Then

            ' "확인" maps to 0; otherwise the 0-based list position is shifted by one, so the first
            ' entry sends 1.
            If GetInstallmentCombo().Text = "확인" Then
                I_인증번호사용 = 0 '확인
            Else
                I_인증번호사용 = GetInstallmentCombo().SelectedIndex + 1 'NO값
            End If

        Else
            '카드ID 카드충전
            If GetCardIdInstallmentCombo().Text = "확인" Then
                I_인증번호사용 = 0 '확인
            Else
                I_인증번호사용 = GetCardIdInstallmentCombo().SelectedIndex + 1 'NO값
            End If

        End If

        S인증번호 = ""
        SaveValue1 = Payring카드충전(Monitoring.SessionState.pid, I금액, I_카드번호, I_유효기간, I_플래그, S인증번호, I_인증번호사용, I_카드KEY)

        Dim IInt As Long

        ' An empty result leads to checking whether a store record exists for this terminal pair
        ' and card number.
        If SaveValue1 = "" Then
            strSQL_CardData = ""
            strSQL_CardData = strSQL_CardData & " select "
            strSQL_CardData = strSQL_CardData & "    (select STORE_ID from TB_PAY_STORE3 "
            ' Single quotes are doubled so each value stays inside its SQL string literal.
            strSQL_CardData = strSQL_CardData & " where tid = '" & Replace(Monitoring.SessionState.Title, "'", "''") & "' and tid2 = '" & Replace(Monitoring.SessionState.tid2, "'", "''") & "' and PAY_STORE3 = '" & Replace(I_카드번호, "'", "''") & "'"
            strSQL_CardData = strSQL_CardData & " ) as store_id "

            ' A missing row or a NULL reads as empty, and Val turns that into 0.
            IInt = Val("" & DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(strSQL_CardData))

            ' Zero means no matching record and is treated as a failed payment; the form closes
            ' whether or not the memo is recorded.
            If IInt = 0 Then
                If MsgBox("결제가 실패되었습니다.[결제기록] 메모를 하시겠습니까?", MsgBoxStyle.YesNo) = vbYes Then
                    카드충전_상점자료_기록하기(I_카드번호, I_적용일자, I_카드인증처리)
                    Me.Close()
                Else
                    Me.Close()
                End If
            Else
                ' A found record stops here without closing the form, so the charge can be
                ' checked.
                MsgBox("카드충전 확인이 필요합니다.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Else
            ' Adds the trace labels, the mode and both terminal identifiers to the returned text.
            MsgBox(SaveValue1 & I_충전기록 & "   " & I_종류1_카드번호2_카드ID & Monitoring.SessionState.Title & "   " & Monitoring.SessionState.tid2, MsgBoxStyle.Critical)
        End If



    End Sub


End Class
End Namespace
