' Lets the user pick a payment route and writes the pick to Monitoring.SessionState.PaymentChoice
' before closing. Load decides from Offset, m_bS_IS_AGENT_AB and IsOverLimit whether PIC_예치금 can
' be clicked, resets the choice to 0, and shows the selected customer and amount. Click handlers
' set the choice and close the form, while the mouse handlers only swap background images copied
' from other controls on the form. Because Load starts at 0, closing by any other route leaves 0.
Namespace LANVOLOR
''' <summary>
''' Reports the choice through Monitoring.SessionState.PaymentChoice: 0 for none or
''' closed, 1 for deposit, 2 for cash.
''' </summary>
Public Class frm_카드현금으로완료
    Dim str예치금사용여부 As String
    Dim l_money As Long

    Public Sub New()
        str예치금사용여부 = ""
        l_money = 0
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' PIC_예치금 is enabled only when Offset is 1, m_bS_IS_AGENT_AB is True and IsOverLimit is True;
    ''' the two disabled cases get different images so they can be told apart.
    ''' </summary>
    Private Sub frm_카드현금으로완료_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '''''''''''''''''½°ID입력여부에 따른 예치금 표시 유무''''''''''
        If Monitoring.SessionState.Offset = 1 And Monitoring.SessionState.m_bS_IS_AGENT_AB = True Then
            If Monitoring.SessionState.IsOverLimit = True Then
                '예치금 사용여부
                Me.PIC_예치금.Enabled = True
            Else
                '예치금 사용여부
                Me.PIC_예치금.Enabled = False
                ' A disabled control raises no mouse events, so the hover handlers below never
                ' overwrite this image.
                Me.PIC_예치금.BackgroundImage = Me.PIC_예치금_잔액부족.BackgroundImage
            End If
        Else
            Me.PIC_예치금.BackgroundImage = Me.PIC_예치금_사용안됨.BackgroundImage
            Me.PIC_예치금.Enabled = False
        End If
        ''''''''''''''''''''''''''''''''''''''''''
        Monitoring.SessionState.PaymentChoice = 0

        Me.T_Lab_기사이름.Text = Monitoring.SessionState.SelectedCustomer
        ' With "#,##0", 12345 shows as "12,345" with no decimals.
        Me.Tlab_결제금액.Text = Format(Monitoring.SessionState.SelectedAmount, "#,##0")
    End Sub
    Private Sub P_닫기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_닫기.Click
        Monitoring.SessionState.PaymentChoice = 0
        Close()
    End Sub

    Private Sub P_닫기_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_닫기.MouseLeave
        P_닫기.BackgroundImage = P_닫기_기본.BackgroundImage
    End Sub

    Private Sub P_닫기_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_닫기.MouseEnter
        P_닫기.BackgroundImage = P_닫기Mo.BackgroundImage
    End Sub


    ''' <summary>
    ''' Choice 1 needs both an enabled button from Load and Title equal to LookupResult.
    ''' </summary>
    Private Sub PIC_예치금_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIC_예치금.Click
        ' When Title differs from LookupResult, the result stays 0 and the dialog stays open.
        If Monitoring.SessionState.Title <> Monitoring.SessionState.LookupResult Then
            Monitoring.SessionState.PaymentChoice = 0
            MsgBox("", MsgBoxStyle.Critical, "")
        Else
            Monitoring.SessionState.PaymentChoice = 1
            Close()
        End If

    End Sub

    ''' <summary>
    ''' The pressed image stays until MouseLeave restores the default, since no MouseUp handler
    ''' resets it.
    ''' </summary>
    Private Sub PIC_예치금_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PIC_예치금.MouseDown
        PIC_예치금.BackgroundImage = PIC_예치금_Md.BackgroundImage
    End Sub

    Private Sub PIC_예치금_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIC_예치금.MouseEnter
        PIC_예치금.BackgroundImage = PIC_예치금_Mo.BackgroundImage
    End Sub

    Private Sub PIC_예치금_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIC_예치금.MouseLeave
        PIC_예치금.BackgroundImage = PIC_예치금_기본.BackgroundImage
    End Sub


    ''' <summary>
    ''' Choice 2 is set with no check, so cash is always available.
    ''' </summary>
    Private Sub P_현금_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_현금.Click
        Monitoring.SessionState.PaymentChoice = 2
        Close()
    End Sub

    Private Sub P_현금_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P_현금.MouseDown
        P_현금.BackgroundImage = PIC_현금_MD.BackgroundImage
    End Sub

    Private Sub P_현금_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_현금.MouseEnter
        P_현금.BackgroundImage = PIC_현금_MO.BackgroundImage

    End Sub

    Private Sub P_현금_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_현금.MouseLeave
        P_현금.BackgroundImage = PIC_현금_기본.BackgroundImage
    End Sub
End Class
End Namespace
