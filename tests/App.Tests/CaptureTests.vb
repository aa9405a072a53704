Imports System.IO
Imports System.Text
Imports System.Threading
Imports LANVOLOR

''' <summary>
''' Order capture: the capture the screens share (SessionState.ConnectionManager),
''' started as the main screen starts it. The printer port is fed through the sniffer stand-in's
''' watched file (SNIFFER_DIR), Baemin reports through BAEMIN_REPORT_PATH, both folders of these
''' tests.
''' </summary>
<Collection("program")>
Public Class CaptureTests
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "capturetests" & Process.GetCurrentProcess().Id)
    Private Shared ReadOnly PortName As String = IO.Ports.SerialPort.GetPortNames()(0)
    Private Shared ReadOnly PortFile As String = Path.Combine(Folder, "sniffer", Path.GetFileName(PortName))
    Private Shared ReadOnly Capture As SerialMonitorSupport = Monitoring.SessionState.ConnectionManager

    <Fact>
    Public Sub BytesPrintedOnThePortComeBackFromGetDataXml()
        OnCaptureThread(Sub()
            Assert.True(Start())
            Print(Receipt("배달 주문서" & vbLf & "서울시 중구 세종대로 110" & vbLf & "전화 010-1234-5678" & vbLf & "짜장면 2 / 탕수육 1" & vbLf & "요청: 문 앞에 두고 벨 눌러주세요"))
            Assert.Equal(1, Capture.CheckDataCount())
            Dim xml = Capture.GetDataXml()
            Assert.StartsWith("<DATA1><TEL>010-1234-5678</TEL><TEXT>배달 주문서" & vbCrLf & "서울시 중구", xml)
            Assert.EndsWith("</TEXT></DATA1>", xml)
            Assert.Equal(0, Capture.CheckDataCount())
            Assert.Equal("", Capture.GetDataXml())
        End Sub)
    End Sub

    <Fact>
    Public Sub EscPosReceiptBecomesTaggedPhonesAndLines()
        OnCaptureThread(Sub()
            Start()
            Dim esc = ChrW(27), gs = ChrW(29)
            Print(Receipt(esc & "a" & ChrW(1) & esc & "!0배달 주문서" & vbLf & esc & "!" & ChrW(0) & New String("-"c, 30) & vbLf &
                          "주소:" & vbTab & "서울시 중구   세종대로 110" & vbLf & "전화:  010-1234-5678" & vbLf & vbLf &
                          gs & "!" & ChrW(&H11) & "메뉴" & vbTab & "짜장면 x 2" & vbLf & New String("="c, 30) & vbLf &
                          "가게 02-123-4567 / 고객 010-1234-5678" & vbLf & esc & "d" & ChrW(3)))
            Assert.Equal("<DATA1><TEL>010-1234-5678,02-123-4567</TEL><TEXT>배달 주문서" & vbCrLf & "주소: 서울시 중구 세종대로 110" & vbCrLf &
                         "전화: 010-1234-5678" & vbCrLf & "메뉴 짜장면 x 2" & vbCrLf & "가게 02-123-4567 / 고객 010-1234-5678</TEXT></DATA1>",
                         Capture.GetDataXml())
        End Sub)
    End Sub

    <Fact>
    Public Sub StatusCountAndClose()
        OnCaptureThread(Sub()
            Start()
            Assert.True(Capture.CheckStatusOnly())
            Assert.Equal("MX.STATUS.SERIALSERV:1:PORT:" & PortName & vbCrLf & "MX.STATUS.SERIALSERV::PROTOCOL:1" & vbCrLf, Capture.CheckStatus())
            Print(Receipt(New String("1"c, 120)))
            Capture.SetDataWmcopydata("주문 010-2222-3333")
            Assert.Equal(2, Capture.CheckDataCount())
            Capture.CloseAll()
            Assert.False(Capture.CheckStatusOnly())
            Print(Receipt(New String("2"c, 120)))
            Assert.Equal(1, Capture.CheckDataCount())
        End Sub)
    End Sub

    <Fact>
    Public Sub BaeminLinkFollowsItsUseFlag()
        OnCaptureThread(Sub()
            Capture.ConfigBaeMinConnectUseFlag(True)
            Assert.True(Capture.InitBaeminOnly())
            Assert.True(SerialMonitorSupport.BaeMinCheckConnected())
            SerialMonitorSupport.BaeMinUpdateSend("B1001", "COOKING", "010-1111-2222", "기사", 20)
            Assert.Equal("", SerialMonitorSupport.BaeMinCheckCompleteRequest())
            Capture.ConfigBaeMinConnectUseFlag(False)
            Capture.InitBaeminOnly()
            Assert.False(SerialMonitorSupport.BaeMinCheckConnected())
        End Sub)
    End Sub

    <Fact>
    Public Sub BaeminReportFileDroppedInTheFolderAddsACall()
        OnCaptureThread(Sub()
            Start()
            ' A report with an empty group field keeps the fields after it.
            For Each group In {"그룹[1]", ""}
                File.WriteAllText(Path.Combine(Folder, "baemin", "Sales" & Now.Ticks & ".csv"), "000-CED-1298,1,2015-03-17 13:29,2015-03-17,13:29,OWNER_WRITE,짜장면[1]," & group & ",채널[1],7000,1", Encoding.UTF8)
                Dim deadline = Now.AddSeconds(10)
                While Capture.CheckDataCount() = 0 AndAlso Now < deadline
                    Pump(100)
                End While
                Assert.Equal("<DATA1><TEL></TEL><TEXT>[테이블:2015-03-17 13:29][주문:2015-03-17,13:29,채널][성명:짜장면[1]][요청:가개오더][타입:메뉴지정]</TEXT></DATA1>", Capture.GetDataXml())
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub BaeminReportStillOpenWhenSeenIsAddedWithTheNextReport()
        OnCaptureThread(Sub()
            Start()
            Dim report = "000-CED-1298,1,2015-03-17 13:29,2015-03-17,13:29,OWNER_WRITE,짜장면[1],그룹[1],채널[1],7000,1"
            Using writer As New FileStream(Path.Combine(Folder, "baemin", "Sales" & Now.Ticks & ".csv"), FileMode.Create, FileAccess.Write, FileShare.None)
                Dim bytes = Encoding.UTF8.GetBytes(report)
                writer.Write(bytes, 0, bytes.Length)
                writer.Flush()
                Pump(1500)
            End Using
            File.WriteAllText(Path.Combine(Folder, "baemin", "Sales" & Now.Ticks & ".csv"), report.Replace("짜장면", "탕수육"), Encoding.UTF8)
            Dim deadline = Now.AddSeconds(10)
            While Capture.CheckDataCount() < 2 AndAlso Now < deadline
                Pump(100)
            End While
            Dim calls = Capture.GetDataXml() & Capture.GetDataXml()
            Assert.Contains("[성명:짜장면[1]]", calls)
            Assert.Contains("[성명:탕수육[1]]", calls)
        End Sub)
    End Sub

    <Fact>
    Public Sub AQuietGapOf07SecondsClosesAChunk()
        OnCaptureThread(Sub()
            Start()
            Print(Receipt(New String("A"c, 120)), 200)
            Print(Receipt(New String("B"c, 120)))
            Print(Receipt(New String("C"c, 120)))
            Assert.Equal(2, Capture.CheckDataCount())
            Assert.Equal("<DATA1><TEL></TEL><TEXT>" & New String("A"c, 120) & vbCrLf & New String("B"c, 120) & "</TEXT></DATA1>", Capture.GetDataXml())
            Assert.Equal("<DATA1><TEL></TEL><TEXT>" & New String("C"c, 120) & "</TEXT></DATA1>", Capture.GetDataXml())
        End Sub)
    End Sub

    <Fact>
    Public Sub APollBetweenTwoReceiptsLeavesThemApart()
        OnCaptureThread(Sub()
            Start()
            ' The main screen's poll comes 0.5 s after the first receipt; the second follows 1 s
            ' after the first, a quiet gap of more than 0.7 s since its last byte.
            Print(Receipt(New String("A"c, 120)), 500)
            Capture.CheckDataCount()
            Pump(500)
            Print(Receipt(New String("B"c, 120)))
            Assert.Equal(2, Capture.CheckDataCount())
            Assert.Equal("<DATA1><TEL></TEL><TEXT>" & New String("A"c, 120) & "</TEXT></DATA1>", Capture.GetDataXml())
            Assert.Equal("<DATA1><TEL></TEL><TEXT>" & New String("B"c, 120) & "</TEXT></DATA1>", Capture.GetDataXml())
        End Sub)
    End Sub

    <Fact>
    Public Sub ChunksUnder105BytesOrOverTheCapAreDropped()
        OnCaptureThread(Sub()
            Start()
            For Each size In {104, 105, 10240, 10241}
                Print(Encoding.ASCII.GetBytes(New String("D"c, size)))
                Assert.Equal(If(size = 104 OrElse size = 10241, 0, 1), Capture.CheckDataCount())
                Capture.GetDataXml()
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub NoPortToWatchLeavesTheCaptureDown()
        OnCaptureThread(Sub()
            Assert.False(Start(False))
            Assert.False(Capture.CheckStatusOnly())
            Assert.StartsWith("MX.STATUS.SERIALSERV:64537" & vbCrLf, Capture.CheckStatus())
            Assert.Equal("", Capture.GetDataXml())
        End Sub)
    End Sub

    ''' <summary>
    ''' Starts the capture as the main screen's start-up does (InitSerialOnly), with nothing left
    ''' pending, on the port file (made or, for withPort False, taken away).
    ''' </summary>
    Private Shared Function Start(Optional withPort As Boolean = True) As Boolean
        Directory.CreateDirectory(Path.GetDirectoryName(PortFile))
        Directory.CreateDirectory(Path.Combine(Folder, "baemin"))
        Environment.SetEnvironmentVariable("SNIFFER_DIR", Path.GetDirectoryName(PortFile))
        Environment.SetEnvironmentVariable("BAEMIN_REPORT_PATH", Path.Combine(Folder, "baemin"))
        Capture.CloseAll()
        While Capture.CheckDataCount() > 0
            Capture.GetDataXml()
        End While
        If withPort Then File.WriteAllBytes(PortFile, {}) Else File.Delete(PortFile)
        Return Capture.InitSerialOnly()
    End Function

    ''' <summary>A receipt as a delivery app sends it: ESC @, the text in code page 949, a cut.</summary>
    Private Shared Function Receipt(text As String) As Byte()
        Return New Byte() {&H1B, &H40}.Concat(Encoding.GetEncoding(949).GetBytes(text & vbLf)).Concat(New Byte() {&H1D, &H56, &H42, 0}).ToArray()
    End Function

    ''' <summary>
    ''' The bytes sent to the printer on the port, then a pause of pauseMs. The port is shared for
    ''' writing: Mono keeps the first open's share mode while the sniffer holds the file.
    ''' </summary>
    Private Shared Sub Print(bytes As Byte(), Optional pauseMs As Integer = 1200)
        Using f As New FileStream(PortFile, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
            f.Write(bytes, 0, bytes.Length)
        End Using
        Pump(pauseMs)
    End Sub

    Private Shared Sub Pump(ms As Integer)
        Dim deadline = Now.AddMilliseconds(ms)
        While Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Runs body on a thread of its own, as the main screen's background start-up (SerialInitWork)
    ''' starts the capture: the sniffer raises its events on its watching thread. (Under Mono a UI
    ''' thread's Windows Forms context posts to the first thread that made a control, so events
    ''' reach a test's UI thread only when it is that one.)
    ''' </summary>
    Private Shared Sub OnCaptureThread(body As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         Capture.CloseAll()
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.MTA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub
End Class
