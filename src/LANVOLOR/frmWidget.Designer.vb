Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWidget
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오. 
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWidget))
        Me.mun_메뉴 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.화면이미지조정Y = New System.Windows.Forms.ToolStripMenuItem
        Me.종류ZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mun_메뉴.SuspendLayout()
        Me.SuspendLayout()
        '
        'mun_메뉴
        '
        Me.mun_메뉴.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.화면이미지조정Y, Me.종류ZToolStripMenuItem})
        Me.mun_메뉴.Name = "mun_메뉴"
        Me.mun_메뉴.Size = New System.Drawing.Size(182, 48)
        '
        '화면이미지조정Y
        '
        Me.화면이미지조정Y.Name = "화면이미지조정Y"
        Me.화면이미지조정Y.Size = New System.Drawing.Size(181, 22)
        Me.화면이미지조정Y.Text = "화면이미지조정(&Y)"
        '
        '종류ZToolStripMenuItem
        '
        Me.종류ZToolStripMenuItem.Name = "종류ZToolStripMenuItem"
        Me.종류ZToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.종류ZToolStripMenuItem.Text = "주문지도포함 POS MODE(&Z)"
        '
        'frmWidget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(296, 248)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWidget"
        Me.Opacity = 0.5
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.mun_메뉴.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mun_메뉴 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 화면이미지조정Y As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 종류ZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


End Class
End Namespace
