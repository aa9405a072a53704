' Stand-in for the address search service (not part of the program): a small HTTP server that answers
' what AddressService.AddressBuilder sends (a form POST of fn and p1 … p7, UTF-8) from a file of
' addresses, as the token text the program reads with SettingsLoader.ExtractTokenValue:
' <name>value</name>… An address that no row fits is answered "ERROR-해당검색결과없음", which the
' program takes as "not found".
'
'   dotnet out/addressservice/AddressService.dll [--port 80] [--data addresses.tsv] [--verbose]
'
' The program asks http://127.0.0.1/address unless ADDRESS_SERVICE_URL names another address.
' The data file (addresses.tsv beside the program by default) holds one address a line, its
' fields separated by tabs and named by its first line that does not start with "#".
Imports System.IO
Imports System.Net
Imports System.Web

Namespace AddressServiceStandIn

    Module Program

        Private Const 결과없음 As String = "ERROR-해당검색결과없음"
        Private ReadOnly 주소목록 As New List(Of Dictionary(Of String, String))
        Private Verbose As Boolean

        Function Main(args As String()) As Integer
            Dim port = 80
            Dim dataFile = Path.Combine(AppContext.BaseDirectory, "addresses.tsv")
            Dim i = 0
            While i < args.Length
                Select Case args(i)
                    Case "--port" : i += 1 : port = Integer.Parse(args(i))
                    Case "--data" : i += 1 : dataFile = args(i)
                    Case "--verbose" : Verbose = True
                    Case Else
                        Console.Error.WriteLine("AddressService [--port 80] [--data addresses.tsv] [--verbose]")
                        Return 2
                End Select
                i += 1
            End While

            Dim names As String() = Nothing
            For Each line In File.ReadAllLines(dataFile)
                If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
                Dim fields = line.Split(ControlChars.Tab)
                If names Is Nothing Then names = fields : Continue For
                Dim row As New Dictionary(Of String, String)
                For k = 0 To names.Length - 1
                    row(names(k).Trim) = If(k < fields.Length, fields(k).Trim, "")
                Next
                주소목록.Add(row)
            Next

            Dim listener As New HttpListener()
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            Try
                listener.Start()
            Catch ex As Exception
                Console.Error.WriteLine("cannot listen on 127.0.0.1:" & port & ": " & ex.Message)
                Return 1
            End Try
            Console.WriteLine("address service stand-in listening on 127.0.0.1:" & port & " (" & 주소목록.Count & " addresses from " & dataFile & ")")
            Console.Out.Flush()
            Do
                Dim context = listener.GetContext()
                Try
                    Dim body As String
                    Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                        body = reader.ReadToEnd()
                    End Using
                    Dim form = HttpUtility.ParseQueryString(body, Encoding.UTF8)
                    Dim p(7) As String
                    For k = 1 To 7
                        p(k) = If(form("p" & k), "").Trim
                    Next
                    Dim answer = 답하기(If(form("fn"), ""), p)
                    If Verbose Then Console.WriteLine(form("fn") & "(" & String.Join("|", p.Skip(1)) & ") -> " & answer) : Console.Out.Flush()
                    Dim bytes = Encoding.UTF8.GetBytes(answer)
                    context.Response.ContentType = "text/plain; charset=utf-8"
                    context.Response.ContentLength64 = bytes.Length
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
                context.Response.Close()
            Loop
        End Function

        ''' <summary>The answer to one request: fn is the AddressBuilder function, p(1) … p(7) its values.</summary>
        Private Function 답하기(fn As String, p As String()) As String
            Dim row As Dictionary(Of String, String) = Nothing
            Dim 앞 = "", 이름 = "", 번호 = "", 뒤 = ""
            Select Case fn
                Case "병합_출발지_도로명주소_지번주소_출발지_건물명"
                    row = 가까운주소(p(6), p(5))
                Case "cJUSO_주문내역_분석_결과내역가져오기"
                    row = 주소찾기(p(5), 앞, 이름, 번호, 뒤)
                    If row Is Nothing AndAlso p(6) <> "" Then row = 주소목록.FirstOrDefault(Function(r) r("동") = p(6) OrElse r("행정동") = p(6))
                Case "FindByStore"
                    row = 주소목록.FirstOrDefault(Function(r) (p(6) <> "" AndAlso r("건물명") = p(6)) OrElse (p(5) <> "" AndAlso r("전화번호") = p(5)))
                Case Else
                    row = 주소찾기(p(1), 앞, 이름, 번호, 뒤)
            End Select
            If row Is Nothing Then Return 결과없음

            Dim 시군구 = row("시도") & " " & row("시군구")
            Dim 지번주소 = 시군구 & " " & row("동") & " " & row("지번")
            Dim 도로명주소 = 시군구 & " " & row("도로명") & " " & row("건물번호")
            ' A name that begins another name comes before it: the program reads the first tag that
            ' begins with the name it asks for.
            Select Case fn
                Case "ParseLocation"
                    Return 토큰("STREET", 이름) & 토큰("DIR_STRIP", 번호) & 토큰("STREETNAME", row("도로명")) &
                        토큰("DIR_PREFIX", 앞) & 토큰("DIR_SUFFIX", 뒤)
                Case "주소검색_지번_도로명_해당동_및시군구_구하기"
                    Return 토큰("지번", 지번주소) & 토큰("지번_X", row("경도")) & 토큰("지번_Y", row("위도")) &
                        토큰("도로명", 도로명주소) & 토큰("도로명_X", row("경도")) & 토큰("도로명_Y", row("위도")) &
                        토큰("해당동", row("동")) & 토큰("시군구", 시군구)
                Case "병합_출발지_도로명주소_지번주소_출발지_건물명"
                    Return 토큰("출발지_지번주소=", 지번주소) & 토큰("출발지_도로명=", 도로명주소) & 토큰("출발지_건물명", row("건물명"))
                Case "cJUSO_주문내역_분석_결과내역가져오기"
                    Return 토큰("출발동이름", row("행정동")) & 토큰("출발_법정동이름", row("동"))
                Case "FindByStore"
                    Return 토큰("배포지", row("동")) & 토큰("도로명주소", 도로명주소)
                Case Else
                    ' SearchAddress, PubilValueAddress, BuildAddress, QueryAgencyInfo: the address found.
                    Return 토큰("위도", row("위도")) & 토큰("경도", row("경도")) & 토큰("도로명주소", 도로명주소) &
                        토큰("지번주소", 지번주소) & 토큰("매칭주소", If(이름 = row("도로명"), 도로명주소, 지번주소)) &
                        토큰("동", row("동")) & 토큰("행정동", row("행정동")) & 토큰("시군구", 시군구) &
                        토큰("건물명", row("건물명")) & 토큰("전화번호", row("전화번호"))
            End Select
        End Function

        Private Function 토큰(name As String, value As String) As String
            Return "<" & name & ">" & value & "</" & name & ">"
        End Function

        ''' <summary>
        ''' The row whose district (동 or 행정동) and lot number, or road name and building number, the
        ''' text holds: "서울특별시 강남구 역삼동 823-1", "역삼동+823-1", "테헤란로 152 3층". A word may carry
        ''' the city in front ("강남구역삼동"), a number "번지" after it. A bare lot number fits the first
        ''' row with that number. before/name/number/after: the text around the words that fit.
        ''' </summary>
        Private Function 주소찾기(text As String, ByRef before As String, ByRef name As String, ByRef number As String, ByRef after As String) As Dictionary(Of String, String)
            Dim words = text.Split({" "c, "+"c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length = 1 Then
                Dim bare = 주소목록.FirstOrDefault(Function(r) r("지번") = words(0).Replace("번지", ""))
                If bare IsNot Nothing Then name = bare("동") : number = bare("지번") : Return bare
            End If
            For w = 0 To words.Length - 1
                For Each r In 주소목록
                    For Each pair In {({r("동"), r("지번")}), ({r("행정동"), r("지번")}), ({r("도로명"), r("건물번호")})}
                        If pair(0) = "" OrElse pair(1) = "" Then Continue For
                        Dim used = 0
                        If words(w).EndsWith(pair(0) & pair(1)) OrElse words(w).EndsWith(pair(0) & pair(1) & "번지") Then
                            used = 1
                        ElseIf words(w).EndsWith(pair(0)) AndAlso w + 1 < words.Length AndAlso words(w + 1).Replace("번지", "") = pair(1) Then
                            used = 2
                        End If
                        If used > 0 Then
                            before = String.Join(" ", words.Take(w))
                            name = pair(0)
                            number = pair(1)
                            after = String.Join(" ", words.Skip(w + used))
                            Return r
                        End If
                    Next
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The row nearest to the given point, within about 300 m.</summary>
        Private Function 가까운주소(latitude As String, longitude As String) As Dictionary(Of String, String)
            Dim lat, lon As Double
            If Not Double.TryParse(latitude, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lat) OrElse
               Not Double.TryParse(longitude, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lon) Then Return Nothing
            Dim best As Dictionary(Of String, String) = Nothing
            Dim bestDistance = 0.003 ^ 2
            For Each r In 주소목록
                Dim d = (Double.Parse(r("위도"), Globalization.CultureInfo.InvariantCulture) - lat) ^ 2 + (Double.Parse(r("경도"), Globalization.CultureInfo.InvariantCulture) - lon) ^ 2
                If d <= bestDistance Then best = r : bestDistance = d
            Next
            Return best
        End Function

    End Module

End Namespace
