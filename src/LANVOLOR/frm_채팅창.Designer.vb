Namespace LANVOLOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_채팅창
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_채팅창))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LAB_발송처 = New System.Windows.Forms.Label()
        Me.dbg대리점단체공지 = New System.Windows.Forms.DataGridView()
        Me.DB_Push들어온CHAT내용 = New System.Windows.Forms.DataGridView()
        Me.DBG_읽지않은단체_메세지 = New System.Windows.Forms.DataGridView()
        Me.DBG_읽지않은개인_메세지 = New System.Windows.Forms.DataGridView()
        Me.dbg개인공지 = New System.Windows.Forms.DataGridView()
        Me.Btn_MSG_개인_전송 = New System.Windows.Forms.Button()
        Me.Rtxt_MSG_보낼내용 = New System.Windows.Forms.RichTextBox()
        Me.tim_개인_채팅 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PIC_채팅닫기_SD = New System.Windows.Forms.PictureBox()
        Me.PIC_채팅닫기_MO = New System.Windows.Forms.PictureBox()
        Me.Dbg_채팅_선택_내용_원본 = New System.Windows.Forms.DataGridView()
        Me.PIC_채팅전송_MD = New System.Windows.Forms.PictureBox()
        Me.PIC_채팅전송_MO = New System.Windows.Forms.PictureBox()
        Me.PIC_채팅전송_SD = New System.Windows.Forms.PictureBox()
        Me.R_MSG_내용보기 = New System.Windows.Forms.RichTextBox()
        Me.PIC_채팅닫기 = New System.Windows.Forms.PictureBox()
        Me.PIC_채팅전송 = New System.Windows.Forms.PictureBox()
        Me.DBG_메세지_내용 = New System.Windows.Forms.DataGridView()
        Me.LAB_기사명 = New TLabel()
        CType(Me.dbg대리점단체공지, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DB_Push들어온CHAT내용, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBG_읽지않은단체_메세지, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBG_읽지않은개인_메세지, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbg개인공지, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PIC_채팅닫기_SD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅닫기_MO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dbg_채팅_선택_내용_원본, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅전송_MD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅전송_MO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅전송_SD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅닫기, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_채팅전송, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBG_메세지_내용, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LAB_발송처
        '
        Me.LAB_발송처.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LAB_발송처.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LAB_발송처.Font = New System.Drawing.Font("나눔고딕", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LAB_발송처.Location = New System.Drawing.Point(31, 147)
        Me.LAB_발송처.Name = "LAB_발송처"
        Me.LAB_발송처.Size = New System.Drawing.Size(72, 38)
        Me.LAB_발송처.TabIndex = 71
        Me.LAB_발송처.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LAB_발송처.Visible = False
        '
        'dbg대리점단체공지
        '
        Me.dbg대리점단체공지.AllowUserToAddRows = False
        Me.dbg대리점단체공지.AllowUserToResizeRows = False
        Me.dbg대리점단체공지.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg대리점단체공지.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dbg대리점단체공지.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dbg대리점단체공지.DefaultCellStyle = DataGridViewCellStyle2
        Me.dbg대리점단체공지.Location = New System.Drawing.Point(31, 188)
        Me.dbg대리점단체공지.Name = "dbg대리점단체공지"
        Me.dbg대리점단체공지.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg대리점단체공지.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dbg대리점단체공지.RowHeadersVisible = False
        Me.dbg대리점단체공지.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dbg대리점단체공지.RowTemplate.Height = 23
        Me.dbg대리점단체공지.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbg대리점단체공지.Size = New System.Drawing.Size(72, 47)
        Me.dbg대리점단체공지.TabIndex = 67
        Me.dbg대리점단체공지.Visible = False
        '
        'DB_Push들어온CHAT내용
        '
        Me.DB_Push들어온CHAT내용.AllowUserToAddRows = False
        Me.DB_Push들어온CHAT내용.AllowUserToResizeRows = False
        Me.DB_Push들어온CHAT내용.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DB_Push들어온CHAT내용.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DB_Push들어온CHAT내용.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DB_Push들어온CHAT내용.DefaultCellStyle = DataGridViewCellStyle5
        Me.DB_Push들어온CHAT내용.Location = New System.Drawing.Point(31, 362)
        Me.DB_Push들어온CHAT내용.Name = "DB_Push들어온CHAT내용"
        Me.DB_Push들어온CHAT내용.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DB_Push들어온CHAT내용.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DB_Push들어온CHAT내용.RowHeadersVisible = False
        Me.DB_Push들어온CHAT내용.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DB_Push들어온CHAT내용.RowTemplate.Height = 23
        Me.DB_Push들어온CHAT내용.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DB_Push들어온CHAT내용.Size = New System.Drawing.Size(74, 34)
        Me.DB_Push들어온CHAT내용.TabIndex = 66
        Me.DB_Push들어온CHAT내용.Visible = False
        '
        'DBG_읽지않은단체_메세지
        '
        Me.DBG_읽지않은단체_메세지.AllowUserToAddRows = False
        Me.DBG_읽지않은단체_메세지.AllowUserToResizeRows = False
        Me.DBG_읽지않은단체_메세지.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_읽지않은단체_메세지.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DBG_읽지않은단체_메세지.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DBG_읽지않은단체_메세지.DefaultCellStyle = DataGridViewCellStyle8
        Me.DBG_읽지않은단체_메세지.Location = New System.Drawing.Point(31, 320)
        Me.DBG_읽지않은단체_메세지.Name = "DBG_읽지않은단체_메세지"
        Me.DBG_읽지않은단체_메세지.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_읽지않은단체_메세지.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DBG_읽지않은단체_메세지.RowHeadersVisible = False
        Me.DBG_읽지않은단체_메세지.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DBG_읽지않은단체_메세지.RowTemplate.Height = 23
        Me.DBG_읽지않은단체_메세지.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBG_읽지않은단체_메세지.Size = New System.Drawing.Size(74, 34)
        Me.DBG_읽지않은단체_메세지.TabIndex = 66
        Me.DBG_읽지않은단체_메세지.Visible = False
        '
        'DBG_읽지않은개인_메세지
        '
        Me.DBG_읽지않은개인_메세지.AllowUserToAddRows = False
        Me.DBG_읽지않은개인_메세지.AllowUserToResizeRows = False
        Me.DBG_읽지않은개인_메세지.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_읽지않은개인_메세지.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DBG_읽지않은개인_메세지.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DBG_읽지않은개인_메세지.DefaultCellStyle = DataGridViewCellStyle11
        Me.DBG_읽지않은개인_메세지.Location = New System.Drawing.Point(31, 236)
        Me.DBG_읽지않은개인_메세지.Name = "DBG_읽지않은개인_메세지"
        Me.DBG_읽지않은개인_메세지.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBG_읽지않은개인_메세지.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DBG_읽지않은개인_메세지.RowHeadersVisible = False
        Me.DBG_읽지않은개인_메세지.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DBG_읽지않은개인_메세지.RowTemplate.Height = 23
        Me.DBG_읽지않은개인_메세지.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBG_읽지않은개인_메세지.Size = New System.Drawing.Size(72, 47)
        Me.DBG_읽지않은개인_메세지.TabIndex = 65
        Me.DBG_읽지않은개인_메세지.Visible = False
        '
        'dbg개인공지
        '
        Me.dbg개인공지.AllowUserToAddRows = False
        Me.dbg개인공지.AllowUserToResizeRows = False
        Me.dbg개인공지.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg개인공지.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dbg개인공지.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dbg개인공지.DefaultCellStyle = DataGridViewCellStyle14
        Me.dbg개인공지.Location = New System.Drawing.Point(31, 289)
        Me.dbg개인공지.Name = "dbg개인공지"
        Me.dbg개인공지.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dbg개인공지.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dbg개인공지.RowHeadersVisible = False
        Me.dbg개인공지.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dbg개인공지.RowTemplate.Height = 23
        Me.dbg개인공지.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbg개인공지.Size = New System.Drawing.Size(74, 25)
        Me.dbg개인공지.TabIndex = 64
        Me.dbg개인공지.Visible = False
        '
        'Btn_MSG_개인_전송
        '
        Me.Btn_MSG_개인_전송.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_MSG_개인_전송.Font = New System.Drawing.Font("나눔고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Btn_MSG_개인_전송.Location = New System.Drawing.Point(288, 71)
        Me.Btn_MSG_개인_전송.Name = "Btn_MSG_개인_전송"
        Me.Btn_MSG_개인_전송.Size = New System.Drawing.Size(48, 62)
        Me.Btn_MSG_개인_전송.TabIndex = 56
        Me.Btn_MSG_개인_전송.Text = "전송"
        Me.Btn_MSG_개인_전송.UseVisualStyleBackColor = False
        '
        'Rtxt_MSG_보낼내용
        '
        Me.Rtxt_MSG_보낼내용.BackColor = System.Drawing.Color.White
        Me.Rtxt_MSG_보낼내용.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Rtxt_MSG_보낼내용.Font = New System.Drawing.Font("나눔고딕", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Rtxt_MSG_보낼내용.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.Rtxt_MSG_보낼내용.Location = New System.Drawing.Point(23, 256)
        Me.Rtxt_MSG_보낼내용.Name = "Rtxt_MSG_보낼내용"
        Me.Rtxt_MSG_보낼내용.Size = New System.Drawing.Size(303, 45)
        Me.Rtxt_MSG_보낼내용.TabIndex = 54
        Me.Rtxt_MSG_보낼내용.Text = ""
        '
        'tim_개인_채팅
        '
        Me.tim_개인_채팅.Interval = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PIC_채팅닫기_SD)
        Me.Panel1.Controls.Add(Me.PIC_채팅닫기_MO)
        Me.Panel1.Controls.Add(Me.DB_Push들어온CHAT내용)
        Me.Panel1.Controls.Add(Me.Dbg_채팅_선택_내용_원본)
        Me.Panel1.Controls.Add(Me.PIC_채팅전송_MD)
        Me.Panel1.Controls.Add(Me.DBG_읽지않은단체_메세지)
        Me.Panel1.Controls.Add(Me.PIC_채팅전송_MO)
        Me.Panel1.Controls.Add(Me.DBG_읽지않은개인_메세지)
        Me.Panel1.Controls.Add(Me.PIC_채팅전송_SD)
        Me.Panel1.Controls.Add(Me.dbg개인공지)
        Me.Panel1.Controls.Add(Me.LAB_발송처)
        Me.Panel1.Controls.Add(Me.dbg대리점단체공지)
        Me.Panel1.Controls.Add(Me.R_MSG_내용보기)
        Me.Panel1.Controls.Add(Me.Btn_MSG_개인_전송)
        Me.Panel1.Location = New System.Drawing.Point(24, 479)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 409)
        Me.Panel1.TabIndex = 73
        '
        'PIC_채팅닫기_SD
        '
        Me.PIC_채팅닫기_SD.Image = CType(resources.GetObject("PIC_채팅닫기_SD.Image"), System.Drawing.Image)
        Me.PIC_채팅닫기_SD.Location = New System.Drawing.Point(512, 3)
        Me.PIC_채팅닫기_SD.Name = "PIC_채팅닫기_SD"
        Me.PIC_채팅닫기_SD.Size = New System.Drawing.Size(66, 60)
        Me.PIC_채팅닫기_SD.TabIndex = 1
        Me.PIC_채팅닫기_SD.TabStop = False
        '
        'PIC_채팅닫기_MO
        '
        Me.PIC_채팅닫기_MO.Image = CType(resources.GetObject("PIC_채팅닫기_MO.Image"), System.Drawing.Image)
        Me.PIC_채팅닫기_MO.Location = New System.Drawing.Point(512, 82)
        Me.PIC_채팅닫기_MO.Name = "PIC_채팅닫기_MO"
        Me.PIC_채팅닫기_MO.Size = New System.Drawing.Size(66, 60)
        Me.PIC_채팅닫기_MO.TabIndex = 1
        Me.PIC_채팅닫기_MO.TabStop = False
        '
        'Dbg_채팅_선택_내용_원본
        '
        Me.Dbg_채팅_선택_내용_원본.AllowUserToAddRows = False
        Me.Dbg_채팅_선택_내용_원본.AllowUserToResizeRows = False
        Me.Dbg_채팅_선택_내용_원본.BackgroundColor = System.Drawing.Color.White
        Me.Dbg_채팅_선택_내용_원본.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dbg_채팅_선택_내용_원본.ColumnHeadersVisible = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("나눔고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dbg_채팅_선택_내용_원본.DefaultCellStyle = DataGridViewCellStyle16
        Me.Dbg_채팅_선택_내용_원본.GridColor = System.Drawing.Color.White
        Me.Dbg_채팅_선택_내용_원본.Location = New System.Drawing.Point(3, 137)
        Me.Dbg_채팅_선택_내용_원본.Name = "Dbg_채팅_선택_내용_원본"
        Me.Dbg_채팅_선택_내용_원본.ReadOnly = True
        Me.Dbg_채팅_선택_내용_원본.RowHeadersVisible = False
        Me.Dbg_채팅_선택_내용_원본.RowTemplate.Height = 45
        Me.Dbg_채팅_선택_내용_원본.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbg_채팅_선택_내용_원본.Size = New System.Drawing.Size(475, 217)
        Me.Dbg_채팅_선택_내용_원본.TabIndex = 2
        '
        'PIC_채팅전송_MD
        '
        Me.PIC_채팅전송_MD.Image = CType(resources.GetObject("PIC_채팅전송_MD.Image"), System.Drawing.Image)
        Me.PIC_채팅전송_MD.Location = New System.Drawing.Point(502, 257)
        Me.PIC_채팅전송_MD.Name = "PIC_채팅전송_MD"
        Me.PIC_채팅전송_MD.Size = New System.Drawing.Size(86, 45)
        Me.PIC_채팅전송_MD.TabIndex = 1
        Me.PIC_채팅전송_MD.TabStop = False
        '
        'PIC_채팅전송_MO
        '
        Me.PIC_채팅전송_MO.Image = CType(resources.GetObject("PIC_채팅전송_MO.Image"), System.Drawing.Image)
        Me.PIC_채팅전송_MO.Location = New System.Drawing.Point(502, 210)
        Me.PIC_채팅전송_MO.Name = "PIC_채팅전송_MO"
        Me.PIC_채팅전송_MO.Size = New System.Drawing.Size(86, 45)
        Me.PIC_채팅전송_MO.TabIndex = 1
        Me.PIC_채팅전송_MO.TabStop = False
        '
        'PIC_채팅전송_SD
        '
        Me.PIC_채팅전송_SD.Image = CType(resources.GetObject("PIC_채팅전송_SD.Image"), System.Drawing.Image)
        Me.PIC_채팅전송_SD.Location = New System.Drawing.Point(502, 159)
        Me.PIC_채팅전송_SD.Name = "PIC_채팅전송_SD"
        Me.PIC_채팅전송_SD.Size = New System.Drawing.Size(86, 45)
        Me.PIC_채팅전송_SD.TabIndex = 1
        Me.PIC_채팅전송_SD.TabStop = False
        '
        'R_MSG_내용보기
        '
        Me.R_MSG_내용보기.BackColor = System.Drawing.SystemColors.MenuBar
        Me.R_MSG_내용보기.Location = New System.Drawing.Point(22, 29)
        Me.R_MSG_내용보기.Name = "R_MSG_내용보기"
        Me.R_MSG_내용보기.ReadOnly = True
        Me.R_MSG_내용보기.Size = New System.Drawing.Size(314, 40)
        Me.R_MSG_내용보기.TabIndex = 55
        Me.R_MSG_내용보기.Text = ""
        '
        'PIC_채팅닫기
        '
        Me.PIC_채팅닫기.Image = CType(resources.GetObject("PIC_채팅닫기.Image"), System.Drawing.Image)
        Me.PIC_채팅닫기.Location = New System.Drawing.Point(387, 2)
        Me.PIC_채팅닫기.Name = "PIC_채팅닫기"
        Me.PIC_채팅닫기.Size = New System.Drawing.Size(66, 60)
        Me.PIC_채팅닫기.TabIndex = 1
        Me.PIC_채팅닫기.TabStop = False
        '
        'PIC_채팅전송
        '
        Me.PIC_채팅전송.Image = CType(resources.GetObject("PIC_채팅전송.Image"), System.Drawing.Image)
        Me.PIC_채팅전송.Location = New System.Drawing.Point(344, 256)
        Me.PIC_채팅전송.Name = "PIC_채팅전송"
        Me.PIC_채팅전송.Size = New System.Drawing.Size(86, 45)
        Me.PIC_채팅전송.TabIndex = 1
        Me.PIC_채팅전송.TabStop = False
        '
        'DBG_메세지_내용
        '
        Me.DBG_메세지_내용.AllowUserToAddRows = False
        Me.DBG_메세지_내용.AllowUserToResizeColumns = False
        Me.DBG_메세지_내용.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        Me.DBG_메세지_내용.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.DBG_메세지_내용.BackgroundColor = System.Drawing.Color.White
        Me.DBG_메세지_내용.ColumnHeadersVisible = False
        Me.DBG_메세지_내용.GridColor = System.Drawing.Color.White
        Me.DBG_메세지_내용.Location = New System.Drawing.Point(23, 80)
        Me.DBG_메세지_내용.MultiSelect = False
        Me.DBG_메세지_내용.Name = "DBG_메세지_내용"
        Me.DBG_메세지_내용.ReadOnly = True
        Me.DBG_메세지_내용.RowHeadersVisible = False
        Me.DBG_메세지_내용.RowTemplate.Height = 23
        Me.DBG_메세지_내용.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DBG_메세지_내용.Size = New System.Drawing.Size(407, 159)
        Me.DBG_메세지_내용.TabIndex = 74
        '
        'LAB_기사명
        '
        Me.LAB_기사명.BorderColor = System.Drawing.Color.Black
        Me.LAB_기사명.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LAB_기사명.BorderWidth = 1.0!
        Me.LAB_기사명.Font = New System.Drawing.Font("나눔고딕", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LAB_기사명.ForeColor = System.Drawing.Color.White
        Me.LAB_기사명.Image = Nothing
        Me.LAB_기사명.Location = New System.Drawing.Point(0, 14)
        Me.LAB_기사명.Name = "LAB_기사명"
        Me.LAB_기사명.Size = New System.Drawing.Size(453, 41)
        Me.LAB_기사명.TabIndex = 72
        Me.LAB_기사명.Text = "---------------------------------------"
        Me.LAB_기사명.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_채팅창
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(451, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.PIC_채팅닫기)
        Me.Controls.Add(Me.DBG_메세지_내용)
        Me.Controls.Add(Me.PIC_채팅전송)
        Me.Controls.Add(Me.Rtxt_MSG_보낼내용)
        Me.Controls.Add(Me.LAB_기사명)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_채팅창"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.dbg대리점단체공지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DB_Push들어온CHAT내용, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBG_읽지않은단체_메세지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBG_읽지않은개인_메세지, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbg개인공지, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PIC_채팅닫기_SD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅닫기_MO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dbg_채팅_선택_내용_원본, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅전송_MD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅전송_MO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅전송_SD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅닫기, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_채팅전송, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBG_메세지_내용, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_MSG_개인_전송 As System.Windows.Forms.Button
    Friend WithEvents Rtxt_MSG_보낼내용 As System.Windows.Forms.RichTextBox
    Friend WithEvents dbg개인공지 As System.Windows.Forms.DataGridView
    Friend WithEvents DBG_읽지않은개인_메세지 As System.Windows.Forms.DataGridView
    Friend WithEvents dbg대리점단체공지 As System.Windows.Forms.DataGridView
    Friend WithEvents LAB_발송처 As System.Windows.Forms.Label
    Friend WithEvents tim_개인_채팅 As System.Windows.Forms.Timer
    Friend WithEvents DBG_읽지않은단체_메세지 As System.Windows.Forms.DataGridView
    Friend WithEvents DB_Push들어온CHAT내용 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PIC_채팅닫기_MO As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅전송_MD As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅전송_MO As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅전송_SD As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅전송 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅닫기 As System.Windows.Forms.PictureBox
    Friend WithEvents PIC_채팅닫기_SD As System.Windows.Forms.PictureBox
    Friend WithEvents LAB_기사명 As TLabel
    Friend WithEvents Dbg_채팅_선택_내용_원본 As System.Windows.Forms.DataGridView
    Friend WithEvents R_MSG_내용보기 As System.Windows.Forms.RichTextBox
    Friend WithEvents DBG_메세지_내용 As System.Windows.Forms.DataGridView
End Class
End Namespace
