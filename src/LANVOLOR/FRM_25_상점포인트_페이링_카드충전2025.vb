' Shows a stored card in masked form, takes new card and expiry input one key at a time, and loads
' and saves a store's automatic point-charge setting. Card and expiry boxes accept digits only and
' pass focus along a chain: group 1, 2, 3, 4, then month, then year. The auto-charge setting is
' one t_point_pggroup row with pid '03', keyed by SessionState.Title and SessionState.UserCode. It
' is read into the amount field, the balance field and the checkbox, and saved by deleting that
' row and inserting it again. Several buttons set a SessionState value and close the form. Every
' value put into SQL text goes through SqlQuote.
Imports System.Data.SqlClient
Imports Monitoring
Imports Bootstrap
Imports DataAccess
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Cmb_아이디사용_할부개월 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label


    ''' <summary>
    ''' Drops any key that is neither a digit nor a control character, so Backspace and other
    ''' control keys still edit the box.
    ''' </summary>
    Private Sub OnDigitsOnlyKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_카드번호1.KeyPress, TXT_카드번호2.KeyPress, TXT_카드번호3.KeyPress, TXT_카드번호4.KeyPress, TXT_유효기간월.KeyPress, TXT_유효기간년.KeyPress
        If (Char.IsDigit(e.KeyChar) = False) And (Char.IsControl(e.KeyChar) = False) Then    '숫자이외엔 동작않게 하기
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This runs on KeyUp, so the text already holds the typed character; when the fourth digit
    ''' lands, focus jumps to the next group.
    ''' </summary>
    Private Sub OnFirstGroupKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TXT_카드번호1.KeyUp
        If TXT_카드번호1.Text.Length = 4 Then
            TXT_카드번호2.Focus()
        End If
    End Sub

    Private Sub OnSecondGroupKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TXT_카드번호2.KeyUp
        If TXT_카드번호2.Text.Length = 4 Then
            TXT_카드번호3.Focus()
        End If
    End Sub

    Private Sub OnThirdGroupKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TXT_카드번호3.KeyUp
        If TXT_카드번호3.Text.Length = 4 Then
            TXT_카드번호4.Focus()
        End If
    End Sub

    Private Sub OnFourthGroupKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TXT_카드번호4.KeyUp
        If TXT_카드번호4.Text.Length = 4 Then
            TXT_유효기간월.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The month is checked only once it has exactly two characters, so typing "7" alone does
    ''' nothing. "07" gives Val 7 and moves to the year box, while "00" or "13" shows the message,
    ''' clears the box and keeps focus there.
    ''' </summary>
    Private Sub OnMonthKeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TXT_유효기간월.KeyUp
        If TXT_유효기간월.Text.Length = 2 Then
            If (Val(TXT_유효기간월.Text) > 0) And (Val(TXT_유효기간월.Text) < 13) Then
                TXT_유효기간년.Focus()
            Else
                MsgBox(">>월은 '01월~12월'까지 입력바랍니다.", MsgBoxStyle.Critical)
                TXT_유효기간월.Text = ""
                TXT_유효기간월.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets g충전선택구분 to 3 before saving, and the same value is set by the card-add buttons.
    ''' </summary>
    Private Sub OnSaveAutoChargeClick(sender As System.Object, e As System.EventArgs) Handles Btn_카드_자동충전_설정.Click
        SessionState.g충전선택구분 = 3

        '-----------------------------------------------
        '- 카드 1번째로 지정
        '-----------------------------------------------
        상점카드충전설정테이블_추가및변경하기()
        MsgBox("카드1번째로 변경되었습니다. '카드수정하기'창을 닫아 카드정보를 다시 읽어오게 해주십시오", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Loads agency card-fee data into private fields, where both mid and cardname must equal
    ''' SessionState.Title. The fields are reset first, so with no matching row _agencyCode stays
    ''' "알수없음" and the others stay empty. _feeRate is not reset and keeps its earlier value.
    ''' </summary>
    Public Sub 대리점_카드수수료_읽어오기()
        Dim ds2 As SqlDataReader = Nothing
        Dim sqlconn2 As New SqlConnection
        Dim sql As String

        _agencyCode = "알수없음"
        _agencyName = ""
        _cardCompany = ""
        _cardNumberText = ""
        _cardCode = ""
        _cardName = ""
        _cardFeeText = ""

        sql = "SELECT * FROM t_Agency_kocesApi"
        sql = sql & " WHERE mid='" & SqlQuote(SessionState.Title) & "' and cardname='" & SqlQuote(SessionState.Title) & "'"

        Try
            SqlConnections.DbConnection1.GetReader(sqlconn2, sql, ds2)
            ' Each row overwrites the fields, so with several matches the last row read wins.
            Do While (ds2.Read())
                ' Concatenating with "" turns a NULL into "", which Val reads as 0; CInt then
                ' rounds, so "3.5" becomes 4.
                _feeRate = CInt(Val("" & ds2("agencyrate")))
                ' CStr on a NULL column throws, and the Catch is reached with only some of the
                ' fields filled in.
                _agencyCode = CStr(ds2("mid"))
                _agencyName = CStr(ds2("agencyname"))
                _cardCompany = CStr(ds2("cardcompany"))
                _cardNumberText = CStr(ds2("cardno"))
                _cardCode = CStr(ds2("cardcode"))
                _cardName = CStr(ds2("cardname"))
                _cardFeeText = CStr(ds2("agencycmsfee"))
            Loop
            SqlConnections.DbConnection1.CloseReader(sqlconn2, ds2)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' The reader is closed on the error path as well as after the loop.
            SqlConnections.DbConnection1.CloseReader(sqlconn2, ds2)
        End Try

    End Sub

    Private Sub HandleUnusedEvent(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub OnConfirmClick(sender As System.Object, e As System.EventArgs) Handles Btn_확인.Click
        lab결제여부.Visible = True
    End Sub

    Private Sub OnNoOpClick1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub OnNoOpClick2(sender As System.Object, e As System.EventArgs)

    End Sub

    '-----------------------------------------------------------------------------------------
    '- 이전기록을 읽어와 입력 데이터에 표시
    '-----------------------------------------------------------------------------------------
    Public Sub 카드내역표시하기(I_선택카드 As Integer)
        Dim i As Integer

        ' Clears every input first, so no earlier card's values stay on screen when no card number
        ' is stored.
        Me.TXT_유효기간년.Text = ""
        Me.TXT_유효기간월.Text = ""
        Me.TXT_카드번호1.Text = ""
        Me.TXT_카드번호2.Text = ""
        Me.TXT_카드번호3.Text = ""
        Me.TXT_카드번호4.Text = ""
        Me.Label카드번호.Text = ""

        Me.Label결제카드번호.Text = "●●●●-●●●●-●●●●-●●●●"

        '카드번호 표시하기
        If Not Initializer.SelectedCardSequence.Trim = "" Then
            ' A selected card sequence shows the circle marker and puts the sequence in Label카드번호;
            ' without one, the placeholder label is shown instead.
            Me.PicCircle2.Visible = True
            Me.Label카드번호_아이폰위.Visible = False

            Me.Label보호카드번호.Text = ""
            Me.Label카드번호.Text = Initializer.SelectedCardSequence
        Else
            Me.PicCircle2.Visible = False
            Me.Label카드번호_아이폰위.Visible = True
        End If

        '카드번호가 있으면 채워주기
        If Initializer.SelectedCardNumber.Trim.Length > 14 Then
            ' The padding is written back into Initializer.SelectedCardNumber itself. For a
            ' 15-digit value "123456789012345", group 1 becomes "1234" and Mid from position 13
            ' gives "345|".
            Initializer.SelectedCardNumber = Initializer.SelectedCardNumber & "|||||||||||"  '문자취소 길이가 0보다 크게 하여 에러를 방지
            Me.TXT_카드번호1.Text = Mid(Initializer.SelectedCardNumber, 1, 4)
            ' Only the first and last groups come from the stored number; the middle two are
            ' always shown masked.
            Me.TXT_카드번호2.Text = "●●●●"
            Me.TXT_카드번호3.Text = "●●●●"
            Me.TXT_카드번호4.Text = Mid(Initializer.SelectedCardNumber, 13, 4)
            Me.TXT_유효기간년.Text = Initializer.SelectedCardExpiryYear
            ' The month is taken from Initializer.FifteenthText, and the year from
            ' SelectedCardExpiryYear.
            Me.TXT_유효기간월.Text = Initializer.FifteenthText
            Me.Label보호카드번호.Text = TXT_카드번호1.Text & "-" & TXT_카드번호2.Text & "-" & TXT_카드번호3.Text & "-" & TXT_카드번호4.Text
        End If

        '카드사 선택 색칠
        Me.btn_카드선택1.ForeColor = Color.FromArgb(255, 255, 192)
        Me.btn_카드선택2.ForeColor = Color.FromArgb(255, 255, 192)
        Me.btn_카드선택3.ForeColor = Color.FromArgb(255, 255, 192)
        Me.btn_카드선택4.ForeColor = Color.FromArgb(255, 255, 192)

        Me.btn_카드선택1.BackgroundImage = Me.btn카드5.BackgroundImage  '=> 기본색 표시
        Me.btn_카드선택2.BackgroundImage = Me.btn카드5.BackgroundImage  '=> 기본색 표시
        Me.btn_카드선택3.BackgroundImage = Me.btn카드5.BackgroundImage  '=> 기본색 표시
        Me.btn_카드선택4.BackgroundImage = Me.btn카드5.BackgroundImage  '=> 기본색 표시

        ' All four buttons were first reset to btn카드5's image, so only the chosen button, numbered
        ' 1 to 4, gets Button7's image and dark red. Any other value leaves all four in the
        ' default look.
        Select Case I_선택카드
            Case 1
                Me.btn_카드선택1.ForeColor = Color.FromArgb(192, 0, 0)
                Me.btn_카드선택1.BackgroundImage = Me.Button7.BackgroundImage
            Case 2
                Me.btn_카드선택2.BackgroundImage = Me.Button7.BackgroundImage
                Me.btn_카드선택2.ForeColor = Color.FromArgb(192, 0, 0)
            Case 3
                Me.btn_카드선택3.BackgroundImage = Me.Button7.BackgroundImage
                Me.btn_카드선택3.ForeColor = Color.FromArgb(192, 0, 0)
            Case 4
                Me.btn_카드선택4.BackgroundImage = Me.Button7.BackgroundImage
                Me.btn_카드선택4.ForeColor = Color.FromArgb(192, 0, 0)
        End Select


    End Sub

    Public Sub 상점포인트_카드_자동충전여부_읽어오기20250302()

        Dim sql As String = ""
        Dim ds2 As SqlDataReader = Nothing
        Dim sqlconn2 As New SqlConnection
        ' Zero defaults mean that when no row is found the fields show 0 and the checkbox ends
        ' unchecked.
        _autoChargeFlag = 0  '->자동충전 여부 체크상태(1/2)
        _autoChargeAmount = 0  '->자동충전 금액
        _autoChargeMaximum = 0  '->자동충전 포인트비율

        sql = "SELECT *"
        sql = sql & " from t_point_pggroup"
        sql = sql & " WHERE pid='03'"
        sql = sql & " and pid4=''"
        sql = sql & " and pid2='" & SqlQuote(SessionState.Title) & "' and pid3='" & SqlQuote(SessionState.UserCode) & "'"
        Try
            SqlConnections.DbConnection1.GetReader(sqlconn2, sql, ds2)
            ' Only the first matching row is read. Values are stored as text and go back through
            ' Val, so a NULL or a non-number reads as 0.
            If ds2.Read Then
                _autoChargeFlag = CInt(Val("" & ds2("etc99")))  '->자동충전 여부 체크상태(1/2)
                _autoChargeAmount = CInt(Val("" & ds2("detail_info")))  '->자동충전 금액
                _autoChargeMaximum = CInt(Val("" & ds2("description")))  '->자동충전 포인트비율
            End If
            SqlConnections.DbConnection1.CloseReader(sqlconn2, ds2)

            ' The screen is updated only after the reader is closed. On an exception the controls
            ' are left as they were.
            NUM_자동추가금액.Text = CStr(_autoChargeAmount)
            num_대리점포인트유지잔액.Text = CStr(_autoChargeMaximum)

            ' Only etc99 = 1 counts as enabled; 2, 0 or any other value unchecks the box.
            If _autoChargeFlag = 1 Then
                CHK_자동충전설.Checked = True
            Else
                CHK_자동충전설.Checked = False
            End If

        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(sqlconn2, ds2)
            ' The error is written to the log, not shown to the user.
            SettingsLoader.WriteErrorLog("_에러", "MD_상점카드결제설정_읽어오기", SessionState.Title, SessionState.UserCode, 0, "상점포인트_카드_자동충전여부_읽어오기")
        End Try

    End Sub

    Public Sub 상점카드충전설정테이블_추가및변경하기()
        ' The store id is FranchiseCode and StoreCode joined by "_". It goes into etc10 and
        ' narrows the delete below.
        Dim ms_상점아이디 As String = SessionState.FranchiseCode & "_" & SessionState.StoreCode
        Dim sqlstr As String = ""

        sqlstr = "DELETE FROM t_point_pggroup WHERE pid='03'"
        sqlstr = sqlstr & " and etc10='" & SqlQuote(ms_상점아이디) & "'"
        sqlstr = sqlstr & " and pid2='" & SqlQuote(SessionState.Title) & "' and pid3='" & SqlQuote(SessionState.UserCode) & "';"

        ' The delete runs whether or not a row exists, and its result leads to no action.
        If SqlConnections.DbConnection1.ExecuteSQL(sqlstr) = 1 Then

        Else

        End If

        ' When the box is unchecked, the save stops after the delete, so turning auto-charge off
        ' removes the row entirely.
        If CHK_자동충전설.Checked = True Then

        Else
            Exit Sub
        End If

        ' pid4 is written as '', which is the condition the read query uses to find this row
        ' again.
        sqlstr = "INSERT INTO t_point_pggroup (pid,pid2,pid3,pid4,detail_info,description,etc10,etc99)"
        sqlstr = sqlstr & " VALUES ('03',"
        sqlstr = sqlstr & "'" & SqlQuote(SessionState.Title) & "',"   'pid2
        sqlstr = sqlstr & "'" & SqlQuote(SessionState.UserCode) & "','',"   'pid3, pid4
        ' Amounts are stored without thousands separators as quoted text; the read side turns them
        ' back into numbers with Val.
        sqlstr = sqlstr & "'" & SqlQuote(Me.NUM_자동추가금액.TextNoComma) & "',"   'detail_info
        sqlstr = sqlstr & "'" & SqlQuote(Me.num_대리점포인트유지잔액.TextNoComma) & "',"   'description
        sqlstr = sqlstr & "'" & SqlQuote(ms_상점아이디) & "',"   'etc10
        sqlstr = sqlstr & "'1' )"   'etc99 자동충전 사용상태

        ' Only a return of -1 from ExecuteSQL is treated as a failed insert.
        If SqlConnections.DbConnection1.ExecuteSQL(sqlstr) <> -1 Then

        Else
            MsgBox("상점카드결제설정 테이블 추가하기 변경하기=> 추가 에러 발생", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Sets the same g충전선택구분 value, 3, as the save button, then closes the form.
    ''' </summary>
    Private Sub OnAddCard2Click(sender As Object, e As EventArgs) Handles Btn_카드추가등록2.Click
        SessionState.g충전선택구분 = 3
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the selected sequence in the shared Initializer and the visible inputs;
    ''' Initializer.SelectedCardNumber is left unchanged.
    ''' </summary>
    Private Sub OnResetClick(sender As Object, e As EventArgs) Handles Button2.Click
        Initializer.SelectedCardSequence = ""
        PicCircle2.Visible = False
        TXT_유효기간년.Text = ""
        TXT_유효기간월.Text = ""
        TXT_카드번호1.Text = ""
        TXT_카드번호2.Text = ""
        TXT_카드번호3.Text = ""
        TXT_카드번호4.Text = ""
        Label카드번호_아이폰위.Visible = True
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs) Handles btn_종료하기2.Click, Btn_취소.Click
        Me.Close()
    End Sub

    Private Sub OnCharge1Click(sender As Object, e As EventArgs) Handles Button1.Click
        충전하기(1)
    End Sub

    ''' <summary>
    ''' Records selection result 1 in SessionState before closing.
    ''' </summary>
    Private Sub OnSelectOption1Click(sender As Object, e As EventArgs) Handles btn_선택.Click
        SessionState.SelectResult = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes 2 to 충전하기, where Button1 passes 1.
    ''' </summary>
    Private Sub OnCharge2Click(sender As Object, e As EventArgs) Handles btn_충전하기2.Click
        충전하기(2)
    End Sub

    ''' <summary>
    ''' This button also sets SelectResult to 1 before closing.
    ''' </summary>
    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles btn_선택_안함.Click
        SessionState.SelectResult = 1
        Me.Close()
    End Sub

    Private Sub OnAddCard3Click(sender As Object, e As EventArgs) Handles Btn_카드추가등록3.Click
        SessionState.g충전선택구분 = 3
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Class
End Namespace
