Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _20160803_대기콜표시() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("20160803_대기콜표시", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KakaoTalk_20150716_111436328() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KakaoTalk_20150716_111436328", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KOVAN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KOVAN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KOVAN1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KOVAN1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S_신규입력() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("S_신규입력", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 강제배차_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("강제배차_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 갱신() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("갱신", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 고객전화_버턴_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("고객전화_버턴_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 고객전화_버턴_B1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("고객전화_버턴_B1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 고객전화_버턴_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("고객전화_버턴_R", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 기사메세지() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("기사메세지", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 기사메세지_q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("기사메세지_q", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 기사메시지_q_78x70() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("기사메시지_q_78x70", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 기사위치() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("기사위치", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 닫기1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("닫기1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 닫기2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("닫기2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 로그인메인() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("로그인메인", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 로그인화면20150312() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("로그인화면20150312", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 메인() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("메인", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 삭제하기() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("삭제하기", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 삭제하기1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("삭제하기1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 삭제하기2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("삭제하기2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 삭제하기3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("삭제하기3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 삭제하기4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("삭제하기4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메세지() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메세지", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메세지_org() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메세지_org", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메세지_q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메세지_q", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메세지GIF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메세지GIF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메시지_q_78x70() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메시지_q_78x70", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 상점메시지_q_78x701() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("상점메시지_q_78x701", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 선택2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("선택2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 선택3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("선택3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 시계() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("시계", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 신규입력() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("신규입력", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 신규입력1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("신규입력1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 아이디암호() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("아이디암호", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 아이디암호1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("아이디암호1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 엑셀전송() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("엑셀전송", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 엑셀전송2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("엑셀전송2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 자동갱신() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("자동갱신", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 자동갱신_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("자동갱신_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 저장하기() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("저장하기", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 저장하기2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("저장하기2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 전화최종() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("전화최종", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 접수불가() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("접수불가", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 접수불가_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("접수불가_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 종료() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("종료", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 종료1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("종료1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 즉시불가() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("즉시불가", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 즉시불가_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("즉시불가_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 청색버턴() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("청색버턴", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 콜등록() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("콜등록", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 할증설정() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("할증설정", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 할증설정_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("할증설정_on", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 호출카드() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("호출카드", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 호출현금() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("호출현금", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 회색버턴() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("회색버턴", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
