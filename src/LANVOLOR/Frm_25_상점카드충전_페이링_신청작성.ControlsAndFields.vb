' Declares the controls and working state of a Windows Forms form for entering card and business
' details. The controls are panels, text boxes, check boxes, radio buttons, buttons, a
' DataGridView and two InputTel fields, all held as WithEvents fields. Plain string and integer
' fields hold the form's working values and start as empty or zero, while a DataTable field and a
' SqlDataAdapter field start as Nothing. The constructor runs the designer initialization, and
' Dispose releases the component container before the base form cleans up.
Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_25_상점카드충전_페이링_신청작성
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves any Handles-clause
    ''' handlers from the old object to the new one. Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents P_카드충전_등록하기 As System.Windows.Forms.Panel
    Friend WithEvents TXT_사업자3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_사업자2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_사업자1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt_이메일 As System.Windows.Forms.TextBox
    Friend WithEvents l사업자등록번 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_상점_휴대전화 As InputTel
    Friend WithEvents txt_상점_전화번호 As InputTel
    Friend WithEvents txt_상점_주소 As System.Windows.Forms.TextBox
    Friend WithEvents Lab_상점_el11 As System.Windows.Forms.Label
    Friend WithEvents Lab_상점_el16 As System.Windows.Forms.Label
    Friend WithEvents Lab_상점_el12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btn_카드충전_등록하기 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_카드등록_유효기간월 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_유효기간년도 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_카드등록_카드번호2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_카드번호3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_카드번호4 As System.Windows.Forms.TextBox
    Friend WithEvents CHK_카드등록_카드번호_등록여부 As System.Windows.Forms.CheckBox
    Friend WithEvents ChK_법인번호 As System.Windows.Forms.CheckBox
    Friend WithEvents lab_법인줄 As System.Windows.Forms.Label
    Friend WithEvents msk_txt_카드등록_주민번호2 As System.Windows.Forms.TextBox
    Friend WithEvents msk_txt_카드등록_주민번호1 As System.Windows.Forms.TextBox
    Friend WithEvents lab_주민번호입력필 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_카드등록_카드번호1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_종목 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_업태 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_대표 As System.Windows.Forms.TextBox
    Friend WithEvents txt_카드등록_상호 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5_V As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_취소 As System.Windows.Forms.Button
    Friend WithEvents Txt_카드암호2자리 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DBG_등록카드보기 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btn_삭제 As System.Windows.Forms.Button
    Friend WithEvents Btn_자동충전_사용안함 As System.Windows.Forms.Button
    Friend WithEvents Btn_전체자동충전허용 As System.Windows.Forms.Button
    Friend WithEvents Btn_새로추가 As System.Windows.Forms.Button
    Friend WithEvents P_개인카드선택 As System.Windows.Forms.Panel
    Friend WithEvents P_사업자번호선택 As System.Windows.Forms.Panel
    Friend WithEvents RD_사업자선택 As System.Windows.Forms.RadioButton
    Friend WithEvents RD_개인카드 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Instance initializers run after the base Form constructor and before the statements in Sub
    ''' New, so these strings are already empty rather than Nothing when InitializeComponent is
    ''' called.
    ''' </summary>
    Private ServiceKey As String = ""
    Private _shopCodeText As String = ""
    Private StoreName As String = ""
    Private _expiryText As String = ""
    Private OwnerName As String = ""
    Private ResidentNumber As String = ""
    Private AccountHolder As String = ""
    Private BusinessType As String = ""
    Private BusinessItem As String = ""
    Private ErrorMessage As String = ""
    ''' <summary>
    ''' The explicit 0 on the integer fields matches the Integer default, so they start at zero
    ''' either way.
    ''' </summary>
    Private RequestSequence As Integer = 0
    Private CardNumber As String = ""
    Private ExpiryYear As String = ""
    Private ExpiryMonth As String = ""
    Private ChargeType As Integer = 0
    Private _bonusAmount As Integer = 0
    Private _autoChargeMode As Integer = 0
    Private SelectedRowIndex As Integer = 0
    Private BusinessNumber As String = ""
    Private Address1 As String = ""
    Private Email As String = ""
    Private Phone As String = ""
    Private MobilePhone As String = ""
    ''' <summary>
    ''' The table and adapter have no initializer, so they stay Nothing until code assigns them, and
    ''' any member access before that throws NullReferenceException.
    ''' </summary>
    Private _cardDataTable As System.Data.DataTable
    Private _cardDataAdapter As System.Data.SqlClient.SqlDataAdapter

    ''' <summary>
    ''' The field initializers have already run by the time InitializeComponent is called here, so
    ''' the form's working values are set before the designer code executes.
    ''' </summary>
    Public Sub New()
        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the form's own handle and child controls are still released.
        Try
            ' When disposing is False, as on the finalizer path, the managed container is left
            ' alone. The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base Form runs the matching managed or
            ' unmanaged cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
