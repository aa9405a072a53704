' Reads the current shop's registered cards from TR_ST_PointPay_CardRegist into a grid, shows up
' to four selection buttons, and copies the chosen card's values into shared Initializer state; it
' also inserts new card registrations. On load the form clears that state, runs the read (which
' selects the first row when any exist), resets its input controls, splits the selected card
' number across four boxes, and then calls 상점포인트_카드_자동충전여부_읽어오기20250302. Each button handler
' copies one grid row into Initializer and calls 카드내역표시하기 with the 1-based row number. The shop is
' identified by SessionState.Title and SessionState.ShopSubCode.
Imports System.Data.SqlClient
Imports Bootstrap
Imports DataAccess.Connections
Imports Monitoring

Namespace LANVOLOR
Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits Form

    ''' <summary>
    ''' Holds the registered-card rows and is bound to the registered-card grid; the grid's row
    ''' count, not this table, drives button visibility and selection below.
    ''' </summary>
    Private _registeredCardTable As DataTable
    ''' <summary>
    ''' Passed to GetDatatable together with the table on each read.
    ''' </summary>
    Private _registeredCardAdapter As SqlDataAdapter


    ''' <summary>
    ''' Loads this shop's cards, shows one button per row for up to four rows, and selects the first
    ''' card by default; with no rows it clears the selection and hides the button panel.
    ''' </summary>
    Public Sub 카드충전_상점자료_읽어오기_20250302()
        Dim SDR As SqlDataReader = Nothing
        Dim SqlCon As New SqlConnection


        Dim Ssql As String

        Ssql = "SELECT iSequence,sCardNumber,sValidDateYY,sValidDateMM, "
        ' The password column is computed per row by a database function on the card number, not
        ' stored as a plain column in this query.
        Ssql += "dbo.fn_PointOneCardGetPassword(sCardNumber) as sPassword "
        Ssql += ""
        Ssql += ""
        Ssql += ""
        Ssql += ""
        Ssql += ""
        Ssql += "  From  TR_ST_PointPay_CardRegist "
        ' Filters to the current shop by sCode and sPaySubCode; single quotes in both values are
        ' doubled so each stays inside its SQL string literal.
        Ssql = Ssql & " Where sCode = '" & Replace(SessionState.Title, "'", "''") & "'    and sPaySubCode = '" & Replace(SessionState.ShopSubCode, "'", "''") & "' "
        ' Ordering by iSequence fixes which card sits at row 0..3, so button n always maps to the
        ' nth-lowest sequence.
        Ssql += " Order by iSequence "
        ' The grid is rebound only when GetDatatable returns True; otherwise it keeps whatever
        ' source it had, and the row count checks below read that.
        If SqlConnections.Database.GetDatatable(Ssql, _registeredCardAdapter, _registeredCardTable) Then
            GetRegisteredCardGrid().DataSource = _registeredCardTable
        End If

        If GetRegisteredCardGrid().RowCount > 0 Then
            GetCardButtonPanel().Visible = True
            ' Only counts 1 to 4 are handled; with five or more rows no case matches, so the four
            ' buttons keep their previous visibility and rows beyond the fourth have no button.
            Select Case GetRegisteredCardGrid().RowCount
                Case 1
                    GetCardButton1().Visible = True
                    GetCardButton2().Visible = False
                    GetCardButton3().Visible = False
                    GetCardButton4().Visible = False
                Case 2
                    GetCardButton1().Visible = True
                    GetCardButton2().Visible = True
                    GetCardButton3().Visible = False
                    GetCardButton4().Visible = False
                Case 3
                    GetCardButton1().Visible = True
                    GetCardButton2().Visible = True
                    GetCardButton3().Visible = True
                    GetCardButton4().Visible = False
                Case 4
                    GetCardButton1().Visible = True
                    GetCardButton2().Visible = True
                    GetCardButton3().Visible = True
                    GetCardButton4().Visible = True
            End Select
            ' The first card is selected by default. SelectedCardRow holds its 1-based row position,
            ' the same number passed to 카드내역표시하기, and SelectedCardSequence holds that row's iSequence.
            Initializer.HasSelectedCard = 1
            Initializer.SelectedCardNumber = GetRegisteredCardGrid().Rows(0).Cells("sCardNumber").Value.ToString.Trim
            Initializer.SelectedCardExpiryYear = GetRegisteredCardGrid().Rows(0).Cells("sValidDateYY").Value.ToString.Trim
            Initializer.FifteenthText = GetRegisteredCardGrid().Rows(0).Cells("sPassword").Value.ToString.Trim
            Initializer.SelectedCardRow = 1
            Initializer.SelectedCardSequence = GetRegisteredCardGrid().Rows(0).Cells("iSequence").Value.ToString.Trim
            카드내역표시하기(1)

        Else
            ' No rows: every selection value is reset so later code sees no card, yet 카드내역표시하기(1)
            ' is still called before the panel is hidden.
            Initializer.HasSelectedCard = 0
            Initializer.SelectedCardNumber = ""
            Initializer.SelectedCardExpiryYear = ""
            Initializer.FifteenthText = ""
            Initializer.SelectedCardRow = 0
            Initializer.SelectedCardSequence = ""
            카드내역표시하기(1)
            GetCardButtonPanel().Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Inserts one card for the current shop; on success it shows a message and closes the form, on
    ''' failure it shows an error and stays open.
    ''' </summary>
    Public Sub 카드충전_상점자료_기록하기(ByVal s카드번호 As String, _
                                  ByVal S_유효기간년 As String, _
                                 ByVal S_유효기간월 As String)

        ' Numbers shorter than 15 characters, e.g. a 14-digit entry, are dropped with no message
        ' and no insert; the check counts untrimmed length, so surrounding spaces count toward it.
        If s카드번호.Length < 15 Then
            Exit Sub
        End If

        ' The statement is built in the shared SessionState.queryText, so whatever text was there
        ' before is overwritten.
        SessionState.queryText = ""

        SessionState.queryText = "INSERT INTO dbo.TR_ST_PointPay_CardRegist (  "
        SessionState.queryText += "sCode,  "
        SessionState.queryText += "sPaySubCode,  "
        SessionState.queryText += "sCardNumber,  "
        SessionState.queryText += "sValidDateYY,  "
        SessionState.queryText += "sValidDateMM  "
        SessionState.queryText += ") VALUES ("
        SessionState.queryText = SessionState.queryText & "'" & Replace(SessionState.Title, "'", "''") & "',  "
        SessionState.queryText = SessionState.queryText & "'" & Replace(SessionState.ShopSubCode, "'", "''") & "',  "
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        ' Only the card number is trimmed before insert; the year and month are written as passed,
        ' each with single quotes doubled.
        SessionState.queryText = SessionState.queryText & "'" & Replace(s카드번호.Trim, "'", "''") & "',  "
        SessionState.queryText = SessionState.queryText & "'" & Replace(S_유효기간년, "'", "''") & "',  "
        SessionState.queryText = SessionState.queryText & "'" & Replace(S_유효기간월, "'", "''") & "'  "
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += ""
        SessionState.queryText += " )"

        ' Any result other than -1 is treated as success.
        If SqlConnections.Database.ExecuteSQL(SessionState.queryText) <> -1 Then
            MsgBox("카드가 등록되었습니다.")
            Me.Close()
        Else
            MsgBox("카드번호가 잘못 되었습니다.", MsgBoxStyle.Critical)
        End If

    End Sub


    ''' <summary>
    ''' Order matters here: state is cleared, the read may select the first card, the controls are
    ''' blanked, and only then are the card boxes filled from that selection.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ' These are cleared before the read, which sets them again when the shop has cards.
        ' HasSelectedCard and SelectedCardExpiryYear are not cleared here because both branches of the read
        ' assign them.
        Initializer.SelectedCardNumber = ""
        Initializer.FifteenthText = ""
        Initializer.SelectedCardRow = 0
        Initializer.SelectedCardSequence = ""
        카드충전_상점자료_읽어오기_20250302()
        GetCardIdLabel2().Text = ""
        GetConfirmButton().Text = "현금영수증 등록"
        GetCardIdLabel1().Text = ""
        GetPointsLabel().Text = "사용가능 포인트 : 0"
        GetCardNumberPanel().Visible = True
        GetExpiryYearBox().Text = ""
        GetExpiryMonthBox().Text = ""
        GetCardNumberBox1().Text = ""
        GetCardNumberBox2().Text = ""
        GetCardNumberBox3().Text = ""
        GetCardNumberBox4().Text = ""
        GetAmountInput().Text = ""
        GetInstallmentCombo().Text = ""
        GetRegisteredCardLabel().Text = ""
        ' Both tests are evaluated because And does not short-circuit; SelectedCardNumber was set
        ' to a string above, so its Trim is always callable here. A card qualifies only with 15 or
        ' more non-space characters.
        If Initializer.HasSelectedCard > 0 And Initializer.SelectedCardNumber.Trim.Length > 14 Then
            ' Twelve spaces are appended so every Mid slice has text to take; a 16-digit number
            ' splits as characters 1-4, 5-8, 9-12, 13-16, while a 15-digit one leaves three digits
            ' and a space in the fourth box.
            Initializer.SelectedCardNumber = Initializer.SelectedCardNumber + "            "
            GetCardNumberBox1().Text = Mid(Initializer.SelectedCardNumber, 1, 4)
            GetCardNumberBox2().Text = Mid(Initializer.SelectedCardNumber, 5, 4)
            GetCardNumberBox3().Text = Mid(Initializer.SelectedCardNumber, 9, 4)
            GetCardNumberBox4().Text = Mid(Initializer.SelectedCardNumber, 13, 4)
            GetExpiryYearBox().Text = Initializer.SelectedCardExpiryYear
            GetExpiryMonthBox().Text = Initializer.FifteenthText
        End If
        상점포인트_카드_자동충전여부_읽어오기20250302()
    End Sub


    ''' <summary>
    ''' Fired by the first card button; its guard needs one row, and the button is only shown when
    ''' at least one exists.
    ''' </summary>
    Private Sub OnFirstRowSelected(sender As Object, e As EventArgs) Handles btn_카드선택1.Click
        ' This does nothing unless the list has at least one row. Each picture handler reads row
        ' n-1 and stores n as SelectedCardRow.
        If GetRegisteredCardGrid().RowCount < 1 Then
            Exit Sub
        End If
        Initializer.HasSelectedCard = 1
        Initializer.SelectedCardNumber = GetRegisteredCardGrid().Rows(0).Cells("sCardNumber").Value.ToString.Trim
        Initializer.SelectedCardExpiryYear = GetRegisteredCardGrid().Rows(0).Cells("sValidDateYY").Value.ToString.Trim
        Initializer.FifteenthText = GetRegisteredCardGrid().Rows(0).Cells("sPassword").Value.ToString.Trim
        Initializer.SelectedCardRow = 1
        Initializer.SelectedCardSequence = GetRegisteredCardGrid().Rows(0).Cells("iSequence").Value.ToString.Trim
        카드내역표시하기(1)
    End Sub

    ''' <summary>
    ''' Same as the first-row handler but needs two rows and uses row index 1 with SelectedCardRow
    ''' 2.
    ''' </summary>
    Private Sub OnSecondRowSelected(sender As Object, e As EventArgs) Handles btn_카드선택2.Click
        If GetRegisteredCardGrid().RowCount < 2 Then
            Exit Sub
        End If
        Initializer.HasSelectedCard = 1
        Initializer.SelectedCardNumber = GetRegisteredCardGrid().Rows(1).Cells("sCardNumber").Value.ToString.Trim
        Initializer.SelectedCardExpiryYear = GetRegisteredCardGrid().Rows(1).Cells("sValidDateYY").Value.ToString.Trim
        Initializer.FifteenthText = GetRegisteredCardGrid().Rows(1).Cells("sPassword").Value.ToString.Trim
        Initializer.SelectedCardRow = 2
        Initializer.SelectedCardSequence = GetRegisteredCardGrid().Rows(1).Cells("iSequence").Value.ToString.Trim
        카드내역표시하기(2)
    End Sub

    ''' <summary>
    ''' Needs three rows; reads row index 2 and stores 3.
    ''' </summary>
    Private Sub OnThirdRowSelected(sender As Object, e As EventArgs) Handles btn_카드선택3.Click

        If GetRegisteredCardGrid().RowCount < 3 Then
            Exit Sub
        End If
        Initializer.HasSelectedCard = 1
        Initializer.SelectedCardNumber = GetRegisteredCardGrid().Rows(2).Cells("sCardNumber").Value.ToString.Trim
        Initializer.SelectedCardExpiryYear = GetRegisteredCardGrid().Rows(2).Cells("sValidDateYY").Value.ToString.Trim
        Initializer.FifteenthText = GetRegisteredCardGrid().Rows(2).Cells("sPassword").Value.ToString.Trim
        Initializer.SelectedCardRow = 3
        Initializer.SelectedCardSequence = GetRegisteredCardGrid().Rows(2).Cells("iSequence").Value.ToString.Trim
        카드내역표시하기(3)
    End Sub

    ''' <summary>
    ''' Needs four rows; reads row index 3 and stores 4, the highest position any button can select.
    ''' </summary>
    Private Sub OnFourthRowSelected(sender As Object, e As EventArgs) Handles btn_카드선택4.Click
        If GetRegisteredCardGrid().RowCount < 4 Then
            Exit Sub
        End If
        Initializer.HasSelectedCard = 1
        Initializer.SelectedCardNumber = GetRegisteredCardGrid().Rows(3).Cells("sCardNumber").Value.ToString.Trim
        Initializer.SelectedCardExpiryYear = GetRegisteredCardGrid().Rows(3).Cells("sValidDateYY").Value.ToString.Trim
        Initializer.FifteenthText = GetRegisteredCardGrid().Rows(3).Cells("sPassword").Value.ToString.Trim
        Initializer.SelectedCardRow = 4
        Initializer.SelectedCardSequence = GetRegisteredCardGrid().Rows(3).Cells("iSequence").Value.ToString.Trim
        카드내역표시하기(4)
    End Sub

    ''' <summary>
    ''' Switches to typing a card by hand: the sequence is cleared so no registered row stays
    ''' linked, the card-id panel is hidden and the number and expiry boxes are blanked.
    ''' </summary>
    Private Sub OnEnterCardNumberClick(sender As Object, e As EventArgs) Handles Btn_카드직접입.Click
        ' HasSelectedCard, SelectedCardNumber and SelectedCardRow are left as they were; only the
        ' sequence is cleared.
        Initializer.SelectedCardSequence = ""
        GetCardIdPanel().Visible = False
        GetExpiryYearBox().Text = ""
        GetExpiryMonthBox().Text = ""
        GetCardNumberBox1().Text = ""
        GetCardNumberBox2().Text = ""
        GetCardNumberBox3().Text = ""
        GetCardNumberBox4().Text = ""
    End Sub


End Class
End Namespace
