Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The order screen's jobs of orders handed in by other programs, messages with the agency
''' and riders, and preferences, each driven through the control or event the screen wires.
''' </summary>
<Collection("program")>
Public Class CaptureChatPrefsTests
    Implements IDisposable
    Const Db As String = "Data Source=127.0.0.1,1433;User ID=sa;Password="
    Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase

    ''' <summary>Captions of the modal dialogs and message boxes closed while a test ran.</summary>
    Private Shared ReadOnly _dialogs As New List(Of String)
    Private Shared ReadOnly _closer As New Timer With {.Interval = 100}
    Private _main As frm_E상점주문지도포함_POS
    ''' <summary>Exceptions that reached the message loop (timers, workers, the form's Load).</summary>
    Private Shared ReadOnly _loopErrors As New List(Of Exception)
    Private Shared _listening As Boolean

    Public Sub New()
        UiThread.Run(Sub()
            SessionState.MuteMode = 1
            If Not _listening Then
                _listening = True
                AddHandler Application.ThreadException, Sub(s, e) _loopErrors.Add(e.Exception)
                AddHandler _closer.Tick, Sub()
                                             For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                                 If f.Modal OrElse f.GetType().Name = "MessageBoxForm" Then
                                                     _dialogs.Add(f.GetType().Name)
                                                     f.Close()
                                                 End If
                                             Next
                                         End Sub
            End If
            _closer.Start()
            ' A new screen for each test, as the login shows it.
            Global.My.MyProject.Forms.frm_E상점주문지도포함_POS = Nothing
            _main = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            ' The screen's own start-up is not under test here; what it throws is left to it.
            Try
                _main.Show()
            Catch ex As Exception
            End Try
            Pump(300)
            _dialogs.Clear()
        End Sub)
    End Sub

    Private Shared Sub Pump(ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Function Ctl(Of T)(name As String) As T
        Return CType(_main.GetType().GetProperty(name, Flags).GetValue(_main), T)
    End Function

    ''' <summary>Raises the control's Click (or Tick) the way the user or the timer would.</summary>
    Private Sub Raise(target As Object, Optional method As String = "OnClick")
        _loopErrors.Clear()
        If TypeOf target Is ToolStripItem Then
            CType(target, ToolStripItem).PerformClick()
        Else
            target.GetType().GetMethod(method, Flags).Invoke(target, {EventArgs.Empty})
        End If
        Pump(300)
        Assert.Empty(_loopErrors)
    End Sub

    Private Shared Sub Sql(text As String, ParamArray values() As Object)
        Using cn As New SqlConnection(Db), cmd As New SqlCommand(text, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Scalar(text As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(Db), cmd As New SqlCommand(text, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' ---------------------------------------------------------------- orders from other programs

    <Fact>
    Public Sub WmCopyDataTextReachesTheCapture()
        UiThread.Run(Sub()
            Dim bytes = Text.Encoding.Default.GetBytes("배달 010-9876-5432 서울시 중구 세종대로 110" & ControlChars.NullChar)
            Dim data = Marshal.AllocHGlobal(bytes.Length)
            Marshal.Copy(bytes, 0, data, bytes.Length)
            Dim cds = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(SerialMonitorSupport.COPYDATASTRUCT)))
            Marshal.StructureToPtr(New SerialMonitorSupport.COPYDATASTRUCT With {.cbData = bytes.Length, .lpData = data}, cds, False)
            While SessionState.ConnectionManager.CheckDataCount() > 0
                SessionState.ConnectionManager.GetDataXml()
            End While

            _main.GetType().GetMethod("WndProc", Flags).Invoke(_main, {Message.Create(_main.Handle, SerialMonitorSupport.WM_COPYDATA, IntPtr.Zero, cds)})

            Assert.Equal(1, SessionState.ConnectionManager.CheckDataCount())
            Assert.Contains("<TEL>010-9876-5432</TEL>", SessionState.ConnectionManager.GetDataXml())
        End Sub)
    End Sub

    <Fact>
    Public Sub BaeminDirectLinkCheckboxConnectsThroughTheWorker()
        UiThread.Run(Sub()
            Ctl(Of CheckBox)("CheckBox2").Checked = False
            Raise(Ctl(Of CheckBox)("CheckBox2"))
            Pump(2000)

            Assert.Equal(1, SessionState.gPosBaeFlag)
            Assert.Equal("연결됨", Ctl(Of Label)("Label7").Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub ExceptionListButtonOpensTheRegistryAndRelistsTheAreas()
        UiThread.Run(Sub()
            Ctl(Of Label)("LabelFour").Text = "stale"

            Raise(Ctl(Of Button)("ButtonNineteen"))

            Assert.Contains("frm_POS예외등록", _dialogs)
            Assert.Equal("", Ctl(Of Label)("LabelFour").Text)
        End Sub)
    End Sub

    ' ---------------------------------------------------------------- messages

    <Fact>
    Public Sub OrderMemoIsSentToTheAgencyAndPublished()
        UiThread.Run(Sub()
            Dim savedAgencyId = SessionState.AgencyId
            SessionState.AgencyId = 4711
            Using broker As New MqttSubscriber("4711")
                Ctl(Of TextBox)("NoteTextBox").Text = "memo-" & Guid.NewGuid().ToString("N")
                Dim memo = Ctl(Of TextBox)("NoteTextBox").Text

                Raise(Ctl(Of Button)("주문메모전송"))

                Assert.Equal(1, CInt(Scalar("select count(*) from t_message_list where 기존메세지 = @p0", memo)))
                Assert.Equal("", Ctl(Of TextBox)("NoteTextBox").Text)
                Assert.EndsWith("||b", broker.NextMessage(8000))
            End Using
            SessionState.AgencyId = savedAgencyId
        End Sub)
    End Sub

    <Fact>
    Public Sub ChatWithARiderWithoutARoomNumbersANewRoomAndSendsTheMessageInIt()
        UiThread.Run(Sub()
            Dim savedAgencyId = SessionState.AgencyId
            SessionState.AgencyId = 4712
            SessionState.vTmpPhone = "010" & Guid.NewGuid().ToString("N").Substring(0, 8)
            SessionState.lTmpNno = "rider-" & Guid.NewGuid().ToString("N").Substring(0, 8)
            Using broker As New MqttSubscriber("CHAT/4712")
                Dim chat = Global.My.MyProject.Forms.frm_채팅창
                chat.채팅창_start()
                chat.Rtxt_MSG_보낼내용.Text = "도착했나요"
                chat.Btn_MSG_개인_전송.PerformClick()

                Dim room = CInt(Scalar("select Room_Idx from CHTR010_마스터 where 보낸이 = @p0 and 받는사람 = @p1", SessionState.vTmpPhone, SessionState.lTmpNno))
                Assert.True(room > 0)
                Assert.Equal(room, CInt(Scalar("select Room_Idx from CHTR011_MSG_Detail where 보낸사람 = @p0 and 내용 = '도착했나요'", SessionState.vTmpPhone)))
                Assert.Equal("PRIVATE;" & SessionState.vTmpPhone & ";" & SessionState.lTmpNno & ";", broker.NextMessage(8000))
                Assert.DoesNotContain("MessageBoxForm", _dialogs)
                chat.Close()
            End Using
            SessionState.AgencyId = savedAgencyId
        End Sub)
    End Sub

    <Fact>
    Public Sub EmptyMemoIsRefused()
        UiThread.Run(Sub()
            Ctl(Of TextBox)("NoteTextBox").Text = "   "
            Dim before = CInt(Scalar("select count(*) from t_message_list"))

            Raise(Ctl(Of Button)("주문메모전송"))

            Assert.Contains("MessageBoxForm", _dialogs)
            Assert.Equal(before, CInt(Scalar("select count(*) from t_message_list")))
        End Sub)
    End Sub

    <Fact>
    Public Sub StoreMenuOpensTheMessageWriter()
        UiThread.Run(Sub()
            ' As the slip menu leaves it for a row of the store itself (the row's number is its title).
            _main.GetType().GetField("_memoText", Flags).SetValue(_main, SessionState.Title)
            Raise(Ctl(Of ToolStripMenuItem)("ShopMenuItem"))

            Dim writer = Application.OpenForms.OfType(Of frm_상점메세지작성)().Single()
            Assert.True(writer.Visible)
            writer.Hide()
        End Sub)
    End Sub

    ' ---------------------------------------------------------------- preferences

    <Fact>
    Public Sub SavedSettingsAreReadBack()
        UiThread.Run(Sub()
            Ctl(Of CheckBox)("AutoRefreshCheckBox").Checked = True
            Ctl(Of CheckBox)("CheckBox1").Checked = True
            Ctl(Of CheckBox)("CheckBoxOne").Checked = False
            Ctl(Of TextBox)("quantityTextBox").Text = ""

            Raise(Ctl(Of Button)("CloseButton"))

            Assert.Equal(1, SessionState.AutoMsgPrint)
            Assert.True(Ctl(Of CheckBox)("AutoRefreshCheckBox").Checked)
            Assert.True(Ctl(Of CheckBox)("CheckBox1").Checked)
            Assert.False(Ctl(Of CheckBox)("CheckBoxOne").Checked)
            Assert.True(Global.My.MyProject.Forms.frmWidget.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub StoreIdAndPasswordAreCheckedOnSave()
        UiThread.Run(Sub()
            Dim id = "id" & Guid.NewGuid().ToString("N").Substring(0, 8)
            Sql("insert into 콜센터상세환경설정 (가맹점아이디, 가맹점비번, 전국가맹점UID) values (@p0, 'pw1', 'U-1')", id)
            Ctl(Of TextBox)("quantityTextBox").Text = id
            Ctl(Of TextBox)("codeTextBox").Text = "pw1"

            Raise(Ctl(Of Button)("CloseButton"))

            Assert.Equal(id, SessionState.가맹점아이디)
            Assert.Equal("U-1", SessionState.전국가맹점UID)
        End Sub)
    End Sub

    <Fact>
    Public Sub WrongStorePasswordIsRefused()
        UiThread.Run(Sub()
            Ctl(Of TextBox)("quantityTextBox").Text = "nobody"
            Ctl(Of TextBox)("codeTextBox").Text = "wrong"

            Raise(Ctl(Of Button)("CloseButton"))

            Assert.Contains("MessageBoxForm", _dialogs)
            Assert.Equal("", Ctl(Of TextBox)("codeTextBox").Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub VolumeScrollBarSetsTheLevelBox()
        UiThread.Run(Sub()
            Ctl(Of VScrollBar)("ScrollBar").Value = 37

            Ctl(Of VScrollBar)("ScrollBar").GetType().GetMethod("OnScroll", Flags).Invoke(Ctl(Of VScrollBar)("ScrollBar"), {New ScrollEventArgs(ScrollEventType.EndScroll, 37)})

            Assert.Equal("37", Ctl(Of Control)("quantityInput").Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub EachSoundPlayedByUrlIsFetchedInItsOwnRight()
        UiThread.Run(Sub()
            Dim port As Integer
            Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
            probe.Stop()
            Dim asked As New List(Of String)
            Using web As New Net.HttpListener()
                web.Prefixes.Add("http://127.0.0.1:" & port & "/")
                web.Start()
                Dim answering = Threading.Tasks.Task.Run(Sub()
                                                             For i = 1 To 2
                                                                 Dim exchange = web.GetContext()
                                                                 asked.Add(exchange.Request.Url.AbsolutePath)
                                                                 Dim body = Text.Encoding.ASCII.GetBytes(exchange.Request.Url.AbsolutePath)
                                                                 exchange.Response.OutputStream.Write(body, 0, body.Length)
                                                                 exchange.Response.Close()
                                                             Next
                                                         End Sub)
                SessionState.MuteMode = 0
                For Each name In {"bell-one.wav", "bell-two.wav", "0"}
                    File.Delete(name)
                Next

                Media.MciPlayer.PlayFileDefault("http://127.0.0.1:" & port & "/sounds/bell-one.wav")
                Media.MciPlayer.PlayFileDefault("http://127.0.0.1:" & port & "/sounds/bell-two.wav")

                ' The second sound is fetched, not found under the first one's file name and played again.
                answering.Wait(2000)
                Assert.Equal({"/sounds/bell-one.wav", "/sounds/bell-two.wav"}, asked)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub DistrictOrderMenuOpensTheDialog()
        UiThread.Run(Sub()
            ' The dialog lists the screen's districts and closes at once when there are none; no
            ' code of this build fills that list, so the test does.
            _main.DBG_동List.RowCount = 2
            _main.DBG_동List.Rows(0).SetValues("가락동", "1")
            _main.DBG_동List.Rows(1).SetValues("나정동", "2")

            Raise(Ctl(Of ToolStripMenuItem)("변경ToolStripMenuItem"))

            Assert.Contains("frm_2_동순서_변경하기", _dialogs)
            Assert.Equal("나정동", Global.My.MyProject.Forms.frm_2_동순서_변경하기.DBG_동순서변.Rows(1).Cells(0).Value)
        End Sub)
    End Sub

    ''' <summary>
    ''' A bare MQTT 3.1.1 subscriber on the test broker (127.0.0.1:1883).
    ''' </summary>
    Private Class MqttSubscriber
        Implements IDisposable
        Private ReadOnly _client As New TcpClient("127.0.0.1", 1883)
        Private ReadOnly _s As NetworkStream

        Public Sub New(topic As String)
            _s = _client.GetStream()
            Dim id = Text.Encoding.UTF8.GetBytes("sub" & Guid.NewGuid().ToString("N").Substring(0, 8))
            Dim connect As New List(Of Byte)({0, 4, 77, 81, 84, 84, 4, 2, 0, 60, 0, CByte(id.Length)})
            connect.AddRange(id)
            Send(&H10, connect)
            Read()
            Dim t = Text.Encoding.UTF8.GetBytes(topic)
            Dim subscribe As New List(Of Byte)({0, 1, 0, CByte(t.Length)})
            subscribe.AddRange(t)
            subscribe.Add(0)
            Send(&H82, subscribe)
            Read()
        End Sub

        Private Sub Send(header As Byte, body As List(Of Byte))
            Dim packet As New List(Of Byte)({header, CByte(body.Count)})
            packet.AddRange(body)
            _s.Write(packet.ToArray(), 0, packet.Count)
        End Sub

        Private Function Read() As Byte()
            Dim header = _s.ReadByte()
            Dim length = 0, shift = 0, b As Integer
            Do
                b = _s.ReadByte()
                length += (b And 127) << shift
                shift += 7
            Loop While (b And 128) <> 0
            Dim body(length - 1) As Byte
            Dim got = 0
            Do While got < length
                got += _s.Read(body, got, length - got)
            Loop
            Return body
        End Function

        ''' <summary>Payload of the next PUBLISH on the topic.</summary>
        Public Function NextMessage(timeoutMs As Integer) As String
            _s.ReadTimeout = timeoutMs
            Dim body = Read()
            Dim topicLength = body(0) * 256 + body(1)
            Return Text.Encoding.UTF8.GetString(body, 2 + topicLength, body.Length - 2 - topicLength)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _client.Close()
        End Sub
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        UiThread.Run(Sub()
            _closer.Stop()
            SessionState.MuteMode = 0
        End Sub)
    End Sub
End Class
