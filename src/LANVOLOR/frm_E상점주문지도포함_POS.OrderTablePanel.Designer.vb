Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Friend WithEvents 추가사항전송 As System.Windows.Forms.Button
    Friend WithEvents 주문수정추가 As System.Windows.Forms.Button
    Friend WithEvents 출력하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 취소하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 신규주문추가 As System.Windows.Forms.Button
    Friend WithEvents 주문수정전송 As System.Windows.Forms.Button
    Friend WithEvents 제조주문접수 As System.Windows.Forms.Button
    Friend WithEvents 완료주문종료 As System.Windows.Forms.Button
    Friend WithEvents 인쇄하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 신용카드결제 As System.Windows.Forms.Button
    Friend WithEvents 종이영수증출력 As System.Windows.Forms.Button
    Friend WithEvents 영수증출력미리보기 As System.Windows.Forms.Button
    Friend WithEvents 주문시간보기 As System.Windows.Forms.Button
    Friend WithEvents 추가사항기록 As System.Windows.Forms.Button
    Friend WithEvents 스캔하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 종료하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 보류하기버튼 As System.Windows.Forms.Button
    Friend WithEvents 초기화버튼 As System.Windows.Forms.Button
    Friend WithEvents aImgList As System.Windows.Forms.ImageList
    Friend WithEvents lblLinkBtn As System.Windows.Forms.Label
    Friend WithEvents rtxtComment As System.Windows.Forms.RichTextBox
    Friend WithEvents 주문메모전송 As System.Windows.Forms.Button
    Friend WithEvents rtxtTableOrder As System.Windows.Forms.RichTextBox
    Friend WithEvents 주문테이블적용 As System.Windows.Forms.Button
    Friend WithEvents txtTableNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtGuestNumber As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblGuestNumber As System.Windows.Forms.Label
    Friend WithEvents pnlOrderTable As System.Windows.Forms.Panel
    Friend WithEvents rdo1인 As System.Windows.Forms.RadioButton
End Class
End Namespace
