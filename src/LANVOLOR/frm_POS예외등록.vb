' Lets the user edit twenty entries held in the shared array SessionState.g_POS예외목록: saving copies
' the grid cells into the array, calls SettingsLoader.ExportStringsToFile, then redraws the grid
' from the array.
Imports Monitoring
Imports DataAccess

Namespace LANVOLOR
Public Class frm_POS예외등록
    Private Sub frm_POS예외등록_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        저장된내용보기()
    End Sub

    Private Sub Btn_저장하기_Click(sender As System.Object, e As System.EventArgs) Handles Btn_저장하기.Click

        ' This loop assumes the grid has 20 rows; an empty cell is stored as "" so that no slot is
        ' left as Nothing.
        For a = 0 To 19
            If DBG_POS예외등록.Rows(a).Cells(0).Value Is Nothing Then
                SessionState.g_POS예외목록(a) = ""
            Else
                SessionState.g_POS예외목록(a) = DBG_POS예외등록.Rows(a).Cells(0).Value.ToString.Trim
            End If
        Next

        ' This runs only after all twenty slots have been written.
        SettingsLoader.ExportStringsToFile()

        저장된내용보기()

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Sub 저장된내용보기()
        Dim j As Integer
        DBG_POS예외등록.RowCount = 20
        j = 0
        For a = 0 To 19
            DBG_POS예외등록.Rows(a).Cells(0).Value = ""
        Next
        Application.DoEvents()
        ' Non-blank entries are packed to the top of the grid: if only slots 0 and 5 hold text,
        ' they appear in rows 0 and 1.
        For i = 0 To 19

            If SessionState.g_POS예외목록(i).Trim <> "" Then
                DBG_POS예외등록.Rows(j).Cells(0).Value = SessionState.g_POS예외목록(i)
                j = j + 1
            End If
        Next
    End Sub
End Class
End Namespace
