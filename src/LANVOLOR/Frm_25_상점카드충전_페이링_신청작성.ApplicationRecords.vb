' Handles the form's two database writes for a pairing application, both built as SQL text whose
' string values pass through SqlQuote. The delete handler asks for confirmation, marks the
' selected row in laundry as deleted with a timestamp, then reloads the store data. The recording
' method fixes the charge type and bonus amount, assembles an INSERT into laundry_history in the
' shared session query buffer, runs it, and closes the form on success.
Namespace LANVOLOR
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    Private Sub OnDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        ' Any answer other than Yes returns before any SQL runs, so nothing changes.
        If MsgBox("페이링 신청 내역을 삭제하시겠습니까?", vbYesNo) = vbYes Then
            'Nothing
        Else
            Exit Sub
        End If

        ' The session's date and time are joined with a space and stored as the deletion time.
        Dim sNow As String = Monitoring.SessionState.CurrentDate & " " & Monitoring.SessionState.CurrentTime

        Dim sSql As String = ""
        ' The row is kept and only flagged with 삭제여부='Y'; it is matched by fidx equal to
        ' SelectedRowIndex as text.
        sSql = "UPDATE laundry Set "
        sSql = sSql & " 삭제구분일시='" & SqlQuote(sNow) & "'," & vbCrLf
        sSql = sSql & " 삭제여부='Y'," & vbCrLf & " " & Monitoring.SessionState.Title & "" & SqlQuote(Monitoring.SessionState.UserName) & vbCrLf & " WHERE fidx='" & CStr(Me.SelectedRowIndex) & "'"
        ' Only a return value of exactly 1 counts as success; any other value shows the error.
        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(sSql) = 1 Then
            'Nothing
        Else
            ' The store data is reloaded afterwards whether or not the update succeeded.
            MsgBox("삭제오류", vbCritical)
        End If
        '----------------------------------------------------------------------
        Call 카드충전_상점자료_읽어오기()


    End Sub

    ''' <summary>
    ''' ChargeType and _bonusAmount are overwritten with 2 and 0 before the query is built, so the
    ''' inserted row always carries those values whatever the form held.
    ''' </summary>
    Public Sub 카드충전_상점자료_기록하기()

        ChargeType = CInt("2")
        _bonusAmount = CInt("0")
        '----------------------------------------------------------------------------------
        Monitoring.SessionState.queryText = ""
        Monitoring.SessionState.queryText = "INSERT INTO laundry_history" & vbCrLf
        Monitoring.SessionState.queryText &= " ( FIDX, FID, FNAME," & vbCrLf
        Monitoring.SessionState.queryText &= "   대표자, 대표자2, 사업자번호, 전화, 핸드폰, 일반전자세금계산서Email," & vbCrLf
        Monitoring.SessionState.queryText &= "   입금은행, 입금은행계좌, 예금주, FileName, 발행순번, 특정일," & vbCrLf
        Monitoring.SessionState.queryText &= "   고정세금계산서시작일, 발행구분, 출금주기, 수수료, 수수료율, 수수료2," & vbCrLf
        Monitoring.SessionState.queryText &= "   (날짜), (UIDX), (수정일시), (수정자), (이력구분) ) " & vbCrLf
        Monitoring.SessionState.queryText &= " VALUES(" & vbCrLf
        ' Values are appended in a fixed order that lines up, position by position, with the
        ' column list above; a new column needs its value at the same position.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(ServiceKey) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Monitoring.SessionState.UserName) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(StoreName) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(OwnerName) & "', " & vbCrLf
        ' Strings.Left returns the whole string when it has fewer than six characters.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Strings.Left(ResidentNumber, 6)) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(AccountHolder) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(BusinessType) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(BusinessItem) & "', " & vbCrLf
        ' Of the card number only its last four digits are kept, as of the resident number above
        ' only its first six (the birth date); every other field is saved as it stands.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Strings.Right(CardNumber.Trim(), 4)) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(ExpiryYear) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(ExpiryMonth) & "', " & vbCrLf
        ' These numeric values go through CStr instead of SqlQuote because an integer's text holds
        ' no quote, but they are still written inside quotes.
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & CStr(ChargeType) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & CStr(_bonusAmount) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & CStr(SelectedRowIndex) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Monitoring.SessionState.카드충전발행구분) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(BusinessNumber) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Address1) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Phone) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(MobilePhone) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Email) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(Monitoring.SessionState.CurrentDate) & "', " & vbCrLf
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & " '" & SqlQuote(ErrorMessage) & "'" & vbCrLf
        Monitoring.SessionState.queryText &= ")"

        ' Any return value other than -1 is taken as success here, so a return of 0 still shows
        ' the message and closes the form.
        If Not (DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(Monitoring.SessionState.queryText) = -1) Then
            MsgBox("변경되었습니다.", vbOKOnly)
            Me.Close()
        Else
            ' On failure the form stays open with its fields intact.
            MsgBox("변경오류", vbCritical)
        End If
        '----------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Doubling each single quote keeps a value inside one SQL literal, for example O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Class
End Namespace
