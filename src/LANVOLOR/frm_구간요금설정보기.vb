Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
''' <summary>
''' Shows the distance-band fee plan in use: the bands that 거리요금구간설정금액읽기 loaded from the
''' company settings (start distance, end distance, extra fee) and the base fee.
''' </summary>
Public Class frm_구간요금설정보기

    Private Sub frm_구간요금설정보기_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgv구간요금.Columns.Clear()
        dgv구간요금.Columns.Add("시작거리", "시작거리")
        dgv구간요금.Columns.Add("종료거리", "종료거리")
        dgv구간요금.Columns.Add("추가요금", "추가요금")
        dgv구간요금.Columns("추가요금").DefaultCellStyle.Format = "#,##0"

        ' A band with an end distance above its start is in use; cleared bands are all 0.
        For i As Integer = 0 To 99
            If ConnectionConfig.DistanceBandEnds(i) > ConnectionConfig.DistanceBandStarts(i) Then
                dgv구간요금.Rows.Add(ConnectionConfig.DistanceBandStarts(i), ConnectionConfig.DistanceBandEnds(i), ConnectionConfig.DistanceBandFees(i))
            End If
        Next
        dgv구간요금.ClearSelection()

        lbl기본요금.Text = "기본요금: " & Format(SessionState.BaseFee, "#,##0") & "원"
    End Sub

    Private Sub btn닫기_Click(sender As Object, e As EventArgs) Handles btn닫기.Click
        Me.Close()
    End Sub

End Class
End Namespace
