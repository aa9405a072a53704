Imports System.IO
Imports System.Net
Imports System.Text

Namespace AddressService
''' <summary>
''' Korean address handling for the order screen.
''' The Try... functions split an address text here: into the part a map search needs and the
''' detail after it, into road and lot (지번) address, or out the dong.
''' The functions with seven text arguments ask the address service (geocoding, address search,
''' agency and store lookups) and give back its token text (each value between its named tags), read with
''' SettingsLoader.ExtractTokenValue. The service's address is the ADDRESS_SERVICE_URL setting
''' (environment variable), by default this machine. When it cannot be reached the answer is
''' "ERROR-해당검색결과없음 " and the reason, which the callers take as no result.
''' </summary>
Module AddressBuilder

    Public Enum LookupMode
        Dong = 0
        Detailed = 1
    End Enum

    Public Enum ResolveMode
        Standard = 0
    End Enum

    Public Enum ParseMode
        [Default] = 0
    End Enum

    Public Enum LookupKind
        [Default] = 0
    End Enum

    Public Enum LookupType
        [Default] = 0
    End Enum

    Public Enum AddressKind
        [Default] = 0
        Road = 1
    End Enum

    Public Enum AddressType
        Road = 1
    End Enum

    ''' <summary>
    ''' Standard: "road (lot)", the road address first. Alternate: "lot (road)".
    ''' </summary>
    Public Enum SplitMode
        Standard = 0
        Alternate = 1
    End Enum

#Region "주소 나누기"

    Private Function 낱말들(ByVal address As String) As String()
        Return ("" & address).Split(New Char() {" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' A building or lot number: "123", "123-4", "산12", "산12-3".
    ''' </summary>
    Private Function 번지인가(ByVal token As String) As Boolean
        Dim t As String = token
        If t.StartsWith("산") Then t = t.Substring(1)
        If t = "" Then Return False
        Dim parts As String() = t.Split("-"c)
        If parts.Length > 2 Then Return False
        For Each part As String In parts
            If part = "" Then Return False
            For Each ch As Char In part
                If Not Char.IsDigit(ch) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A road name (…로, …길) or a place name (…동, …리, …가, …읍, …면) that a number follows.
    ''' Names that begin with a digit ("101동") are building parts, not places.
    ''' </summary>
    Private Function 이름낱말인가(ByVal token As String) As Boolean
        If token.Length < 2 OrElse Char.IsDigit(token(0)) Then Return False
        Return "로길동리가읍면".IndexOf(token(token.Length - 1)) >= 0
    End Function

    ''' <summary>
    ''' Splits after the first road or place name that a number follows: "… 판교로 123 101동 202호"
    ''' gives "… 판교로 123" and "101동 202호". False when the address has no such number.
    ''' </summary>
    Private Function 주소상세나누기(ByVal address As String, ByRef mainPart As String, ByRef detail As String) As Boolean
        mainPart = ""
        detail = ""
        Dim tokens As String() = 낱말들(address)
        For i As Integer = 1 To tokens.Length - 1
            If 번지인가(tokens(i)) And 이름낱말인가(tokens(i - 1)) Then
                mainPart = String.Join(" ", tokens, 0, i + 1)
                detail = String.Join(" ", tokens, i + 1, tokens.Length - i - 1)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The first dong (…동, …읍, …면, …리, …가) of the address and the text after it.
    ''' </summary>
    Private Function 동찾기(ByVal address As String, ByRef dong As String, ByRef rest As String) As Boolean
        dong = ""
        rest = ""
        Dim tokens As String() = 낱말들(address)
        For i As Integer = 0 To tokens.Length - 1
            Dim t As String = tokens(i)
            If t.Length >= 2 AndAlso Not Char.IsDigit(t(0)) AndAlso "동읍면리가".IndexOf(t(t.Length - 1)) >= 0 Then
                dong = t
                rest = String.Join(" ", tokens, i + 1, tokens.Length - i - 1)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' "A (B)": A and B; text without brackets is all A. With Standard A is the road address and B
    ''' the lot address; with Alternate the other way round. True when either part is found.
    ''' </summary>
    Public Function SplitAddress(ByVal address As String, ByVal mode As SplitMode, ByRef road As String, ByRef lot As String) As Boolean
        Dim s As String = ("" & address).Trim
        Dim outside As String = s
        Dim inside As String = ""
        Dim iOpen As Integer = s.IndexOf("("c)
        If iOpen >= 0 Then
            Dim iClose As Integer = s.IndexOf(")"c, iOpen + 1)
            If iClose < 0 Then iClose = s.Length
            inside = s.Substring(iOpen + 1, iClose - iOpen - 1).Trim
            outside = (s.Substring(0, iOpen) & " " & If(iClose < s.Length, s.Substring(iClose + 1), "")).Trim
        End If
        If mode = SplitMode.Alternate Then
            road = inside
            lot = outside
        Else
            road = outside
            lot = inside
        End If
        Return road <> "" Or lot <> ""
    End Function

    ''' <summary>
    ''' The dong of the address (LookupMode.Dong), or the address up to its building or lot number
    ''' (LookupMode.Detailed), and the text after it.
    ''' </summary>
    Public Function TryGetDong(ByVal address As String, ByVal mode As LookupMode, ByRef first As String, ByRef second As String) As Boolean
        If mode = LookupMode.Dong Then Return 동찾기(address, first, second)
        Return 주소상세나누기(address, first, second)
    End Function

    ''' <summary>
    ''' The part to search the map with (up to the building or lot number) and the detail after it.
    ''' </summary>
    Public Function TryResolve(ByVal address As String, ByVal mode As ResolveMode, ByRef search As String, ByRef detail As String) As Boolean
        Return 주소상세나누기(address, search, detail)
    End Function

    ''' <summary>
    ''' A building's address up to its number, and the detail after it.
    ''' </summary>
    Public Function TryParseAddress(ByVal address As String, ByVal mode As ParseMode, ByRef mainPart As String, ByRef detail As String) As Boolean
        Return 주소상세나누기(address, mainPart, detail)
    End Function

    Public Function TrySplitAddress(ByVal address As String, ByVal kind As LookupKind, ByRef road As String, ByRef lot As String) As Boolean
        Return SplitAddress(address, SplitMode.Standard, road, lot)
    End Function

    Public Function TrySplitAddress(ByVal address As String, ByVal kind As LookupType, ByRef road As String, ByRef lot As String) As Boolean
        Return SplitAddress(address, SplitMode.Standard, road, lot)
    End Function

    Public Function TryConvertAddress(ByVal address As String, ByVal kind As AddressKind, ByRef road As String, ByRef lot As String) As Boolean
        Return SplitAddress(address, SplitMode.Standard, road, lot)
    End Function

    ''' <summary>
    ''' The road address of "road (reference)" and the reference in brackets.
    ''' </summary>
    Public Function ConvertAddress(ByVal address As String, ByVal kind As AddressType, ByRef road As String, ByRef reference As String) As Boolean
        Return SplitAddress(address, SplitMode.Standard, road, reference)
    End Function

#End Region

#Region "주소 서비스"

    ''' <summary>
    ''' Asks the address service: POST of the function name and the seven values (form fields fn,
    ''' p1 … p7, UTF-8); the answer is the body text.
    ''' </summary>
    Private Function 서비스요청(ByVal functionName As String, ByVal ParamArray values As String()) As String
        Dim url As String = "" & Environment.GetEnvironmentVariable("ADDRESS_SERVICE_URL")
        If url.Trim = "" Then url = "http://127.0.0.1/address"
        Try
            Dim form As New StringBuilder("fn=" & Uri.EscapeDataString(functionName))
            For i As Integer = 0 To values.Length - 1
                form.Append("&p" & (i + 1) & "=" & Uri.EscapeDataString("" & values(i)))
            Next
            Dim body As Byte() = Encoding.UTF8.GetBytes(form.ToString)
            Dim request As HttpWebRequest = CType(WebRequest.Create(url.Trim), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            request.Timeout = 5000
            request.Proxy = Nothing
            request.ContentLength = body.Length
            Using s As Stream = request.GetRequestStream()
                s.Write(body, 0, body.Length)
            End Using
            Using response As WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Return "ERROR-해당검색결과없음 " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Street and direction tokens (STREET, DIR_STRIP, …) of a location text.
    ''' </summary>
    Public Function ParseLocation(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("ParseLocation", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' Geocoding of an address: coordinates, road address, matched address, building name.
    ''' </summary>
    Public Function SearchAddress(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("SearchAddress", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' Geocoding of an address for the map (coordinates and address parts).
    ''' </summary>
    Public Function PubilValueAddress(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("PubilValueAddress", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' The agency for the given code and search word: phone, its store list and address.
    ''' </summary>
    Public Function QueryAgencyInfo(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("QueryAgencyInfo", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' Address search; the answer holds "해당검색결과없음" when nothing was found.
    ''' </summary>
    Public Function BuildAddress(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("BuildAddress", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' The delivery place (배포지) and road address (도로명주소) of a store, by phone and name.
    ''' </summary>
    Public Function FindByStore(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("FindByStore", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' The origin dong names (출발동이름, 출발_법정동이름) of an order address.
    ''' </summary>
    Public Function cJUSO_주문내역_분석_결과내역가져오기(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("cJUSO_주문내역_분석_결과내역가져오기", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' Road address, lot address and building name of the origin at the given coordinates
    ''' (fifth and sixth values: the longitude MapY and the latitude MapX).
    ''' </summary>
    Public Function 병합_출발지_도로명주소_지번주소_출발지_건물명(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("병합_출발지_도로명주소_지번주소_출발지_건물명", p1, p2, p3, p4, p5, p6, p7)
    End Function

    ''' <summary>
    ''' Lot and road address, coordinates, dong and city of a searched address.
    ''' </summary>
    Public Function 주소검색_지번_도로명_해당동_및시군구_구하기(ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String) As String
        Return 서비스요청("주소검색_지번_도로명_해당동_및시군구_구하기", p1, p2, p3, p4, p5, p6, p7)
    End Function

#End Region

End Module
End Namespace
