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

        Friend ReadOnly Property ACK_MSG() As String
            Get
                Return ResourceManager.GetString("ACK_MSG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ATE_RS() As String
            Get
                Return ResourceManager.GetString("ATE_RS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ATE_RS_ERR() As String
            Get
                Return ResourceManager.GetString("ATE_RS_ERR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BARS_RS() As String
            Get
                Return ResourceManager.GetString("BARS_RS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BEL_CHR() As String
            Get
                Return ResourceManager.GetString("BEL_CHR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CRLF_MSG() As String
            Get
                Return ResourceManager.GetString("CRLF_MSG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CU_MSG() As String
            Get
                Return ResourceManager.GetString("CU_MSG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ETH_CHIP_END1() As String
            Get
                Return ResourceManager.GetString("ETH_CHIP_END1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ETH_CHIP_FILTER() As String
            Get
                Return ResourceManager.GetString("ETH_CHIP_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ETH_CHIP_REV1() As String
            Get
                Return ResourceManager.GetString("ETH_CHIP_REV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FHDM_SFP28() As String
            Get
                Return ResourceManager.GetString("FHDM_SFP28", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FHDM_SFP28_NAME() As String
            Get
                Return ResourceManager.GetString("FHDM_SFP28_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV1() As String
            Get
                Return ResourceManager.GetString("FW_REV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV4_() As String
            Get
                Return ResourceManager.GetString("FW_REV4_", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV4_2() As String
            Get
                Return ResourceManager.GetString("FW_REV4_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV4_4() As String
            Get
                Return ResourceManager.GetString("FW_REV4_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV4_5() As String
            Get
                Return ResourceManager.GetString("FW_REV4_5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV4_8() As String
            Get
                Return ResourceManager.GetString("FW_REV4_8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV6_3() As String
            Get
                Return ResourceManager.GetString("FW_REV6_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV6_4() As String
            Get
                Return ResourceManager.GetString("FW_REV6_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV6_5() As String
            Get
                Return ResourceManager.GetString("FW_REV6_5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV6_6() As String
            Get
                Return ResourceManager.GetString("FW_REV6_6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV6_8() As String
            Get
                Return ResourceManager.GetString("FW_REV6_8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_REV_END() As String
            Get
                Return ResourceManager.GetString("FW_REV_END", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC3_TA() As String
            Get
                Return ResourceManager.GetString("HCC3_TA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_DET_REV1() As String
            Get
                Return ResourceManager.GetString("HCC9_DET_REV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_DET_REV2() As String
            Get
                Return ResourceManager.GetString("HCC9_DET_REV2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_INFO_REV1() As String
            Get
                Return ResourceManager.GetString("HCC9_INFO_REV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_INFO_REV2() As String
            Get
                Return ResourceManager.GetString("HCC9_INFO_REV2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_INFO_REV3() As String
            Get
                Return ResourceManager.GetString("HCC9_INFO_REV3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_INFO_REV4() As String
            Get
                Return ResourceManager.GetString("HCC9_INFO_REV4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_RV() As String
            Get
                Return ResourceManager.GetString("HCC9_RV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_RV_NAME() As String
            Get
                Return ResourceManager.GetString("HCC9_RV_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC9_TB() As String
            Get
                Return ResourceManager.GetString("HCC9_TB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC_DET() As String
            Get
                Return ResourceManager.GetString("HCC_DET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC_DET_NAME() As String
            Get
                Return ResourceManager.GetString("HCC_DET_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC_MB() As String
            Get
                Return ResourceManager.GetString("HCC_MB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC_MB_RV() As String
            Get
                Return ResourceManager.GetString("HCC_MB_RV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HCC_MB_RV_NAME() As String
            Get
                Return ResourceManager.GetString("HCC_MB_RV_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MCU_INFO_CUT() As String
            Get
                Return ResourceManager.GetString("MCU_INFO_CUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MCU_INFO_END1() As String
            Get
                Return ResourceManager.GetString("MCU_INFO_END1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MCU_INFO_END2() As String
            Get
                Return ResourceManager.GetString("MCU_INFO_END2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MCU_INFO_REV1() As String
            Get
                Return ResourceManager.GetString("MCU_INFO_REV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MCU_INFO_REV2() As String
            Get
                Return ResourceManager.GetString("MCU_INFO_REV2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MOTHRBOARD_RV() As String
            Get
                Return ResourceManager.GetString("MOTHRBOARD_RV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MOTHRBOARD_RV_NAME() As String
            Get
                Return ResourceManager.GetString("MOTHRBOARD_RV_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NONE_RS_1() As String
            Get
                Return ResourceManager.GetString("NONE_RS_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NONE_RS_ERR() As String
            Get
                Return ResourceManager.GetString("NONE_RS_ERR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS() As String
            Get
                Return ResourceManager.GetString("STATUS", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
