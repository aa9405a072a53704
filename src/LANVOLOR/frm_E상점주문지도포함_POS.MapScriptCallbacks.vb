' Handles callbacks from the map page's script. The address callback clears the shared
' Monitoring.SessionState address fields, records whether the lookup succeeded, and then copies
' tags from the returned XML into that state. Which tags it copies and which controls it hides
' depend on AddressSearchMode. The click-XML callback keeps the raw XML in sPolygonXmlStore for
' other code to read.
Imports System.Web
Imports System.Web.HttpUtility
Imports leadcalls2
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Xml.XPath
Imports System.Text
Imports System.Data.OleDb
Imports System.Management
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Text.Encoding

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Partial Public Class ScriptInterface
        Public Sub wwwCallBackPostDaumResult(ByVal sOkFlag01 As String, sXmlResult As String)
            ' Every field is cleared first, so a field that the chosen branch does not set stays
            ' empty instead of keeping the previous search's value. For example, AddressDetail is
            ' never set in mode 1.
            Monitoring.SessionState.FullAddress = ""
            Monitoring.SessionState.SearchAddress = ""
            Monitoring.SessionState.Sigungu = ""
            Monitoring.SessionState.BName = ""
            Monitoring.SessionState.Jibun = ""
            Monitoring.SessionState.AddressDetail = ""

            Dim sChangeAddr As String = ""
            Dim sNextFindAddr As String = ""
            Dim sNextFindAddrNo As String = ""

            ' The match is exact and case-sensitive. Any other flag, including an empty one, sets
            ' AddressFound to False, but the XML is still parsed below either way.
            If (sOkFlag01 = "FindOK") Then
                Monitoring.SessionState.SearchAddress = ""
                Monitoring.SessionState.AddressFound = True
                If (Monitoring.SessionState.AddressSearchMode = 1) Then

                End If
            Else
                Monitoring.SessionState.AddressFound = False
            End If


            ' In mode 1, the sido tag goes into SearchAddress and the list panel is hidden. Then
            ' 고객관리에서_주소읽어왔을경우 runs, after the four fields it may read have been filled.
            If (Monitoring.SessionState.AddressSearchMode = 1) Then
                frm_E상점주문지도포함_POS.GetListPanel().Visible = False
                '////////////////////////////////////////////////////////////////////////////////////////////
                Monitoring.SessionState.SearchAddress = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "sido")
                Monitoring.SessionState.Sigungu = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "sigungu")
                Monitoring.SessionState.BName = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "bname")
                Monitoring.SessionState.Jibun = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "jibun")
                '////////////////////////////////////////////////////////////////////////////////////////////
                frm_E상점주문지도포함_POS.고객관리에서_주소읽어왔을경우()
            Else
                ' In every other mode, SearchAddress takes the full address tag instead of sido,
                ' and the report browser is hidden at the end.
                Monitoring.SessionState.SearchAddress = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "fullAddress")

                sNextFindAddr = Monitoring.SessionState.SearchAddress
                '////////////////////////////////////////////////////////////////////////////////////////////
                Monitoring.SessionState.Sigungu = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "sigungu")
                Monitoring.SessionState.BName = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "bname")
                Monitoring.SessionState.Jibun = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, "jibun")

                sNextFindAddrNo = ApplicationExit.ValueConverter.Parsing_Tag(sXmlResult, StringTable.StringTable.GetString(570436))
                ' Each prefix is removed only when a space follows it, and Sigungu is removed
                ' before BName. For example, with Sigungu "강남구" and BName "역삼동", the value "강남구
                ' 역삼동 테헤란로 12" becomes "테헤란로 12" and then "테헤란12".
                sNextFindAddrNo = sNextFindAddrNo.Replace(Monitoring.SessionState.Sigungu & " ", "").Trim
                sNextFindAddrNo = sNextFindAddrNo.Replace(Monitoring.SessionState.BName & " ", "").Trim
                '–––––––––––––––––––––––––––––––––––––––––––
                sNextFindAddrNo = sNextFindAddrNo.Replace("로 ", "")
                sNextFindAddrNo = sNextFindAddrNo.Replace("길 ", "")

                Monitoring.SessionState.AddressDetail = ""

                frm_E상점주문지도포함_POS.GetReportBrowser().Visible = False
            End If
        End Sub

        Public Sub wwwCallBackCenterPos(ByVal sCenterLat As String, ByVal sCenterLng As String, ByVal sZoom As String)

        End Sub

        Public Sub wwwCallBackClickXml(ByVal sXml As String)
            ' Each call overwrites the stored XML without parsing it, so only the latest click is
            ' kept.
            sPolygonXmlStore = sXml
        End Sub

        Public Sub wwwCallBackClick(ByVal sCenterLat As String, ByVal sCenterLng As String)


        End Sub

        Public Sub wwwCallBackDragStart()

        End Sub

        Public Sub wwwCallBackDragEnd()

        End Sub
    End Class
End Class
End Namespace
