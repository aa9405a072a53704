' Picks one day's orders out of the order history grid, copies them into the items grid and
' colours each copied row by its payment and POS states. The single method first clears ItemsGrid.
' It then scans HistoryGrid, keeps the rows whose 주문시간 falls in the day's window, copies cells
' 0–10 by position, and maps 처리상태 to a short label in 처리상태_1. After the loop it sets column
' formats, widths and visibility. It needs HistoryGrid already filled, and an ItemsGrid with at
' least twenty columns that includes one named 처리상태_1.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

#Region " 2. 선택한 일자의 내역 보기 "

    '=======================================================================================================================================
    '선택한 일자의 주문내역을 전체 내역에서 골라 표시하고, 처리상태별로 배경색/글자색을 지정
    Public Sub 선택한_일자_내역보기(ByVal S_선택일자 As String)

        ' Emptying the grid first keeps rows from a previously shown date from remaining.
        Me.ItemsGrid.RowCount = 0

        ' For a date D, the window runs from "D 03:00" to "D 23:59".
        Dim sPayOrderStartTime As String = S_선택일자 + " 03:00" '

        Dim sPayOrderEndTime As String = S_선택일자 + " 23:59" '

        ' nOutRow counts the kept rows and is also the index of the next ItemsGrid row, so matches
        ' are packed with no gaps and stay in HistoryGrid order.
        Dim nOutRow As Integer = 0

        Dim nIndex As Integer = 0
        Dim i As Integer

        For i = nIndex To Me.HistoryGrid.RowCount - 1

            ' Text comparison, so 주문시간 must sort in time order with the same layout as S_선택일자 plus
            ' " HH:mm". Orders before 03:00 are left out, and the end is inclusive, so an order at
            ' 23:59 is kept.
            If (Me.HistoryGrid.Rows(i).Cells("주문시간").Value >= sPayOrderStartTime And Me.HistoryGrid.Rows(i).Cells("주문시간").Value <= sPayOrderEndTime) Then

                Dim S As String

                S = HistoryGrid.Rows(_selectedRowIndex).Cells(0).Value

                '1. OutGrid에 추가 
                ItemsGrid.RowCount = nOutRow + 1

                ' The RowCount grows by one just above, so row nOutRow exists before any of its
                ' cells are written.
                If Me.HistoryGrid.Rows(i).Cells(0).Value Is Nothing Then
                    ItemsGrid.Rows(nOutRow).Cells(0).Value = ""
                Else
                    ' Mid is 1-based: it drops the first five characters and keeps the next
                    ' eleven, so a 20-character value yields characters 6–16. It returns "" when
                    ' the value has five characters or fewer.
                    ItemsGrid.Rows(nOutRow).Cells(0).Value = Mid(Me.HistoryGrid.Rows(i).Cells(0).Value.ToString, 6, 11)
                End If

                ' A missing POS주문확인 becomes "" so the string comparisons below never see Nothing.
                Dim o_pos_status As String = ""
                If Me.HistoryGrid.Rows(i).Cells("POS주문확인").Value Is Nothing Then
                    o_pos_status = ""
                Else
                    o_pos_status = Me.HistoryGrid.Rows(i).Cells("POS주문확인").Value.ToString
                End If

                ' Cells are copied by index, so columns 1–10 of both grids must be in the same
                ' order.
                For c As Integer = 1 To 10

                    ' The pink set here only survives on cancelled rows, because every other
                    ' status case below recolours cells 0–10 afterwards.
                    If o_pos_status = "배차완료" Then
                        ItemsGrid.Rows(nOutRow).Cells(c).Style.BackColor = Color.FromArgb(255, 192, 192) '전체 품목 배경색
                    End If

                    If Me.HistoryGrid.Rows(i).Cells(c).Value Is Nothing Then
                        ItemsGrid.Rows(nOutRow).Cells(c).Value = ""
                    Else
                        ItemsGrid.Rows(nOutRow).Cells(c).Value = Me.HistoryGrid.Rows(i).Cells(c).Value.ToString
                    End If
                Next
                ' A missing 처리상태 becomes "", which falls through to Case Else.
                Dim s_pay_status As String = ""
                If Me.HistoryGrid.Rows(i).Cells("처리상태").Value Is Nothing Then
                    s_pay_status = ""
                Else
                    s_pay_status = Me.HistoryGrid.Rows(i).Cells("처리상태").Value.ToString
                End If
                ' Several raw states share one label; for example, both "주문취소" and "결제취소" show
                ' "취소". Case Else writes no label, so 처리상태_1 stays as the new row left it.
                Select Case s_pay_status
                    Case "주문취소", "결제취소"
                        ItemsGrid.Rows(nOutRow).Cells("처리상태_1").Value = "취소"
                    Case "주문중", "결제요청중"
                        ItemsGrid.Rows(nOutRow).Cells("처리상태_1").Value = "결제중"
                        For sy As Integer = 0 To 10
                            ItemsGrid.Rows(nOutRow).Cells(sy).Style.BackColor = Color.FromArgb(200, 255, 250) '전체 품목 배경색
                        Next
                        ' The loop above stops at cell 10, so cell 11 is coloured on its own.
                        ItemsGrid.Rows(nOutRow).Cells(11).Style.BackColor = Color.FromArgb(200, 255, 250)
                        ItemsGrid.Rows(nOutRow).Cells(5).Style.ForeColor = Color.FromArgb(255, 50, 50)

                        If o_pos_status = "사장님확인" Or o_pos_status = "배차대기" Or o_pos_status = "배차완료" Then
                            ItemsGrid.Rows(nOutRow).Cells(6).Style.BackColor = Color.FromArgb(255, 50, 50)
                            ItemsGrid.Rows(nOutRow).Cells(7).Style.ForeColor = Color.FromArgb(255, 50, 50)
                        Else
                            ItemsGrid.Rows(nOutRow).Cells(6).Style.BackColor = Color.FromArgb(255, 50, 50)
                            ItemsGrid.Rows(nOutRow).Cells(7).Style.ForeColor = Color.FromArgb(255, 50, 50)
                        End If
                    Case "결제실패"
                        ' A failed payment gets the same row colour as one still in progress, but
                        ' a green cell 6 instead of a red one.
                        ItemsGrid.Rows(nOutRow).Cells("처리상태_1").Value = "시도실패"
                        For sy As Integer = 0 To 10
                            ItemsGrid.Rows(nOutRow).Cells(sy).Style.BackColor = Color.FromArgb(200, 255, 250) '전체 품목 배경색
                        Next
                        ItemsGrid.Rows(nOutRow).Cells(11).Style.BackColor = Color.FromArgb(200, 255, 250)
                        ItemsGrid.Rows(nOutRow).Cells(5).Style.ForeColor = Color.FromArgb(255, 50, 50)

                        ItemsGrid.Rows(nOutRow).Cells(6).Style.BackColor = Color.FromArgb(50, 255, 50)
                        ItemsGrid.Rows(nOutRow).Cells(7).Style.ForeColor = Color.FromArgb(255, 50, 50)
                    Case "결제성공", "결제완료"
                        ItemsGrid.Rows(nOutRow).Cells("처리상태_1").Value = "결제성공"
                        For sy As Integer = 0 To 10
                            ItemsGrid.Rows(nOutRow).Cells(sy).Style.BackColor = Color.FromArgb(210, 255, 210) '전체 품목 배경색
                        Next

                        ' Cell 11 again sits outside the 0–10 loop and needs its own colour.
                        ItemsGrid.Rows(nOutRow).Cells(11).Style.BackColor = Color.FromArgb(210, 255, 210)
                        ItemsGrid.Rows(nOutRow).Cells(5).Style.ForeColor = Color.FromArgb(255, 50, 50)

                        ItemsGrid.Rows(nOutRow).Cells(6).Style.BackColor = Color.FromArgb(50, 255, 50)
                        ItemsGrid.Rows(nOutRow).Cells(7).Style.ForeColor = Color.FromArgb(255, 50, 50)
                    Case Else
                        '결제전
                        For sy As Integer = 0 To 10
                            ' Case Else also covers statuses this Select does not list, not only
                            ' the state before payment.
                            ItemsGrid.Rows(nOutRow).Cells(sy).Style.BackColor = Color.FromArgb(192, 255, 192) '전체 품목 배경색
                        Next
                        ItemsGrid.Rows(nOutRow).Cells(5).Style.ForeColor = Color.FromArgb(255, 50, 50)

                        ItemsGrid.Rows(nOutRow).Cells(6).Style.BackColor = Color.FromArgb(255, 50, 50)
                        ItemsGrid.Rows(nOutRow).Cells(6).Style.ForeColor = Color.FromArgb(255, 50, 50)
                End Select


                nOutRow = nOutRow + 1
            End If
        Next

        ' The "HH:mm" format only changes the display when these cells hold date/time values; text
        ' values are shown as stored.
        ItemsGrid.Columns(13).DefaultCellStyle.Format = "HH:mm"
        ItemsGrid.Columns(14).DefaultCellStyle.Format = "HH:mm"
        ItemsGrid.Columns(17).DefaultCellStyle.Format = "HH:mm" '

        ' Column 19 stays in the grid but hidden, and the widths of columns 0–7 are fixed on every
        ' call.
        ItemsGrid.Columns(19).Visible = False
        ItemsGrid.Columns(0).Width = 77
        ItemsGrid.Columns(1).Width = 95
        ItemsGrid.Columns(2).Width = 362
        ItemsGrid.Columns(3).Width = 94
        ItemsGrid.Columns(4).Width = 94
        ItemsGrid.Columns(5).Width = 75
        ItemsGrid.Columns(6).Width = 90
        ItemsGrid.Columns(7).Width = 100
        ' Clearing the selection keeps any refilled row from appearing highlighted.
        ItemsGrid.ClearSelection()

    End Sub
#End Region

End Class
End Namespace
