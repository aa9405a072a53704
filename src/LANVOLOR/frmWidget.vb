' A desktop widget form that can be dragged anywhere, takes its size, position and opacity from
' SessionState when it loads, and on release either saves changed geometry or treats the press as
' a click. MouseDown records the cursor's offset from the form and the press time, MouseMove
' repositions the form while the move flag is set, and MouseUp clears the flags and decides
' between saving and clicking. A click minimizes the main POS form, or restores it to the window
' state it had when the widget last minimized it.
Imports Monitoring

Namespace LANVOLOR
Public Class frmWidget

    Sub New()

        wflag_In_Move = False
        wflag_In_Resize = False
        wflag_In_Position = False
        g_int_LastLeft = 0
        g_int_LastTop = 0
        g_bln_Mouse_Up = False

        InitializeComponent()


    End Sub

    Dim wflag_In_Move As Boolean
    Dim wflag_In_Resize As Boolean
    Dim wflag_In_Position As Boolean

    ''' <summary>
    ''' Cursor offset from the form's left and top, taken at MouseDown, so dragging keeps the
    ''' grabbed point under the cursor.
    ''' </summary>
    Dim m_엑스측정 As Integer
    Dim m_와이측정 As Integer
    Dim m_폭 As Integer
    Dim m_높이 As Integer
    Dim m_nowW As Integer
    Dim g_bln_Mouse_Up As Boolean
    ''' <summary>
    ''' Position seen at the previous left-button release; position is compared with SessionState
    ''' only when it differs from these.
    ''' </summary>
    Dim g_int_LastLeft As Integer
    Dim g_int_LastTop As Integer

    Dim m_시작X As Date
    Dim m_종료X As Date


    Dim mCliClk As Object = False

    ''' <summary>
    ''' Whether the main POS form was maximized when a click minimized it, used to restore the same
    ''' state on the next click.
    ''' </summary>
    Dim g_bln_화면_최대화 As Boolean
    Dim g_bln_StartUp As Boolean
    Dim g_bln_작업위젯사용 As Boolean
    Dim g_int_작업형태 As Integer


    Private Sub frmWidget_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        ' With white as both transparency key and background, the form's background is see-through
        ' and only non-white content shows.
        Me.TransparencyKey = System.Drawing.Color.White

        Me.BackColor = Color.White
        ' Each setter clamps its value, so out-of-range stored values are corrected on load.
        Me.SetSize(SessionState.WidgetWidth, SessionState.WidgetHeight)
        Me.SetPosition(SessionState.WidgetLeft, SessionState.WidgetTop)
        Me.SetOpacity(SessionState.WidgetOpacity)
    End Sub

    ''' <summary>
    ''' Reads drag direction from the cursor's offset against the MouseDown reference point; e.g.
    ''' psx=50, psy=10 takes the opacity branch, while psx=5, psy=30 sets a square of side m_폭+30,
    ''' clamped to at least 20 by SetSize.
    ''' </summary>
    Private Sub ReSizeM()
        Dim psx As Integer
        Dim psy As Integer
        psx = Cursor.Position.X - m_엑스측정
        psy = Cursor.Position.Y - m_와이측정
        If Math.Abs(psy) < Math.Abs(psx) Then
            Me.SetOpacity(CInt(100 * m_높이 + psx / 5))
            Return
        End If
        Dim side As Integer
        side = m_폭 + psy
        Me.SetSize(side, side)
    End Sub
    Private Sub frmWidget_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub frmWidget_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmWidget_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If wflag_In_Move Then
            Me.Top = Cursor.Position.Y - m_와이측정
            Me.Left = Cursor.Position.X - m_엑스측정
        ElseIf wflag_In_Resize Then
            ReSizeM()
        End If
    End Sub

    Public Sub SetSize(ByVal w As Integer, ByVal h As Integer)

        ' Minimum side is 20, so a request of 5x300 gives 20x300.
        If w < 20 Then w = 20
        If h < 20 Then h = 20
        Me.Width = w
        Me.Height = h
    End Sub

    Public Sub SetPosition(ByVal x As Integer, ByVal y As Integer)

        ' A coordinate off the primary screen is replaced by a point 200 pixels inside the far
        ' edge; on a 1920-wide screen x=-5 becomes 1720.
        If x < 0 Or Screen.PrimaryScreen.Bounds.Width < x Then
            x = Screen.PrimaryScreen.Bounds.Width - 200
        End If
        If y < 0 Or Screen.PrimaryScreen.Bounds.Height < y Then
            y = Screen.PrimaryScreen.Bounds.Height - 200
        End If
        Me.Left = x
        Me.Top = y

    End Sub

    Public Sub SetOpacity(ByVal iOpacityPercent As Integer)

        ' Clamped to 10..100 percent, so 5 becomes 10 and the form's Opacity becomes 0.1.
        If iOpacityPercent < 10 Then iOpacityPercent = 10
        If 100 < iOpacityPercent Then iOpacityPercent = 100
        Try
            ' Any exception from setting Opacity is swallowed and the previous opacity stays.
            Me.Opacity = iOpacityPercent / 100
        Catch ex As Exception
        End Try

    End Sub

    Private Sub 화면이미지조정Y_Click(sender As Object, e As System.EventArgs) Handles 화면이미지조정Y.Click
        frm_이미지조정.ShowDialog()

    End Sub


    Private Sub 종류ZToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 종류ZToolStripMenuItem.Click
        g_int_작업형태 = 1

        frm_E상점주문지도포함_POS.주문정보리스트ToolStripMenuItem.Checked = False
        frm_E상점주문지도포함_POS.주문정보입력ToolStripMenuItem.Checked = True
        Me.Close()
    End Sub

    Private Sub frmWidget_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    Private Sub frmWidget_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right press only shows the context menu at the click point and never starts a
            ' move.
            mun_메뉴.Show(CType(sender, Control), e.Location)
            Return
        End If

        wflag_In_Move = True


        wflag_In_Resize = False
        Me.m_엑스측정 = Cursor.Position.X - Me.Left
        Me.m_와이측정 = Cursor.Position.Y - Me.Top
        m_시작X = Now

    End Sub


    Private Sub frmWidget_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        mCliClk = True


        wflag_In_Move = False
        wflag_In_Resize = False

        ' From here a failing statement, including the file write, is skipped and execution
        ' continues with the next one.
        On Error Resume Next


        Dim bln_WidgetChanged As Boolean = False


        If SessionState.WidgetWidth = Me.Width Then
        Else
            bln_WidgetChanged = True
        End If
        If SessionState.WidgetHeight = Me.Height Then
        Else
            bln_WidgetChanged = True
        End If
        If g_int_LastLeft = Me.Left And g_int_LastTop = Me.Top Then
        Else
            g_int_LastLeft = Me.Left
            g_int_LastTop = Me.Top
            If SessionState.WidgetTop = Me.Top Then
            Else
                bln_WidgetChanged = True
            End If
            If SessionState.WidgetLeft = Me.Left Then
            Else
                bln_WidgetChanged = True
            End If
        End If

        ' Opacity is a fraction, so it is scaled to the whole percent kept in
        ' SessionState.WidgetOpacity. At 0.5 that gives 50.
        If SessionState.WidgetOpacity = Me.Opacity * 100 Then
        Else
            bln_WidgetChanged = True
        End If

        m_종료X = Now

        Dim pressMilliseconds As Integer
        ' The elapsed time is capped before CInt so a very long press cannot overflow Integer.
        pressMilliseconds = CInt(Math.Min((Now.Subtract(m_시작X)).TotalMilliseconds, Integer.MaxValue))


        ' A press under 300 ms counts as a click even if the form moved, so that movement is not
        ' saved.
        If pressMilliseconds < 300 Then bln_WidgetChanged = False


        If bln_WidgetChanged Then
            SessionState.WidgetWidth = Me.Width
            SessionState.WidgetHeight = Me.Height
            SessionState.WidgetTop = Me.Top
            SessionState.WidgetLeft = Me.Left
            ' Fix truncates, so an opacity of 0.459 is stored as 45.
            SessionState.WidgetOpacity = CInt(Fix(Me.Opacity * 100))
            ' Output mode overwrites the file, then writes width, height, top, left and opacity in
            ' that order.
            FileOpen(1, My.Application.Info.DirectoryPath & "\AA\zf.me", OpenMode.Output)
            Write(1, SessionState.WidgetWidth)
            Write(1, SessionState.WidgetHeight)
            Write(1, SessionState.WidgetTop)
            Write(1, SessionState.WidgetLeft)
            Write(1, SessionState.WidgetOpacity)
            FileClose(1)
        Else
            ' A click toggles the main form: restore it if minimized, otherwise remember whether
            ' it was maximized and minimize it.
            If frm_E상점주문지도포함_POS.WindowState = FormWindowState.Minimized Then

                g_bln_StartUp = True

                g_bln_작업위젯사용 = True

                frm_E상점주문지도포함_POS.Show()
                If g_bln_화면_최대화 Then
                    frm_E상점주문지도포함_POS.WindowState = FormWindowState.Maximized
                Else
                    frm_E상점주문지도포함_POS.WindowState = FormWindowState.Normal
                End If

                frm_E상점주문지도포함_POS.BringToFront()
            Else
                If frm_E상점주문지도포함_POS.WindowState = FormWindowState.Maximized Then
                    g_bln_화면_최대화 = True
                Else
                    g_bln_화면_최대화 = False
                End If
                frm_E상점주문지도포함_POS.WindowState = FormWindowState.Minimized


            End If

            Exit Sub



        End If

    End Sub


    Private Sub EmptyHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
