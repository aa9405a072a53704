' Settings dialog that resizes and fades the widget. Size is shown as a percentage of 296 pixels.
' Each trackbar change updates SessionState, applies the value to frmWidget and rewrites the
' settings file.
Imports Monitoring

Namespace LANVOLOR
Public Class frm_이미지조정
    ''' <summary>
    ''' Stays False while Load fills the trackbars, so the ValueChanged handlers ignore those
    ''' programmatic changes.
    ''' </summary>
    Dim 로딩완료 As Boolean = False

    Private Sub frm_이미지조정_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tmpVal As Integer = 0

        ' Converts the width in pixels to a percentage of 296, e.g. width 148 gives 14800 / 296 =
        ' 50.
        tmpVal = Int(SessionState.WidgetWidth * 100) / 296

        Try
            ' Raising Maximum first lets an oversized widget load without Value rejecting the
            ' number.
            If tmpVal > Me.TRACK_크기.Maximum Then Me.TRACK_크기.Maximum = tmpVal

            Me.TRACK_크기.Value = tmpVal


            Me.txt_크기비율.Text = tmpVal

            Me.txt_투명도.Text = SessionState.WidgetOpacity
            ' Opacity is clamped to the trackbar range before it is assigned to Value.
            If SessionState.WidgetOpacity > Me.TRACK_투명도.Maximum Then SessionState.WidgetOpacity = Me.TRACK_투명도.Maximum

            Me.TRACK_투명도.Value = SessionState.WidgetOpacity


            로딩완료 = True

            Call 설정_변경저장하기_20170622()
        Catch ex As Exception

        End Try


        Show()
        Application.DoEvents()
    End Sub

    Private Sub TRACK_크기_Scroll(sender As Object, e As EventArgs) Handles TRACK_크기.Scroll

    End Sub

    Private Sub TRACK_크기_ValueChanged(sender As Object, e As EventArgs) Handles TRACK_크기.ValueChanged
        If 로딩완료 = False Then Exit Sub

        txt_크기비율.Text = TRACK_크기.Value
        ' Converts the percentage back to pixels, e.g. 50 gives 148. Height copies width, so the
        ' widget stays square.
        SessionState.WidgetWidth = Int(296 * TRACK_크기.Value / 100)
        SessionState.WidgetHeight = SessionState.WidgetWidth

        LANVOLOR.frmWidget.SetSize(SessionState.WidgetWidth, SessionState.WidgetHeight)



        '변경사항 바로 적용
        Call 설정_변경저장하기_20170622()

    End Sub

    Private Sub TRACK_투명도_ValueChanged(sender As Object, e As EventArgs) Handles TRACK_투명도.ValueChanged

        If 로딩완료 = False Then Exit Sub

        txt_투명도.Text = TRACK_투명도.Value
        SessionState.WidgetOpacity = TRACK_투명도.Value

        LANVOLOR.frmWidget.SetOpacity(SessionState.WidgetOpacity)
        Call 설정_변경저장하기_20170622()
    End Sub

    Public Sub 설정_변경저장하기_20170622()

        ' Output mode replaces the file and writes width, height, left, top and opacity in this
        ' order.
        FileOpen(1, My.Application.Info.DirectoryPath & "\smart_set.arch", OpenMode.Output)
        Write(1, SessionState.WidgetWidth)
        Write(1, SessionState.WidgetHeight)
        Write(1, SessionState.WidgetLeft)
        Write(1, SessionState.WidgetTop)
        Write(1, SessionState.WidgetOpacity)

        FileClose(1)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub TRACK_투명도_Scroll(sender As Object, e As EventArgs) Handles TRACK_투명도.Scroll

    End Sub
End Class
End Namespace
