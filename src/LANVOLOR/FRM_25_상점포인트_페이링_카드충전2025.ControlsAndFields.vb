' Declares the controls, private state and disposal logic of a Windows Forms form for entering or
' picking payment cards and setting charge options. The controls take a card number split across
' four text boxes, an expiry month and year, a charge amount, an installment combo box and
' auto-charge amounts, and show a grid of registered cards with four card-selection buttons.
' Private String and Integer fields hold card and agency values for the form's other code. These
' fields start at their declared defaults, because the constructor only calls InitializeComponent.
' Dispose releases the designer's component container before handing cleanup to the base Form.
Imports System

Imports System.Data
Imports System.Security.Cryptography


Imports Excel = Microsoft.Office.Interop.Excel
Imports System.DirectoryServices

Imports System.Diagnostics

Imports System.Data.SqlClient
Imports System.Web

Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_25_상점포인트_페이링_카드충전2025
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form's cleanup still runs even if disposing the
        ' contained components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets Form release its own handle and child controls in the
            ' same mode the caller asked for.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so any method with a Handles clause on one of
    ''' these fields is attached when the field is assigned and detached when it is reassigned.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXT_카드번호1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_카드번호2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_카드번호3 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_카드번호4 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_유효기간월 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_유효기간년 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The charge amount uses NumberInputControl.NumberInput rather than a TextBox, as do the
    ''' balance and auto-add amount fields further down.
    ''' </summary>
    Friend WithEvents txt_카드충전_금액 As NumberInputControl.NumberInput
    Friend WithEvents CHK_신한충전전용 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Installment months are picked from a ComboBox rather than typed, so the choice is limited to
    ''' whatever items the box is given.
    ''' </summary>
    Friend WithEvents CMB_할부개월 As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_카드_자동충전_설정 As System.Windows.Forms.Button
    Friend WithEvents lab_안내 As System.Windows.Forms.Label
    Friend WithEvents 말도움 As System.Windows.Forms.ToolTip
    Friend WithEvents P_안내 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents num_대리점포인트유지잔액 As NumberInputControl.NumberInput
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents NUM_자동추가금액 As NumberInputControl.NumberInput
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents tab_카드충전설정 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents IconLIST As System.Windows.Forms.ImageList
    Friend WithEvents P_카드선택 As System.Windows.Forms.Panel
    Friend WithEvents lab_등록카드선택 As System.Windows.Forms.Label
    Friend WithEvents btn_카드선택1 As System.Windows.Forms.Button
    Friend WithEvents btn_카드선택4 As System.Windows.Forms.Button
    Friend WithEvents btn_카드선택3 As System.Windows.Forms.Button
    Friend WithEvents btn_카드선택2 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents P_카드번호넣기 As System.Windows.Forms.Panel
    Friend WithEvents P_CMSID보기 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TXT_CMSID As System.Windows.Forms.TextBox
    Friend WithEvents LAB_등록카드번호 As System.Windows.Forms.Label
    ''' <summary>
    ''' Registered cards are listed in a DataGridView, separate from the manual-entry text boxes
    ''' above, so a card can come either from typed fields or from a grid row.
    ''' </summary>
    Friend WithEvents DBG_등록카드보기 As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CHK_자동충전설 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_카드추가등록2 As System.Windows.Forms.Button
    Friend WithEvents btn_종료하기2 As System.Windows.Forms.Button
    Friend WithEvents Btn_카드직접입 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btn_충전하기2 As System.Windows.Forms.Button
    Friend WithEvents Btn_카드추가등록3 As System.Windows.Forms.Button
    Friend WithEvents Btn_취소 As System.Windows.Forms.Button
    Friend WithEvents Btn_확인 As System.Windows.Forms.Button
    Friend WithEvents btn_선택 As System.Windows.Forms.Button
    Friend WithEvents btn_선택_안함 As System.Windows.Forms.Button

    ''' <summary>
    ''' Unlike the other String fields, which start empty, the agency code starts with fixed
    ''' non-empty text, so code that reads it before assigning it gets that text.
    ''' </summary>
    Dim _agencyCode As String = "카드등록"
    Dim _agencyName As String = ""
    Dim _cardCompany As String = ""
    Dim _cardNumberText As String = ""
    Dim _cardCode As String = ""
    Dim _cardName As String = ""
    Dim _cardFeeText As String = ""

    ''' <summary>
    ''' VB runs instance field initializers before the constructor body, so these four Integer
    ''' fields are already zero when InitializeComponent is called.
    ''' </summary>
    Dim _feeRate As Integer = 0
    Dim _autoChargeFlag As Integer = 0
    Dim _autoChargeAmount As Integer = 0
    Dim _autoChargeMaximum As Integer = 0



    ''' <summary>
    ''' Construction does nothing beyond InitializeComponent, so no card or charge field is loaded
    ''' here and each keeps its default until other code sets it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Disable Warning BC42105 ' '...'은(는) 함수의 모든 경로에서 값을 반환하지 않습니다.
#Disable Warning BC42105 ' '...'은(는) 함수의 모든 경로에서 값을 반환하지 않습니다.
End Class
End Namespace
