Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_버턴모음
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
        ' Every picture box holds the same blank placeholder image.
        Dim blankImage As System.Drawing.Image = New System.Drawing.Bitmap(1, 1)
        Me.picNormal01 = New System.Windows.Forms.PictureBox
        Me.picNormal02 = New System.Windows.Forms.PictureBox
        Me.picNormal03 = New System.Windows.Forms.PictureBox
        Me.picNormal04 = New System.Windows.Forms.PictureBox
        Me.picNormal05 = New System.Windows.Forms.PictureBox
        Me.picNormal06 = New System.Windows.Forms.PictureBox
        Me.picNormal07 = New System.Windows.Forms.PictureBox
        Me.picNormal08 = New System.Windows.Forms.PictureBox
        Me.picNormal09 = New System.Windows.Forms.PictureBox
        Me.picNormal10 = New System.Windows.Forms.PictureBox
        Me.picNormal11 = New System.Windows.Forms.PictureBox
        Me.picNormal12 = New System.Windows.Forms.PictureBox
        Me.picNormal13 = New System.Windows.Forms.PictureBox
        Me.picNormal14 = New System.Windows.Forms.PictureBox
        Me.picGroupSelected01 = New System.Windows.Forms.PictureBox
        Me.picGroup01 = New System.Windows.Forms.PictureBox
        Me.picGroupSelected02 = New System.Windows.Forms.PictureBox
        Me.picGroup02 = New System.Windows.Forms.PictureBox
        Me.picGroupSelected03 = New System.Windows.Forms.PictureBox
        Me.picGroup03 = New System.Windows.Forms.PictureBox
        Me.picGroupSelected04 = New System.Windows.Forms.PictureBox
        Me.picGroup04 = New System.Windows.Forms.PictureBox
        Me.picGroupSelected05 = New System.Windows.Forms.PictureBox
        Me.picGroup05 = New System.Windows.Forms.PictureBox
        Me.picGroup06 = New System.Windows.Forms.PictureBox
        Me.picGroup07 = New System.Windows.Forms.PictureBox
        Me.picGroup08 = New System.Windows.Forms.PictureBox
        Me.picGroup09 = New System.Windows.Forms.PictureBox
        Me.picGroup10 = New System.Windows.Forms.PictureBox
        Me.picGroup11 = New System.Windows.Forms.PictureBox
        Me.picGroup12 = New System.Windows.Forms.PictureBox
        Me.picGroup13 = New System.Windows.Forms.PictureBox
        Me.picGroup14 = New System.Windows.Forms.PictureBox
        Me.picGroup15 = New System.Windows.Forms.PictureBox
        Me.picGroup16 = New System.Windows.Forms.PictureBox
        Me.picDigit01 = New System.Windows.Forms.PictureBox
        Me.picDigit02 = New System.Windows.Forms.PictureBox
        Me.picDigit03 = New System.Windows.Forms.PictureBox
        Me.picDigit04 = New System.Windows.Forms.PictureBox
        Me.picDigit05 = New System.Windows.Forms.PictureBox
        Me.picDigit06 = New System.Windows.Forms.PictureBox
        Me.picDigit07 = New System.Windows.Forms.PictureBox
        Me.picDigit08 = New System.Windows.Forms.PictureBox
        Me.picDigit09 = New System.Windows.Forms.PictureBox
        Me.picDigit10 = New System.Windows.Forms.PictureBox
        Me.picDigit11 = New System.Windows.Forms.PictureBox
        Me.picDigit12 = New System.Windows.Forms.PictureBox
        Me.picDigit13 = New System.Windows.Forms.PictureBox
        Me.picDigit14 = New System.Windows.Forms.PictureBox
        Me.picDigit15 = New System.Windows.Forms.PictureBox
        Me.picDigit16 = New System.Windows.Forms.PictureBox
        Me.picStatus01 = New System.Windows.Forms.PictureBox
        Me.picStatusOn02 = New System.Windows.Forms.PictureBox
        Me.picStatusOff02 = New System.Windows.Forms.PictureBox
        Me.picStatus03 = New System.Windows.Forms.PictureBox
        Me.picStatusOn04 = New System.Windows.Forms.PictureBox
        Me.picStatusOff04 = New System.Windows.Forms.PictureBox
        Me.picStatus05 = New System.Windows.Forms.PictureBox
        Me.picStatus06 = New System.Windows.Forms.PictureBox
        Me.picStatus07 = New System.Windows.Forms.PictureBox
        Me.picStatus08 = New System.Windows.Forms.PictureBox
        Me.picStatus09 = New System.Windows.Forms.PictureBox
        Me.picStatus10 = New System.Windows.Forms.PictureBox
        Me.picStatus11 = New System.Windows.Forms.PictureBox
        Me.picStatus12 = New System.Windows.Forms.PictureBox
        Me.picStatus13 = New System.Windows.Forms.PictureBox
        Me.picStatus14 = New System.Windows.Forms.PictureBox
        Me.picStatus15 = New System.Windows.Forms.PictureBox
        Me.picStatus16 = New System.Windows.Forms.PictureBox
        Me.picStatus17 = New System.Windows.Forms.PictureBox
        Me.picStatus18 = New System.Windows.Forms.PictureBox
        Me.picStatusOn19 = New System.Windows.Forms.PictureBox
        Me.picStatusOff19 = New System.Windows.Forms.PictureBox
        Me.picStatusOn20 = New System.Windows.Forms.PictureBox
        Me.picStatusOff20 = New System.Windows.Forms.PictureBox
        Me.picStatus21 = New System.Windows.Forms.PictureBox
        Me.picStatus22 = New System.Windows.Forms.PictureBox
        Me.picStatus23 = New System.Windows.Forms.PictureBox
        Me.picStatus24 = New System.Windows.Forms.PictureBox
        Me.picStatus25 = New System.Windows.Forms.PictureBox
        Me.picStatus26 = New System.Windows.Forms.PictureBox
        Me.picStatusOn27 = New System.Windows.Forms.PictureBox
        Me.picStatusOff27 = New System.Windows.Forms.PictureBox
        Me.picMode01 = New System.Windows.Forms.PictureBox
        Me.picModeOn02 = New System.Windows.Forms.PictureBox
        Me.picModeOff02 = New System.Windows.Forms.PictureBox
        Me.picMode03 = New System.Windows.Forms.PictureBox
        Me.picModeOn04 = New System.Windows.Forms.PictureBox
        Me.picModeOff04 = New System.Windows.Forms.PictureBox
        Me.picModeOn05 = New System.Windows.Forms.PictureBox
        Me.picModeOff05 = New System.Windows.Forms.PictureBox
        Me.picMode06 = New System.Windows.Forms.PictureBox
        Me.picModeOn07 = New System.Windows.Forms.PictureBox
        Me.picModeOff07 = New System.Windows.Forms.PictureBox
        Me.picModeOn08 = New System.Windows.Forms.PictureBox
        Me.picModeOff08 = New System.Windows.Forms.PictureBox
        Me.picModeOn09 = New System.Windows.Forms.PictureBox
        Me.picModeOff09 = New System.Windows.Forms.PictureBox
        Me.picModeOn10 = New System.Windows.Forms.PictureBox
        Me.picModeOff10 = New System.Windows.Forms.PictureBox
        Me.picModeOn11 = New System.Windows.Forms.PictureBox
        Me.picModeOff11 = New System.Windows.Forms.PictureBox
        Me.picModeOn12 = New System.Windows.Forms.PictureBox
        Me.picModeOff12 = New System.Windows.Forms.PictureBox
        Me.picModeOn13 = New System.Windows.Forms.PictureBox
        Me.picModeOff13 = New System.Windows.Forms.PictureBox
        Me.picModeOn14 = New System.Windows.Forms.PictureBox
        Me.picModeOff14 = New System.Windows.Forms.PictureBox
        Me.picMode15 = New System.Windows.Forms.PictureBox
        Me.picModeOn16 = New System.Windows.Forms.PictureBox
        Me.picModeOff16 = New System.Windows.Forms.PictureBox
        Me.picModeOn17 = New System.Windows.Forms.PictureBox
        Me.picModeOff17 = New System.Windows.Forms.PictureBox
        Me.picMode18 = New System.Windows.Forms.PictureBox
        Me.picMode19 = New System.Windows.Forms.PictureBox
        Me.picMode20 = New System.Windows.Forms.PictureBox
        Me.picMode21 = New System.Windows.Forms.PictureBox
        Me.picMode22 = New System.Windows.Forms.PictureBox
        Me.picMode23 = New System.Windows.Forms.PictureBox
        Me.picModeOn24 = New System.Windows.Forms.PictureBox
        Me.picModeOff24 = New System.Windows.Forms.PictureBox
        Me.picOption01 = New System.Windows.Forms.PictureBox
        Me.picOptionOn02 = New System.Windows.Forms.PictureBox
        Me.picOptionOff02 = New System.Windows.Forms.PictureBox
        Me.picOption03 = New System.Windows.Forms.PictureBox
        Me.picOptionOff04 = New System.Windows.Forms.PictureBox
        Me.picOption05 = New System.Windows.Forms.PictureBox
        Me.picOption06 = New System.Windows.Forms.PictureBox
        Me.picOption07 = New System.Windows.Forms.PictureBox
        Me.picOption08 = New System.Windows.Forms.PictureBox
        Me.picOption09 = New System.Windows.Forms.PictureBox
        Me.picOption10 = New System.Windows.Forms.PictureBox
        Me.picOption11 = New System.Windows.Forms.PictureBox
        Me.picOption12 = New System.Windows.Forms.PictureBox
        Me.picOption13 = New System.Windows.Forms.PictureBox
        Me.picOption14 = New System.Windows.Forms.PictureBox
        Me.picOption15 = New System.Windows.Forms.PictureBox
        Me.picOption16 = New System.Windows.Forms.PictureBox
        Me.picOption17 = New System.Windows.Forms.PictureBox
        Me.picOption18 = New System.Windows.Forms.PictureBox
        Me.picOptionOn19 = New System.Windows.Forms.PictureBox
        Me.picOptionOff19 = New System.Windows.Forms.PictureBox
        Me.picOptionOn20 = New System.Windows.Forms.PictureBox
        Me.picOptionOff20 = New System.Windows.Forms.PictureBox
        Me.picOption21 = New System.Windows.Forms.PictureBox
        Me.picOption22 = New System.Windows.Forms.PictureBox
        Me.picOption23 = New System.Windows.Forms.PictureBox
        Me.picOption24 = New System.Windows.Forms.PictureBox
        Me.picOption25 = New System.Windows.Forms.PictureBox
        Me.picOptionOn26 = New System.Windows.Forms.PictureBox
        Me.picOptionOff26 = New System.Windows.Forms.PictureBox
        Me.picCorner01 = New System.Windows.Forms.PictureBox
        Me.picCorner02 = New System.Windows.Forms.PictureBox
        CType(Me.picNormal01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNormal14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupSelected01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupSelected02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupSelected03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupSelected04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroupSelected05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGroup16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDigit16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOn02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOff02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOn04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOff04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOn19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOff19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOn20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOff20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOn27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusOff27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMode23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOn24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModeOff24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOn02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOff02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOff04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOn19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOff19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOn20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOff20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOption25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOn26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptionOff26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCorner01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCorner02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNormal01
        '
        Me.picNormal01.Image = blankImage
        Me.picNormal01.Location = New System.Drawing.Point(3, 3)
        Me.picNormal01.Name = "picNormal01"
        Me.picNormal01.Size = New System.Drawing.Size(80, 60)
        Me.picNormal01.TabIndex = 0
        Me.picNormal01.TabStop = False
        '
        'picNormal02
        '
        Me.picNormal02.Image = blankImage
        Me.picNormal02.Location = New System.Drawing.Point(85, 3)
        Me.picNormal02.Name = "picNormal02"
        Me.picNormal02.Size = New System.Drawing.Size(80, 60)
        Me.picNormal02.TabIndex = 1
        Me.picNormal02.TabStop = False
        '
        'picNormal03
        '
        Me.picNormal03.Image = blankImage
        Me.picNormal03.Location = New System.Drawing.Point(167, 3)
        Me.picNormal03.Name = "picNormal03"
        Me.picNormal03.Size = New System.Drawing.Size(80, 60)
        Me.picNormal03.TabIndex = 2
        Me.picNormal03.TabStop = False
        '
        'picNormal04
        '
        Me.picNormal04.Image = blankImage
        Me.picNormal04.Location = New System.Drawing.Point(249, 3)
        Me.picNormal04.Name = "picNormal04"
        Me.picNormal04.Size = New System.Drawing.Size(80, 60)
        Me.picNormal04.TabIndex = 3
        Me.picNormal04.TabStop = False
        '
        'picNormal05
        '
        Me.picNormal05.Image = blankImage
        Me.picNormal05.Location = New System.Drawing.Point(331, 3)
        Me.picNormal05.Name = "picNormal05"
        Me.picNormal05.Size = New System.Drawing.Size(80, 60)
        Me.picNormal05.TabIndex = 4
        Me.picNormal05.TabStop = False
        '
        'picNormal06
        '
        Me.picNormal06.Image = blankImage
        Me.picNormal06.Location = New System.Drawing.Point(413, 3)
        Me.picNormal06.Name = "picNormal06"
        Me.picNormal06.Size = New System.Drawing.Size(80, 60)
        Me.picNormal06.TabIndex = 5
        Me.picNormal06.TabStop = False
        '
        'picNormal07
        '
        Me.picNormal07.Image = blankImage
        Me.picNormal07.Location = New System.Drawing.Point(495, 3)
        Me.picNormal07.Name = "picNormal07"
        Me.picNormal07.Size = New System.Drawing.Size(80, 60)
        Me.picNormal07.TabIndex = 6
        Me.picNormal07.TabStop = False
        '
        'picNormal08
        '
        Me.picNormal08.Image = blankImage
        Me.picNormal08.Location = New System.Drawing.Point(577, 3)
        Me.picNormal08.Name = "picNormal08"
        Me.picNormal08.Size = New System.Drawing.Size(80, 60)
        Me.picNormal08.TabIndex = 7
        Me.picNormal08.TabStop = False
        '
        'picNormal09
        '
        Me.picNormal09.Image = blankImage
        Me.picNormal09.Location = New System.Drawing.Point(659, 3)
        Me.picNormal09.Name = "picNormal09"
        Me.picNormal09.Size = New System.Drawing.Size(80, 60)
        Me.picNormal09.TabIndex = 8
        Me.picNormal09.TabStop = False
        '
        'picNormal10
        '
        Me.picNormal10.Image = blankImage
        Me.picNormal10.Location = New System.Drawing.Point(741, 3)
        Me.picNormal10.Name = "picNormal10"
        Me.picNormal10.Size = New System.Drawing.Size(80, 60)
        Me.picNormal10.TabIndex = 9
        Me.picNormal10.TabStop = False
        '
        'picNormal11
        '
        Me.picNormal11.Image = blankImage
        Me.picNormal11.Location = New System.Drawing.Point(823, 3)
        Me.picNormal11.Name = "picNormal11"
        Me.picNormal11.Size = New System.Drawing.Size(80, 60)
        Me.picNormal11.TabIndex = 10
        Me.picNormal11.TabStop = False
        '
        'picNormal12
        '
        Me.picNormal12.Image = blankImage
        Me.picNormal12.Location = New System.Drawing.Point(905, 3)
        Me.picNormal12.Name = "picNormal12"
        Me.picNormal12.Size = New System.Drawing.Size(80, 60)
        Me.picNormal12.TabIndex = 11
        Me.picNormal12.TabStop = False
        '
        'picNormal13
        '
        Me.picNormal13.Image = blankImage
        Me.picNormal13.Location = New System.Drawing.Point(987, 3)
        Me.picNormal13.Name = "picNormal13"
        Me.picNormal13.Size = New System.Drawing.Size(80, 60)
        Me.picNormal13.TabIndex = 12
        Me.picNormal13.TabStop = False
        '
        'picNormal14
        '
        Me.picNormal14.Image = blankImage
        Me.picNormal14.Location = New System.Drawing.Point(1069, 3)
        Me.picNormal14.Name = "picNormal14"
        Me.picNormal14.Size = New System.Drawing.Size(80, 60)
        Me.picNormal14.TabIndex = 13
        Me.picNormal14.TabStop = False
        '
        'picGroupSelected01
        '
        Me.picGroupSelected01.Image = blankImage
        Me.picGroupSelected01.Location = New System.Drawing.Point(1151, 3)
        Me.picGroupSelected01.Name = "picGroupSelected01"
        Me.picGroupSelected01.Size = New System.Drawing.Size(80, 60)
        Me.picGroupSelected01.TabIndex = 14
        Me.picGroupSelected01.TabStop = False
        '
        'picGroup01
        '
        Me.picGroup01.Image = blankImage
        Me.picGroup01.Location = New System.Drawing.Point(1233, 3)
        Me.picGroup01.Name = "picGroup01"
        Me.picGroup01.Size = New System.Drawing.Size(80, 60)
        Me.picGroup01.TabIndex = 15
        Me.picGroup01.TabStop = False
        '
        'picGroupSelected02
        '
        Me.picGroupSelected02.Image = blankImage
        Me.picGroupSelected02.Location = New System.Drawing.Point(3, 65)
        Me.picGroupSelected02.Name = "picGroupSelected02"
        Me.picGroupSelected02.Size = New System.Drawing.Size(80, 60)
        Me.picGroupSelected02.TabIndex = 16
        Me.picGroupSelected02.TabStop = False
        '
        'picGroup02
        '
        Me.picGroup02.Image = blankImage
        Me.picGroup02.Location = New System.Drawing.Point(85, 65)
        Me.picGroup02.Name = "picGroup02"
        Me.picGroup02.Size = New System.Drawing.Size(80, 60)
        Me.picGroup02.TabIndex = 17
        Me.picGroup02.TabStop = False
        '
        'picGroupSelected03
        '
        Me.picGroupSelected03.Image = blankImage
        Me.picGroupSelected03.Location = New System.Drawing.Point(167, 65)
        Me.picGroupSelected03.Name = "picGroupSelected03"
        Me.picGroupSelected03.Size = New System.Drawing.Size(80, 60)
        Me.picGroupSelected03.TabIndex = 18
        Me.picGroupSelected03.TabStop = False
        '
        'picGroup03
        '
        Me.picGroup03.Image = blankImage
        Me.picGroup03.Location = New System.Drawing.Point(249, 65)
        Me.picGroup03.Name = "picGroup03"
        Me.picGroup03.Size = New System.Drawing.Size(80, 60)
        Me.picGroup03.TabIndex = 19
        Me.picGroup03.TabStop = False
        '
        'picGroupSelected04
        '
        Me.picGroupSelected04.Image = blankImage
        Me.picGroupSelected04.Location = New System.Drawing.Point(331, 65)
        Me.picGroupSelected04.Name = "picGroupSelected04"
        Me.picGroupSelected04.Size = New System.Drawing.Size(80, 60)
        Me.picGroupSelected04.TabIndex = 20
        Me.picGroupSelected04.TabStop = False
        '
        'picGroup04
        '
        Me.picGroup04.Image = blankImage
        Me.picGroup04.Location = New System.Drawing.Point(413, 65)
        Me.picGroup04.Name = "picGroup04"
        Me.picGroup04.Size = New System.Drawing.Size(80, 60)
        Me.picGroup04.TabIndex = 21
        Me.picGroup04.TabStop = False
        '
        'picGroupSelected05
        '
        Me.picGroupSelected05.Image = blankImage
        Me.picGroupSelected05.Location = New System.Drawing.Point(495, 65)
        Me.picGroupSelected05.Name = "picGroupSelected05"
        Me.picGroupSelected05.Size = New System.Drawing.Size(80, 60)
        Me.picGroupSelected05.TabIndex = 22
        Me.picGroupSelected05.TabStop = False
        '
        'picGroup05
        '
        Me.picGroup05.Image = blankImage
        Me.picGroup05.Location = New System.Drawing.Point(577, 65)
        Me.picGroup05.Name = "picGroup05"
        Me.picGroup05.Size = New System.Drawing.Size(80, 60)
        Me.picGroup05.TabIndex = 23
        Me.picGroup05.TabStop = False
        '
        'picGroup06
        '
        Me.picGroup06.Image = blankImage
        Me.picGroup06.Location = New System.Drawing.Point(659, 65)
        Me.picGroup06.Name = "picGroup06"
        Me.picGroup06.Size = New System.Drawing.Size(80, 60)
        Me.picGroup06.TabIndex = 24
        Me.picGroup06.TabStop = False
        '
        'picGroup07
        '
        Me.picGroup07.Image = blankImage
        Me.picGroup07.Location = New System.Drawing.Point(741, 65)
        Me.picGroup07.Name = "picGroup07"
        Me.picGroup07.Size = New System.Drawing.Size(80, 60)
        Me.picGroup07.TabIndex = 25
        Me.picGroup07.TabStop = False
        '
        'picGroup08
        '
        Me.picGroup08.Image = blankImage
        Me.picGroup08.Location = New System.Drawing.Point(823, 65)
        Me.picGroup08.Name = "picGroup08"
        Me.picGroup08.Size = New System.Drawing.Size(80, 60)
        Me.picGroup08.TabIndex = 26
        Me.picGroup08.TabStop = False
        '
        'picGroup09
        '
        Me.picGroup09.Image = blankImage
        Me.picGroup09.Location = New System.Drawing.Point(905, 65)
        Me.picGroup09.Name = "picGroup09"
        Me.picGroup09.Size = New System.Drawing.Size(80, 60)
        Me.picGroup09.TabIndex = 27
        Me.picGroup09.TabStop = False
        '
        'picGroup10
        '
        Me.picGroup10.Image = blankImage
        Me.picGroup10.Location = New System.Drawing.Point(987, 65)
        Me.picGroup10.Name = "picGroup10"
        Me.picGroup10.Size = New System.Drawing.Size(80, 60)
        Me.picGroup10.TabIndex = 28
        Me.picGroup10.TabStop = False
        '
        'picGroup11
        '
        Me.picGroup11.Image = blankImage
        Me.picGroup11.Location = New System.Drawing.Point(1069, 65)
        Me.picGroup11.Name = "picGroup11"
        Me.picGroup11.Size = New System.Drawing.Size(80, 60)
        Me.picGroup11.TabIndex = 29
        Me.picGroup11.TabStop = False
        '
        'picGroup12
        '
        Me.picGroup12.Image = blankImage
        Me.picGroup12.Location = New System.Drawing.Point(1151, 65)
        Me.picGroup12.Name = "picGroup12"
        Me.picGroup12.Size = New System.Drawing.Size(80, 60)
        Me.picGroup12.TabIndex = 30
        Me.picGroup12.TabStop = False
        '
        'picGroup13
        '
        Me.picGroup13.Image = blankImage
        Me.picGroup13.Location = New System.Drawing.Point(1233, 65)
        Me.picGroup13.Name = "picGroup13"
        Me.picGroup13.Size = New System.Drawing.Size(80, 60)
        Me.picGroup13.TabIndex = 31
        Me.picGroup13.TabStop = False
        '
        'picGroup14
        '
        Me.picGroup14.Image = blankImage
        Me.picGroup14.Location = New System.Drawing.Point(3, 127)
        Me.picGroup14.Name = "picGroup14"
        Me.picGroup14.Size = New System.Drawing.Size(80, 60)
        Me.picGroup14.TabIndex = 32
        Me.picGroup14.TabStop = False
        '
        'picGroup15
        '
        Me.picGroup15.Image = blankImage
        Me.picGroup15.Location = New System.Drawing.Point(85, 127)
        Me.picGroup15.Name = "picGroup15"
        Me.picGroup15.Size = New System.Drawing.Size(80, 60)
        Me.picGroup15.TabIndex = 33
        Me.picGroup15.TabStop = False
        '
        'picGroup16
        '
        Me.picGroup16.Image = blankImage
        Me.picGroup16.Location = New System.Drawing.Point(167, 127)
        Me.picGroup16.Name = "picGroup16"
        Me.picGroup16.Size = New System.Drawing.Size(80, 60)
        Me.picGroup16.TabIndex = 34
        Me.picGroup16.TabStop = False
        '
        'picDigit01
        '
        Me.picDigit01.Image = blankImage
        Me.picDigit01.Location = New System.Drawing.Point(249, 127)
        Me.picDigit01.Name = "picDigit01"
        Me.picDigit01.Size = New System.Drawing.Size(80, 60)
        Me.picDigit01.TabIndex = 35
        Me.picDigit01.TabStop = False
        '
        'picDigit02
        '
        Me.picDigit02.Image = blankImage
        Me.picDigit02.Location = New System.Drawing.Point(331, 127)
        Me.picDigit02.Name = "picDigit02"
        Me.picDigit02.Size = New System.Drawing.Size(80, 60)
        Me.picDigit02.TabIndex = 36
        Me.picDigit02.TabStop = False
        '
        'picDigit03
        '
        Me.picDigit03.Image = blankImage
        Me.picDigit03.Location = New System.Drawing.Point(413, 127)
        Me.picDigit03.Name = "picDigit03"
        Me.picDigit03.Size = New System.Drawing.Size(80, 60)
        Me.picDigit03.TabIndex = 37
        Me.picDigit03.TabStop = False
        '
        'picDigit04
        '
        Me.picDigit04.Image = blankImage
        Me.picDigit04.Location = New System.Drawing.Point(495, 127)
        Me.picDigit04.Name = "picDigit04"
        Me.picDigit04.Size = New System.Drawing.Size(80, 60)
        Me.picDigit04.TabIndex = 38
        Me.picDigit04.TabStop = False
        '
        'picDigit05
        '
        Me.picDigit05.Image = blankImage
        Me.picDigit05.Location = New System.Drawing.Point(577, 127)
        Me.picDigit05.Name = "picDigit05"
        Me.picDigit05.Size = New System.Drawing.Size(80, 60)
        Me.picDigit05.TabIndex = 39
        Me.picDigit05.TabStop = False
        '
        'picDigit06
        '
        Me.picDigit06.Image = blankImage
        Me.picDigit06.Location = New System.Drawing.Point(659, 127)
        Me.picDigit06.Name = "picDigit06"
        Me.picDigit06.Size = New System.Drawing.Size(80, 60)
        Me.picDigit06.TabIndex = 40
        Me.picDigit06.TabStop = False
        '
        'picDigit07
        '
        Me.picDigit07.Image = blankImage
        Me.picDigit07.Location = New System.Drawing.Point(741, 127)
        Me.picDigit07.Name = "picDigit07"
        Me.picDigit07.Size = New System.Drawing.Size(80, 60)
        Me.picDigit07.TabIndex = 41
        Me.picDigit07.TabStop = False
        '
        'picDigit08
        '
        Me.picDigit08.Image = blankImage
        Me.picDigit08.Location = New System.Drawing.Point(823, 127)
        Me.picDigit08.Name = "picDigit08"
        Me.picDigit08.Size = New System.Drawing.Size(80, 60)
        Me.picDigit08.TabIndex = 42
        Me.picDigit08.TabStop = False
        '
        'picDigit09
        '
        Me.picDigit09.Image = blankImage
        Me.picDigit09.Location = New System.Drawing.Point(905, 127)
        Me.picDigit09.Name = "picDigit09"
        Me.picDigit09.Size = New System.Drawing.Size(80, 60)
        Me.picDigit09.TabIndex = 43
        Me.picDigit09.TabStop = False
        '
        'picDigit10
        '
        Me.picDigit10.Image = blankImage
        Me.picDigit10.Location = New System.Drawing.Point(987, 127)
        Me.picDigit10.Name = "picDigit10"
        Me.picDigit10.Size = New System.Drawing.Size(80, 60)
        Me.picDigit10.TabIndex = 44
        Me.picDigit10.TabStop = False
        '
        'picDigit11
        '
        Me.picDigit11.Image = blankImage
        Me.picDigit11.Location = New System.Drawing.Point(1069, 127)
        Me.picDigit11.Name = "picDigit11"
        Me.picDigit11.Size = New System.Drawing.Size(80, 60)
        Me.picDigit11.TabIndex = 45
        Me.picDigit11.TabStop = False
        '
        'picDigit12
        '
        Me.picDigit12.Image = blankImage
        Me.picDigit12.Location = New System.Drawing.Point(1151, 127)
        Me.picDigit12.Name = "picDigit12"
        Me.picDigit12.Size = New System.Drawing.Size(80, 60)
        Me.picDigit12.TabIndex = 46
        Me.picDigit12.TabStop = False
        '
        'picDigit13
        '
        Me.picDigit13.Image = blankImage
        Me.picDigit13.Location = New System.Drawing.Point(1233, 127)
        Me.picDigit13.Name = "picDigit13"
        Me.picDigit13.Size = New System.Drawing.Size(80, 60)
        Me.picDigit13.TabIndex = 47
        Me.picDigit13.TabStop = False
        '
        'picDigit14
        '
        Me.picDigit14.Image = blankImage
        Me.picDigit14.Location = New System.Drawing.Point(3, 189)
        Me.picDigit14.Name = "picDigit14"
        Me.picDigit14.Size = New System.Drawing.Size(80, 60)
        Me.picDigit14.TabIndex = 48
        Me.picDigit14.TabStop = False
        '
        'picDigit15
        '
        Me.picDigit15.Image = blankImage
        Me.picDigit15.Location = New System.Drawing.Point(85, 189)
        Me.picDigit15.Name = "picDigit15"
        Me.picDigit15.Size = New System.Drawing.Size(80, 60)
        Me.picDigit15.TabIndex = 49
        Me.picDigit15.TabStop = False
        '
        'picDigit16
        '
        Me.picDigit16.Image = blankImage
        Me.picDigit16.Location = New System.Drawing.Point(167, 189)
        Me.picDigit16.Name = "picDigit16"
        Me.picDigit16.Size = New System.Drawing.Size(80, 60)
        Me.picDigit16.TabIndex = 50
        Me.picDigit16.TabStop = False
        '
        'picStatus01
        '
        Me.picStatus01.Image = blankImage
        Me.picStatus01.Location = New System.Drawing.Point(249, 189)
        Me.picStatus01.Name = "picStatus01"
        Me.picStatus01.Size = New System.Drawing.Size(80, 60)
        Me.picStatus01.TabIndex = 51
        Me.picStatus01.TabStop = False
        '
        'picStatusOn02
        '
        Me.picStatusOn02.Image = blankImage
        Me.picStatusOn02.Location = New System.Drawing.Point(331, 189)
        Me.picStatusOn02.Name = "picStatusOn02"
        Me.picStatusOn02.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOn02.TabIndex = 52
        Me.picStatusOn02.TabStop = False
        '
        'picStatusOff02
        '
        Me.picStatusOff02.Image = blankImage
        Me.picStatusOff02.Location = New System.Drawing.Point(413, 189)
        Me.picStatusOff02.Name = "picStatusOff02"
        Me.picStatusOff02.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOff02.TabIndex = 53
        Me.picStatusOff02.TabStop = False
        '
        'picStatus03
        '
        Me.picStatus03.Image = blankImage
        Me.picStatus03.Location = New System.Drawing.Point(495, 189)
        Me.picStatus03.Name = "picStatus03"
        Me.picStatus03.Size = New System.Drawing.Size(80, 60)
        Me.picStatus03.TabIndex = 54
        Me.picStatus03.TabStop = False
        '
        'picStatusOn04
        '
        Me.picStatusOn04.Image = blankImage
        Me.picStatusOn04.Location = New System.Drawing.Point(577, 189)
        Me.picStatusOn04.Name = "picStatusOn04"
        Me.picStatusOn04.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOn04.TabIndex = 55
        Me.picStatusOn04.TabStop = False
        '
        'picStatusOff04
        '
        Me.picStatusOff04.Image = blankImage
        Me.picStatusOff04.Location = New System.Drawing.Point(659, 189)
        Me.picStatusOff04.Name = "picStatusOff04"
        Me.picStatusOff04.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOff04.TabIndex = 56
        Me.picStatusOff04.TabStop = False
        '
        'picStatus05
        '
        Me.picStatus05.Image = blankImage
        Me.picStatus05.Location = New System.Drawing.Point(741, 189)
        Me.picStatus05.Name = "picStatus05"
        Me.picStatus05.Size = New System.Drawing.Size(80, 60)
        Me.picStatus05.TabIndex = 57
        Me.picStatus05.TabStop = False
        '
        'picStatus06
        '
        Me.picStatus06.Image = blankImage
        Me.picStatus06.Location = New System.Drawing.Point(823, 189)
        Me.picStatus06.Name = "picStatus06"
        Me.picStatus06.Size = New System.Drawing.Size(80, 60)
        Me.picStatus06.TabIndex = 58
        Me.picStatus06.TabStop = False
        '
        'picStatus07
        '
        Me.picStatus07.Image = blankImage
        Me.picStatus07.Location = New System.Drawing.Point(905, 189)
        Me.picStatus07.Name = "picStatus07"
        Me.picStatus07.Size = New System.Drawing.Size(80, 60)
        Me.picStatus07.TabIndex = 59
        Me.picStatus07.TabStop = False
        '
        'picStatus08
        '
        Me.picStatus08.Image = blankImage
        Me.picStatus08.Location = New System.Drawing.Point(987, 189)
        Me.picStatus08.Name = "picStatus08"
        Me.picStatus08.Size = New System.Drawing.Size(80, 60)
        Me.picStatus08.TabIndex = 60
        Me.picStatus08.TabStop = False
        '
        'picStatus09
        '
        Me.picStatus09.Image = blankImage
        Me.picStatus09.Location = New System.Drawing.Point(1069, 189)
        Me.picStatus09.Name = "picStatus09"
        Me.picStatus09.Size = New System.Drawing.Size(80, 60)
        Me.picStatus09.TabIndex = 61
        Me.picStatus09.TabStop = False
        '
        'picStatus10
        '
        Me.picStatus10.Image = blankImage
        Me.picStatus10.Location = New System.Drawing.Point(1151, 189)
        Me.picStatus10.Name = "picStatus10"
        Me.picStatus10.Size = New System.Drawing.Size(80, 60)
        Me.picStatus10.TabIndex = 62
        Me.picStatus10.TabStop = False
        '
        'picStatus11
        '
        Me.picStatus11.Image = blankImage
        Me.picStatus11.Location = New System.Drawing.Point(1233, 189)
        Me.picStatus11.Name = "picStatus11"
        Me.picStatus11.Size = New System.Drawing.Size(80, 60)
        Me.picStatus11.TabIndex = 63
        Me.picStatus11.TabStop = False
        '
        'picStatus12
        '
        Me.picStatus12.Image = blankImage
        Me.picStatus12.Location = New System.Drawing.Point(3, 251)
        Me.picStatus12.Name = "picStatus12"
        Me.picStatus12.Size = New System.Drawing.Size(80, 60)
        Me.picStatus12.TabIndex = 64
        Me.picStatus12.TabStop = False
        '
        'picStatus13
        '
        Me.picStatus13.Image = blankImage
        Me.picStatus13.Location = New System.Drawing.Point(85, 251)
        Me.picStatus13.Name = "picStatus13"
        Me.picStatus13.Size = New System.Drawing.Size(80, 60)
        Me.picStatus13.TabIndex = 65
        Me.picStatus13.TabStop = False
        '
        'picStatus14
        '
        Me.picStatus14.Image = blankImage
        Me.picStatus14.Location = New System.Drawing.Point(167, 251)
        Me.picStatus14.Name = "picStatus14"
        Me.picStatus14.Size = New System.Drawing.Size(80, 60)
        Me.picStatus14.TabIndex = 66
        Me.picStatus14.TabStop = False
        '
        'picStatus15
        '
        Me.picStatus15.Image = blankImage
        Me.picStatus15.Location = New System.Drawing.Point(249, 251)
        Me.picStatus15.Name = "picStatus15"
        Me.picStatus15.Size = New System.Drawing.Size(80, 60)
        Me.picStatus15.TabIndex = 67
        Me.picStatus15.TabStop = False
        '
        'picStatus16
        '
        Me.picStatus16.Image = blankImage
        Me.picStatus16.Location = New System.Drawing.Point(331, 251)
        Me.picStatus16.Name = "picStatus16"
        Me.picStatus16.Size = New System.Drawing.Size(80, 60)
        Me.picStatus16.TabIndex = 68
        Me.picStatus16.TabStop = False
        '
        'picStatus17
        '
        Me.picStatus17.Image = blankImage
        Me.picStatus17.Location = New System.Drawing.Point(413, 251)
        Me.picStatus17.Name = "picStatus17"
        Me.picStatus17.Size = New System.Drawing.Size(80, 60)
        Me.picStatus17.TabIndex = 69
        Me.picStatus17.TabStop = False
        '
        'picStatus18
        '
        Me.picStatus18.Image = blankImage
        Me.picStatus18.Location = New System.Drawing.Point(495, 251)
        Me.picStatus18.Name = "picStatus18"
        Me.picStatus18.Size = New System.Drawing.Size(80, 60)
        Me.picStatus18.TabIndex = 70
        Me.picStatus18.TabStop = False
        '
        'picStatusOn19
        '
        Me.picStatusOn19.Image = blankImage
        Me.picStatusOn19.Location = New System.Drawing.Point(577, 251)
        Me.picStatusOn19.Name = "picStatusOn19"
        Me.picStatusOn19.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOn19.TabIndex = 71
        Me.picStatusOn19.TabStop = False
        '
        'picStatusOff19
        '
        Me.picStatusOff19.Image = blankImage
        Me.picStatusOff19.Location = New System.Drawing.Point(659, 251)
        Me.picStatusOff19.Name = "picStatusOff19"
        Me.picStatusOff19.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOff19.TabIndex = 72
        Me.picStatusOff19.TabStop = False
        '
        'picStatusOn20
        '
        Me.picStatusOn20.Image = blankImage
        Me.picStatusOn20.Location = New System.Drawing.Point(741, 251)
        Me.picStatusOn20.Name = "picStatusOn20"
        Me.picStatusOn20.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOn20.TabIndex = 73
        Me.picStatusOn20.TabStop = False
        '
        'picStatusOff20
        '
        Me.picStatusOff20.Image = blankImage
        Me.picStatusOff20.Location = New System.Drawing.Point(823, 251)
        Me.picStatusOff20.Name = "picStatusOff20"
        Me.picStatusOff20.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOff20.TabIndex = 74
        Me.picStatusOff20.TabStop = False
        '
        'picStatus21
        '
        Me.picStatus21.Image = blankImage
        Me.picStatus21.Location = New System.Drawing.Point(905, 251)
        Me.picStatus21.Name = "picStatus21"
        Me.picStatus21.Size = New System.Drawing.Size(80, 60)
        Me.picStatus21.TabIndex = 75
        Me.picStatus21.TabStop = False
        '
        'picStatus22
        '
        Me.picStatus22.Image = blankImage
        Me.picStatus22.Location = New System.Drawing.Point(987, 251)
        Me.picStatus22.Name = "picStatus22"
        Me.picStatus22.Size = New System.Drawing.Size(80, 60)
        Me.picStatus22.TabIndex = 76
        Me.picStatus22.TabStop = False
        '
        'picStatus23
        '
        Me.picStatus23.Image = blankImage
        Me.picStatus23.Location = New System.Drawing.Point(1069, 251)
        Me.picStatus23.Name = "picStatus23"
        Me.picStatus23.Size = New System.Drawing.Size(80, 60)
        Me.picStatus23.TabIndex = 77
        Me.picStatus23.TabStop = False
        '
        'picStatus24
        '
        Me.picStatus24.Image = blankImage
        Me.picStatus24.Location = New System.Drawing.Point(1151, 251)
        Me.picStatus24.Name = "picStatus24"
        Me.picStatus24.Size = New System.Drawing.Size(80, 60)
        Me.picStatus24.TabIndex = 78
        Me.picStatus24.TabStop = False
        '
        'picStatus25
        '
        Me.picStatus25.Image = blankImage
        Me.picStatus25.Location = New System.Drawing.Point(1233, 251)
        Me.picStatus25.Name = "picStatus25"
        Me.picStatus25.Size = New System.Drawing.Size(80, 60)
        Me.picStatus25.TabIndex = 79
        Me.picStatus25.TabStop = False
        '
        'picStatus26
        '
        Me.picStatus26.Image = blankImage
        Me.picStatus26.Location = New System.Drawing.Point(3, 313)
        Me.picStatus26.Name = "picStatus26"
        Me.picStatus26.Size = New System.Drawing.Size(80, 60)
        Me.picStatus26.TabIndex = 80
        Me.picStatus26.TabStop = False
        '
        'picStatusOn27
        '
        Me.picStatusOn27.Image = blankImage
        Me.picStatusOn27.Location = New System.Drawing.Point(85, 313)
        Me.picStatusOn27.Name = "picStatusOn27"
        Me.picStatusOn27.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOn27.TabIndex = 81
        Me.picStatusOn27.TabStop = False
        '
        'picStatusOff27
        '
        Me.picStatusOff27.Image = blankImage
        Me.picStatusOff27.Location = New System.Drawing.Point(167, 313)
        Me.picStatusOff27.Name = "picStatusOff27"
        Me.picStatusOff27.Size = New System.Drawing.Size(80, 60)
        Me.picStatusOff27.TabIndex = 82
        Me.picStatusOff27.TabStop = False
        '
        'picMode01
        '
        Me.picMode01.Image = blankImage
        Me.picMode01.Location = New System.Drawing.Point(249, 313)
        Me.picMode01.Name = "picMode01"
        Me.picMode01.Size = New System.Drawing.Size(80, 60)
        Me.picMode01.TabIndex = 83
        Me.picMode01.TabStop = False
        '
        'picModeOn02
        '
        Me.picModeOn02.Image = blankImage
        Me.picModeOn02.Location = New System.Drawing.Point(331, 313)
        Me.picModeOn02.Name = "picModeOn02"
        Me.picModeOn02.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn02.TabIndex = 84
        Me.picModeOn02.TabStop = False
        '
        'picModeOff02
        '
        Me.picModeOff02.Image = blankImage
        Me.picModeOff02.Location = New System.Drawing.Point(413, 313)
        Me.picModeOff02.Name = "picModeOff02"
        Me.picModeOff02.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff02.TabIndex = 85
        Me.picModeOff02.TabStop = False
        '
        'picMode03
        '
        Me.picMode03.Image = blankImage
        Me.picMode03.Location = New System.Drawing.Point(495, 313)
        Me.picMode03.Name = "picMode03"
        Me.picMode03.Size = New System.Drawing.Size(80, 60)
        Me.picMode03.TabIndex = 86
        Me.picMode03.TabStop = False
        '
        'picModeOn04
        '
        Me.picModeOn04.Image = blankImage
        Me.picModeOn04.Location = New System.Drawing.Point(577, 313)
        Me.picModeOn04.Name = "picModeOn04"
        Me.picModeOn04.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn04.TabIndex = 87
        Me.picModeOn04.TabStop = False
        '
        'picModeOff04
        '
        Me.picModeOff04.Image = blankImage
        Me.picModeOff04.Location = New System.Drawing.Point(659, 313)
        Me.picModeOff04.Name = "picModeOff04"
        Me.picModeOff04.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff04.TabIndex = 88
        Me.picModeOff04.TabStop = False
        '
        'picModeOn05
        '
        Me.picModeOn05.Image = blankImage
        Me.picModeOn05.Location = New System.Drawing.Point(741, 313)
        Me.picModeOn05.Name = "picModeOn05"
        Me.picModeOn05.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn05.TabIndex = 89
        Me.picModeOn05.TabStop = False
        '
        'picModeOff05
        '
        Me.picModeOff05.Image = blankImage
        Me.picModeOff05.Location = New System.Drawing.Point(823, 313)
        Me.picModeOff05.Name = "picModeOff05"
        Me.picModeOff05.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff05.TabIndex = 90
        Me.picModeOff05.TabStop = False
        '
        'picMode06
        '
        Me.picMode06.Image = blankImage
        Me.picMode06.Location = New System.Drawing.Point(905, 313)
        Me.picMode06.Name = "picMode06"
        Me.picMode06.Size = New System.Drawing.Size(80, 60)
        Me.picMode06.TabIndex = 91
        Me.picMode06.TabStop = False
        '
        'picModeOn07
        '
        Me.picModeOn07.Image = blankImage
        Me.picModeOn07.Location = New System.Drawing.Point(987, 313)
        Me.picModeOn07.Name = "picModeOn07"
        Me.picModeOn07.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn07.TabIndex = 92
        Me.picModeOn07.TabStop = False
        '
        'picModeOff07
        '
        Me.picModeOff07.Image = blankImage
        Me.picModeOff07.Location = New System.Drawing.Point(1069, 313)
        Me.picModeOff07.Name = "picModeOff07"
        Me.picModeOff07.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff07.TabIndex = 93
        Me.picModeOff07.TabStop = False
        '
        'picModeOn08
        '
        Me.picModeOn08.Image = blankImage
        Me.picModeOn08.Location = New System.Drawing.Point(1151, 313)
        Me.picModeOn08.Name = "picModeOn08"
        Me.picModeOn08.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn08.TabIndex = 94
        Me.picModeOn08.TabStop = False
        '
        'picModeOff08
        '
        Me.picModeOff08.Image = blankImage
        Me.picModeOff08.Location = New System.Drawing.Point(1233, 313)
        Me.picModeOff08.Name = "picModeOff08"
        Me.picModeOff08.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff08.TabIndex = 95
        Me.picModeOff08.TabStop = False
        '
        'picModeOn09
        '
        Me.picModeOn09.Image = blankImage
        Me.picModeOn09.Location = New System.Drawing.Point(3, 375)
        Me.picModeOn09.Name = "picModeOn09"
        Me.picModeOn09.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn09.TabIndex = 96
        Me.picModeOn09.TabStop = False
        '
        'picModeOff09
        '
        Me.picModeOff09.Image = blankImage
        Me.picModeOff09.Location = New System.Drawing.Point(85, 375)
        Me.picModeOff09.Name = "picModeOff09"
        Me.picModeOff09.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff09.TabIndex = 97
        Me.picModeOff09.TabStop = False
        '
        'picModeOn10
        '
        Me.picModeOn10.Image = blankImage
        Me.picModeOn10.Location = New System.Drawing.Point(167, 375)
        Me.picModeOn10.Name = "picModeOn10"
        Me.picModeOn10.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn10.TabIndex = 98
        Me.picModeOn10.TabStop = False
        '
        'picModeOff10
        '
        Me.picModeOff10.Image = blankImage
        Me.picModeOff10.Location = New System.Drawing.Point(249, 375)
        Me.picModeOff10.Name = "picModeOff10"
        Me.picModeOff10.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff10.TabIndex = 99
        Me.picModeOff10.TabStop = False
        '
        'picModeOn11
        '
        Me.picModeOn11.Image = blankImage
        Me.picModeOn11.Location = New System.Drawing.Point(331, 375)
        Me.picModeOn11.Name = "picModeOn11"
        Me.picModeOn11.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn11.TabIndex = 100
        Me.picModeOn11.TabStop = False
        '
        'picModeOff11
        '
        Me.picModeOff11.Image = blankImage
        Me.picModeOff11.Location = New System.Drawing.Point(413, 375)
        Me.picModeOff11.Name = "picModeOff11"
        Me.picModeOff11.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff11.TabIndex = 101
        Me.picModeOff11.TabStop = False
        '
        'picModeOn12
        '
        Me.picModeOn12.Image = blankImage
        Me.picModeOn12.Location = New System.Drawing.Point(495, 375)
        Me.picModeOn12.Name = "picModeOn12"
        Me.picModeOn12.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn12.TabIndex = 102
        Me.picModeOn12.TabStop = False
        '
        'picModeOff12
        '
        Me.picModeOff12.Image = blankImage
        Me.picModeOff12.Location = New System.Drawing.Point(577, 375)
        Me.picModeOff12.Name = "picModeOff12"
        Me.picModeOff12.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff12.TabIndex = 103
        Me.picModeOff12.TabStop = False
        '
        'picModeOn13
        '
        Me.picModeOn13.Image = blankImage
        Me.picModeOn13.Location = New System.Drawing.Point(659, 375)
        Me.picModeOn13.Name = "picModeOn13"
        Me.picModeOn13.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn13.TabIndex = 104
        Me.picModeOn13.TabStop = False
        '
        'picModeOff13
        '
        Me.picModeOff13.Image = blankImage
        Me.picModeOff13.Location = New System.Drawing.Point(741, 375)
        Me.picModeOff13.Name = "picModeOff13"
        Me.picModeOff13.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff13.TabIndex = 105
        Me.picModeOff13.TabStop = False
        '
        'picModeOn14
        '
        Me.picModeOn14.Image = blankImage
        Me.picModeOn14.Location = New System.Drawing.Point(823, 375)
        Me.picModeOn14.Name = "picModeOn14"
        Me.picModeOn14.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn14.TabIndex = 106
        Me.picModeOn14.TabStop = False
        '
        'picModeOff14
        '
        Me.picModeOff14.Image = blankImage
        Me.picModeOff14.Location = New System.Drawing.Point(905, 375)
        Me.picModeOff14.Name = "picModeOff14"
        Me.picModeOff14.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff14.TabIndex = 107
        Me.picModeOff14.TabStop = False
        '
        'picMode15
        '
        Me.picMode15.Image = blankImage
        Me.picMode15.Location = New System.Drawing.Point(987, 375)
        Me.picMode15.Name = "picMode15"
        Me.picMode15.Size = New System.Drawing.Size(80, 60)
        Me.picMode15.TabIndex = 108
        Me.picMode15.TabStop = False
        '
        'picModeOn16
        '
        Me.picModeOn16.Image = blankImage
        Me.picModeOn16.Location = New System.Drawing.Point(1069, 375)
        Me.picModeOn16.Name = "picModeOn16"
        Me.picModeOn16.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn16.TabIndex = 109
        Me.picModeOn16.TabStop = False
        '
        'picModeOff16
        '
        Me.picModeOff16.Image = blankImage
        Me.picModeOff16.Location = New System.Drawing.Point(1151, 375)
        Me.picModeOff16.Name = "picModeOff16"
        Me.picModeOff16.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff16.TabIndex = 110
        Me.picModeOff16.TabStop = False
        '
        'picModeOn17
        '
        Me.picModeOn17.Image = blankImage
        Me.picModeOn17.Location = New System.Drawing.Point(1233, 375)
        Me.picModeOn17.Name = "picModeOn17"
        Me.picModeOn17.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn17.TabIndex = 111
        Me.picModeOn17.TabStop = False
        '
        'picModeOff17
        '
        Me.picModeOff17.Image = blankImage
        Me.picModeOff17.Location = New System.Drawing.Point(3, 437)
        Me.picModeOff17.Name = "picModeOff17"
        Me.picModeOff17.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff17.TabIndex = 112
        Me.picModeOff17.TabStop = False
        '
        'picMode18
        '
        Me.picMode18.Image = blankImage
        Me.picMode18.Location = New System.Drawing.Point(85, 437)
        Me.picMode18.Name = "picMode18"
        Me.picMode18.Size = New System.Drawing.Size(80, 60)
        Me.picMode18.TabIndex = 113
        Me.picMode18.TabStop = False
        '
        'picMode19
        '
        Me.picMode19.Image = blankImage
        Me.picMode19.Location = New System.Drawing.Point(167, 437)
        Me.picMode19.Name = "picMode19"
        Me.picMode19.Size = New System.Drawing.Size(80, 60)
        Me.picMode19.TabIndex = 114
        Me.picMode19.TabStop = False
        '
        'picMode20
        '
        Me.picMode20.Image = blankImage
        Me.picMode20.Location = New System.Drawing.Point(249, 437)
        Me.picMode20.Name = "picMode20"
        Me.picMode20.Size = New System.Drawing.Size(80, 60)
        Me.picMode20.TabIndex = 115
        Me.picMode20.TabStop = False
        '
        'picMode21
        '
        Me.picMode21.Image = blankImage
        Me.picMode21.Location = New System.Drawing.Point(331, 437)
        Me.picMode21.Name = "picMode21"
        Me.picMode21.Size = New System.Drawing.Size(80, 60)
        Me.picMode21.TabIndex = 116
        Me.picMode21.TabStop = False
        '
        'picMode22
        '
        Me.picMode22.Image = blankImage
        Me.picMode22.Location = New System.Drawing.Point(413, 437)
        Me.picMode22.Name = "picMode22"
        Me.picMode22.Size = New System.Drawing.Size(80, 60)
        Me.picMode22.TabIndex = 117
        Me.picMode22.TabStop = False
        '
        'picMode23
        '
        Me.picMode23.Image = blankImage
        Me.picMode23.Location = New System.Drawing.Point(495, 437)
        Me.picMode23.Name = "picMode23"
        Me.picMode23.Size = New System.Drawing.Size(80, 60)
        Me.picMode23.TabIndex = 118
        Me.picMode23.TabStop = False
        '
        'picModeOn24
        '
        Me.picModeOn24.Image = blankImage
        Me.picModeOn24.Location = New System.Drawing.Point(577, 437)
        Me.picModeOn24.Name = "picModeOn24"
        Me.picModeOn24.Size = New System.Drawing.Size(80, 60)
        Me.picModeOn24.TabIndex = 119
        Me.picModeOn24.TabStop = False
        '
        'picModeOff24
        '
        Me.picModeOff24.Image = blankImage
        Me.picModeOff24.Location = New System.Drawing.Point(659, 437)
        Me.picModeOff24.Name = "picModeOff24"
        Me.picModeOff24.Size = New System.Drawing.Size(80, 60)
        Me.picModeOff24.TabIndex = 120
        Me.picModeOff24.TabStop = False
        '
        'picOption01
        '
        Me.picOption01.Image = blankImage
        Me.picOption01.Location = New System.Drawing.Point(741, 437)
        Me.picOption01.Name = "picOption01"
        Me.picOption01.Size = New System.Drawing.Size(80, 60)
        Me.picOption01.TabIndex = 121
        Me.picOption01.TabStop = False
        '
        'picOptionOn02
        '
        Me.picOptionOn02.Image = blankImage
        Me.picOptionOn02.Location = New System.Drawing.Point(823, 437)
        Me.picOptionOn02.Name = "picOptionOn02"
        Me.picOptionOn02.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOn02.TabIndex = 122
        Me.picOptionOn02.TabStop = False
        '
        'picOptionOff02
        '
        Me.picOptionOff02.Image = blankImage
        Me.picOptionOff02.Location = New System.Drawing.Point(905, 437)
        Me.picOptionOff02.Name = "picOptionOff02"
        Me.picOptionOff02.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOff02.TabIndex = 123
        Me.picOptionOff02.TabStop = False
        '
        'picOption03
        '
        Me.picOption03.Image = blankImage
        Me.picOption03.Location = New System.Drawing.Point(987, 437)
        Me.picOption03.Name = "picOption03"
        Me.picOption03.Size = New System.Drawing.Size(80, 60)
        Me.picOption03.TabIndex = 124
        Me.picOption03.TabStop = False
        '
        'picOptionOff04
        '
        Me.picOptionOff04.Image = blankImage
        Me.picOptionOff04.Location = New System.Drawing.Point(1069, 437)
        Me.picOptionOff04.Name = "picOptionOff04"
        Me.picOptionOff04.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOff04.TabIndex = 125
        Me.picOptionOff04.TabStop = False
        '
        'picOption05
        '
        Me.picOption05.Image = blankImage
        Me.picOption05.Location = New System.Drawing.Point(1151, 437)
        Me.picOption05.Name = "picOption05"
        Me.picOption05.Size = New System.Drawing.Size(80, 60)
        Me.picOption05.TabIndex = 126
        Me.picOption05.TabStop = False
        '
        'picOption06
        '
        Me.picOption06.Image = blankImage
        Me.picOption06.Location = New System.Drawing.Point(1233, 437)
        Me.picOption06.Name = "picOption06"
        Me.picOption06.Size = New System.Drawing.Size(80, 60)
        Me.picOption06.TabIndex = 127
        Me.picOption06.TabStop = False
        '
        'picOption07
        '
        Me.picOption07.Image = blankImage
        Me.picOption07.Location = New System.Drawing.Point(3, 499)
        Me.picOption07.Name = "picOption07"
        Me.picOption07.Size = New System.Drawing.Size(80, 60)
        Me.picOption07.TabIndex = 128
        Me.picOption07.TabStop = False
        '
        'picOption08
        '
        Me.picOption08.Image = blankImage
        Me.picOption08.Location = New System.Drawing.Point(85, 499)
        Me.picOption08.Name = "picOption08"
        Me.picOption08.Size = New System.Drawing.Size(80, 60)
        Me.picOption08.TabIndex = 129
        Me.picOption08.TabStop = False
        '
        'picOption09
        '
        Me.picOption09.Image = blankImage
        Me.picOption09.Location = New System.Drawing.Point(167, 499)
        Me.picOption09.Name = "picOption09"
        Me.picOption09.Size = New System.Drawing.Size(80, 60)
        Me.picOption09.TabIndex = 130
        Me.picOption09.TabStop = False
        '
        'picOption10
        '
        Me.picOption10.Image = blankImage
        Me.picOption10.Location = New System.Drawing.Point(249, 499)
        Me.picOption10.Name = "picOption10"
        Me.picOption10.Size = New System.Drawing.Size(80, 60)
        Me.picOption10.TabIndex = 131
        Me.picOption10.TabStop = False
        '
        'picOption11
        '
        Me.picOption11.Image = blankImage
        Me.picOption11.Location = New System.Drawing.Point(331, 499)
        Me.picOption11.Name = "picOption11"
        Me.picOption11.Size = New System.Drawing.Size(80, 60)
        Me.picOption11.TabIndex = 132
        Me.picOption11.TabStop = False
        '
        'picOption12
        '
        Me.picOption12.Image = blankImage
        Me.picOption12.Location = New System.Drawing.Point(413, 499)
        Me.picOption12.Name = "picOption12"
        Me.picOption12.Size = New System.Drawing.Size(80, 60)
        Me.picOption12.TabIndex = 133
        Me.picOption12.TabStop = False
        '
        'picOption13
        '
        Me.picOption13.Image = blankImage
        Me.picOption13.Location = New System.Drawing.Point(495, 499)
        Me.picOption13.Name = "picOption13"
        Me.picOption13.Size = New System.Drawing.Size(80, 60)
        Me.picOption13.TabIndex = 134
        Me.picOption13.TabStop = False
        '
        'picOption14
        '
        Me.picOption14.Image = blankImage
        Me.picOption14.Location = New System.Drawing.Point(577, 499)
        Me.picOption14.Name = "picOption14"
        Me.picOption14.Size = New System.Drawing.Size(80, 60)
        Me.picOption14.TabIndex = 135
        Me.picOption14.TabStop = False
        '
        'picOption15
        '
        Me.picOption15.Image = blankImage
        Me.picOption15.Location = New System.Drawing.Point(659, 499)
        Me.picOption15.Name = "picOption15"
        Me.picOption15.Size = New System.Drawing.Size(80, 60)
        Me.picOption15.TabIndex = 136
        Me.picOption15.TabStop = False
        '
        'picOption16
        '
        Me.picOption16.Image = blankImage
        Me.picOption16.Location = New System.Drawing.Point(741, 499)
        Me.picOption16.Name = "picOption16"
        Me.picOption16.Size = New System.Drawing.Size(80, 60)
        Me.picOption16.TabIndex = 137
        Me.picOption16.TabStop = False
        '
        'picOption17
        '
        Me.picOption17.Image = blankImage
        Me.picOption17.Location = New System.Drawing.Point(823, 499)
        Me.picOption17.Name = "picOption17"
        Me.picOption17.Size = New System.Drawing.Size(80, 60)
        Me.picOption17.TabIndex = 138
        Me.picOption17.TabStop = False
        '
        'picOption18
        '
        Me.picOption18.Image = blankImage
        Me.picOption18.Location = New System.Drawing.Point(905, 499)
        Me.picOption18.Name = "picOption18"
        Me.picOption18.Size = New System.Drawing.Size(80, 60)
        Me.picOption18.TabIndex = 139
        Me.picOption18.TabStop = False
        '
        'picOptionOn19
        '
        Me.picOptionOn19.Image = blankImage
        Me.picOptionOn19.Location = New System.Drawing.Point(987, 499)
        Me.picOptionOn19.Name = "picOptionOn19"
        Me.picOptionOn19.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOn19.TabIndex = 140
        Me.picOptionOn19.TabStop = False
        '
        'picOptionOff19
        '
        Me.picOptionOff19.Image = blankImage
        Me.picOptionOff19.Location = New System.Drawing.Point(1069, 499)
        Me.picOptionOff19.Name = "picOptionOff19"
        Me.picOptionOff19.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOff19.TabIndex = 141
        Me.picOptionOff19.TabStop = False
        '
        'picOptionOn20
        '
        Me.picOptionOn20.Image = blankImage
        Me.picOptionOn20.Location = New System.Drawing.Point(1151, 499)
        Me.picOptionOn20.Name = "picOptionOn20"
        Me.picOptionOn20.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOn20.TabIndex = 142
        Me.picOptionOn20.TabStop = False
        '
        'picOptionOff20
        '
        Me.picOptionOff20.Image = blankImage
        Me.picOptionOff20.Location = New System.Drawing.Point(1233, 499)
        Me.picOptionOff20.Name = "picOptionOff20"
        Me.picOptionOff20.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOff20.TabIndex = 143
        Me.picOptionOff20.TabStop = False
        '
        'picOption21
        '
        Me.picOption21.Image = blankImage
        Me.picOption21.Location = New System.Drawing.Point(3, 561)
        Me.picOption21.Name = "picOption21"
        Me.picOption21.Size = New System.Drawing.Size(80, 60)
        Me.picOption21.TabIndex = 144
        Me.picOption21.TabStop = False
        '
        'picOption22
        '
        Me.picOption22.Image = blankImage
        Me.picOption22.Location = New System.Drawing.Point(85, 561)
        Me.picOption22.Name = "picOption22"
        Me.picOption22.Size = New System.Drawing.Size(80, 60)
        Me.picOption22.TabIndex = 145
        Me.picOption22.TabStop = False
        '
        'picOption23
        '
        Me.picOption23.Image = blankImage
        Me.picOption23.Location = New System.Drawing.Point(167, 561)
        Me.picOption23.Name = "picOption23"
        Me.picOption23.Size = New System.Drawing.Size(80, 60)
        Me.picOption23.TabIndex = 146
        Me.picOption23.TabStop = False
        '
        'picOption24
        '
        Me.picOption24.Image = blankImage
        Me.picOption24.Location = New System.Drawing.Point(249, 561)
        Me.picOption24.Name = "picOption24"
        Me.picOption24.Size = New System.Drawing.Size(80, 60)
        Me.picOption24.TabIndex = 147
        Me.picOption24.TabStop = False
        '
        'picOption25
        '
        Me.picOption25.Image = blankImage
        Me.picOption25.Location = New System.Drawing.Point(331, 561)
        Me.picOption25.Name = "picOption25"
        Me.picOption25.Size = New System.Drawing.Size(80, 60)
        Me.picOption25.TabIndex = 148
        Me.picOption25.TabStop = False
        '
        'picOptionOn26
        '
        Me.picOptionOn26.Image = blankImage
        Me.picOptionOn26.Location = New System.Drawing.Point(413, 561)
        Me.picOptionOn26.Name = "picOptionOn26"
        Me.picOptionOn26.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOn26.TabIndex = 149
        Me.picOptionOn26.TabStop = False
        '
        'picOptionOff26
        '
        Me.picOptionOff26.Image = blankImage
        Me.picOptionOff26.Location = New System.Drawing.Point(495, 561)
        Me.picOptionOff26.Name = "picOptionOff26"
        Me.picOptionOff26.Size = New System.Drawing.Size(80, 60)
        Me.picOptionOff26.TabIndex = 150
        Me.picOptionOff26.TabStop = False
        '
        'picCorner01
        '
        Me.picCorner01.Image = blankImage
        Me.picCorner01.Location = New System.Drawing.Point(577, 561)
        Me.picCorner01.Name = "picCorner01"
        Me.picCorner01.Size = New System.Drawing.Size(80, 60)
        Me.picCorner01.TabIndex = 151
        Me.picCorner01.TabStop = False
        '
        'picCorner02
        '
        Me.picCorner02.Image = blankImage
        Me.picCorner02.Location = New System.Drawing.Point(659, 561)
        Me.picCorner02.Name = "picCorner02"
        Me.picCorner02.Size = New System.Drawing.Size(80, 60)
        Me.picCorner02.TabIndex = 152
        Me.picCorner02.TabStop = False
        '
        'frm_버턴모음
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1318, 626)
        Me.Controls.Add(Me.picNormal01)
        Me.Controls.Add(Me.picNormal02)
        Me.Controls.Add(Me.picNormal03)
        Me.Controls.Add(Me.picNormal04)
        Me.Controls.Add(Me.picNormal05)
        Me.Controls.Add(Me.picNormal06)
        Me.Controls.Add(Me.picNormal07)
        Me.Controls.Add(Me.picNormal08)
        Me.Controls.Add(Me.picNormal09)
        Me.Controls.Add(Me.picNormal10)
        Me.Controls.Add(Me.picNormal11)
        Me.Controls.Add(Me.picNormal12)
        Me.Controls.Add(Me.picNormal13)
        Me.Controls.Add(Me.picNormal14)
        Me.Controls.Add(Me.picGroupSelected01)
        Me.Controls.Add(Me.picGroup01)
        Me.Controls.Add(Me.picGroupSelected02)
        Me.Controls.Add(Me.picGroup02)
        Me.Controls.Add(Me.picGroupSelected03)
        Me.Controls.Add(Me.picGroup03)
        Me.Controls.Add(Me.picGroupSelected04)
        Me.Controls.Add(Me.picGroup04)
        Me.Controls.Add(Me.picGroupSelected05)
        Me.Controls.Add(Me.picGroup05)
        Me.Controls.Add(Me.picGroup06)
        Me.Controls.Add(Me.picGroup07)
        Me.Controls.Add(Me.picGroup08)
        Me.Controls.Add(Me.picGroup09)
        Me.Controls.Add(Me.picGroup10)
        Me.Controls.Add(Me.picGroup11)
        Me.Controls.Add(Me.picGroup12)
        Me.Controls.Add(Me.picGroup13)
        Me.Controls.Add(Me.picGroup14)
        Me.Controls.Add(Me.picGroup15)
        Me.Controls.Add(Me.picGroup16)
        Me.Controls.Add(Me.picDigit01)
        Me.Controls.Add(Me.picDigit02)
        Me.Controls.Add(Me.picDigit03)
        Me.Controls.Add(Me.picDigit04)
        Me.Controls.Add(Me.picDigit05)
        Me.Controls.Add(Me.picDigit06)
        Me.Controls.Add(Me.picDigit07)
        Me.Controls.Add(Me.picDigit08)
        Me.Controls.Add(Me.picDigit09)
        Me.Controls.Add(Me.picDigit10)
        Me.Controls.Add(Me.picDigit11)
        Me.Controls.Add(Me.picDigit12)
        Me.Controls.Add(Me.picDigit13)
        Me.Controls.Add(Me.picDigit14)
        Me.Controls.Add(Me.picDigit15)
        Me.Controls.Add(Me.picDigit16)
        Me.Controls.Add(Me.picStatus01)
        Me.Controls.Add(Me.picStatusOn02)
        Me.Controls.Add(Me.picStatusOff02)
        Me.Controls.Add(Me.picStatus03)
        Me.Controls.Add(Me.picStatusOn04)
        Me.Controls.Add(Me.picStatusOff04)
        Me.Controls.Add(Me.picStatus05)
        Me.Controls.Add(Me.picStatus06)
        Me.Controls.Add(Me.picStatus07)
        Me.Controls.Add(Me.picStatus08)
        Me.Controls.Add(Me.picStatus09)
        Me.Controls.Add(Me.picStatus10)
        Me.Controls.Add(Me.picStatus11)
        Me.Controls.Add(Me.picStatus12)
        Me.Controls.Add(Me.picStatus13)
        Me.Controls.Add(Me.picStatus14)
        Me.Controls.Add(Me.picStatus15)
        Me.Controls.Add(Me.picStatus16)
        Me.Controls.Add(Me.picStatus17)
        Me.Controls.Add(Me.picStatus18)
        Me.Controls.Add(Me.picStatusOn19)
        Me.Controls.Add(Me.picStatusOff19)
        Me.Controls.Add(Me.picStatusOn20)
        Me.Controls.Add(Me.picStatusOff20)
        Me.Controls.Add(Me.picStatus21)
        Me.Controls.Add(Me.picStatus22)
        Me.Controls.Add(Me.picStatus23)
        Me.Controls.Add(Me.picStatus24)
        Me.Controls.Add(Me.picStatus25)
        Me.Controls.Add(Me.picStatus26)
        Me.Controls.Add(Me.picStatusOn27)
        Me.Controls.Add(Me.picStatusOff27)
        Me.Controls.Add(Me.picMode01)
        Me.Controls.Add(Me.picModeOn02)
        Me.Controls.Add(Me.picModeOff02)
        Me.Controls.Add(Me.picMode03)
        Me.Controls.Add(Me.picModeOn04)
        Me.Controls.Add(Me.picModeOff04)
        Me.Controls.Add(Me.picModeOn05)
        Me.Controls.Add(Me.picModeOff05)
        Me.Controls.Add(Me.picMode06)
        Me.Controls.Add(Me.picModeOn07)
        Me.Controls.Add(Me.picModeOff07)
        Me.Controls.Add(Me.picModeOn08)
        Me.Controls.Add(Me.picModeOff08)
        Me.Controls.Add(Me.picModeOn09)
        Me.Controls.Add(Me.picModeOff09)
        Me.Controls.Add(Me.picModeOn10)
        Me.Controls.Add(Me.picModeOff10)
        Me.Controls.Add(Me.picModeOn11)
        Me.Controls.Add(Me.picModeOff11)
        Me.Controls.Add(Me.picModeOn12)
        Me.Controls.Add(Me.picModeOff12)
        Me.Controls.Add(Me.picModeOn13)
        Me.Controls.Add(Me.picModeOff13)
        Me.Controls.Add(Me.picModeOn14)
        Me.Controls.Add(Me.picModeOff14)
        Me.Controls.Add(Me.picMode15)
        Me.Controls.Add(Me.picModeOn16)
        Me.Controls.Add(Me.picModeOff16)
        Me.Controls.Add(Me.picModeOn17)
        Me.Controls.Add(Me.picModeOff17)
        Me.Controls.Add(Me.picMode18)
        Me.Controls.Add(Me.picMode19)
        Me.Controls.Add(Me.picMode20)
        Me.Controls.Add(Me.picMode21)
        Me.Controls.Add(Me.picMode22)
        Me.Controls.Add(Me.picMode23)
        Me.Controls.Add(Me.picModeOn24)
        Me.Controls.Add(Me.picModeOff24)
        Me.Controls.Add(Me.picOption01)
        Me.Controls.Add(Me.picOptionOn02)
        Me.Controls.Add(Me.picOptionOff02)
        Me.Controls.Add(Me.picOption03)
        Me.Controls.Add(Me.picOptionOff04)
        Me.Controls.Add(Me.picOption05)
        Me.Controls.Add(Me.picOption06)
        Me.Controls.Add(Me.picOption07)
        Me.Controls.Add(Me.picOption08)
        Me.Controls.Add(Me.picOption09)
        Me.Controls.Add(Me.picOption10)
        Me.Controls.Add(Me.picOption11)
        Me.Controls.Add(Me.picOption12)
        Me.Controls.Add(Me.picOption13)
        Me.Controls.Add(Me.picOption14)
        Me.Controls.Add(Me.picOption15)
        Me.Controls.Add(Me.picOption16)
        Me.Controls.Add(Me.picOption17)
        Me.Controls.Add(Me.picOption18)
        Me.Controls.Add(Me.picOptionOn19)
        Me.Controls.Add(Me.picOptionOff19)
        Me.Controls.Add(Me.picOptionOn20)
        Me.Controls.Add(Me.picOptionOff20)
        Me.Controls.Add(Me.picOption21)
        Me.Controls.Add(Me.picOption22)
        Me.Controls.Add(Me.picOption23)
        Me.Controls.Add(Me.picOption24)
        Me.Controls.Add(Me.picOption25)
        Me.Controls.Add(Me.picOptionOn26)
        Me.Controls.Add(Me.picOptionOff26)
        Me.Controls.Add(Me.picCorner01)
        Me.Controls.Add(Me.picCorner02)
        Me.Name = "frm_버턴모음"
        Me.Text = "frm_버턴모음"
        CType(Me.picNormal01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNormal14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupSelected01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupSelected02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupSelected03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupSelected04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroupSelected05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGroup16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDigit16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOn02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOff02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOn04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOff04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOn19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOff19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOn20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOff20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOn27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusOff27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMode23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOn24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModeOff24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOn02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOff02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOff04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOn19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOff19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOn20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOff20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOption25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOn26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptionOff26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCorner01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCorner02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picNormal01 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal02 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal03 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal04 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal05 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal06 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal07 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal08 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal09 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal10 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal11 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal12 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal13 As System.Windows.Forms.PictureBox
    Friend WithEvents picNormal14 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroupSelected01 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup01 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroupSelected02 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup02 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroupSelected03 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup03 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroupSelected04 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup04 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroupSelected05 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup05 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup06 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup07 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup08 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup09 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup10 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup11 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup12 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup13 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup14 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup15 As System.Windows.Forms.PictureBox
    Friend WithEvents picGroup16 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit01 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit02 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit03 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit04 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit05 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit06 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit07 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit08 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit09 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit10 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit11 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit12 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit13 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit14 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit15 As System.Windows.Forms.PictureBox
    Friend WithEvents picDigit16 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus01 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOn02 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOff02 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus03 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOn04 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOff04 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus05 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus06 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus07 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus08 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus09 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus10 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus11 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus12 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus13 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus14 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus15 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus16 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus17 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus18 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOn19 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOff19 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOn20 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOff20 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus21 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus22 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus23 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus24 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus25 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatus26 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOn27 As System.Windows.Forms.PictureBox
    Friend WithEvents picStatusOff27 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode01 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn02 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff02 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode03 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn04 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff04 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn05 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff05 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode06 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn07 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff07 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn08 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff08 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn09 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff09 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn10 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff10 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn11 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff11 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn12 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff12 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn13 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff13 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn14 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff14 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode15 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn16 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff16 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn17 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff17 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode18 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode19 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode20 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode21 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode22 As System.Windows.Forms.PictureBox
    Friend WithEvents picMode23 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOn24 As System.Windows.Forms.PictureBox
    Friend WithEvents picModeOff24 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption01 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOn02 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOff02 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption03 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOff04 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption05 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption06 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption07 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption08 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption09 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption10 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption11 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption12 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption13 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption14 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption15 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption16 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption17 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption18 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOn19 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOff19 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOn20 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOff20 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption21 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption22 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption23 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption24 As System.Windows.Forms.PictureBox
    Friend WithEvents picOption25 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOn26 As System.Windows.Forms.PictureBox
    Friend WithEvents picOptionOff26 As System.Windows.Forms.PictureBox
    Friend WithEvents picCorner01 As System.Windows.Forms.PictureBox
    Friend WithEvents picCorner02 As System.Windows.Forms.PictureBox
End Class
End Namespace
