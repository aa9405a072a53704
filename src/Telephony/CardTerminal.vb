Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace Telephony
''' <summary>
''' The store's card/phone terminal (KT internet phone) as the order screen drives it: its login
''' settings, a TCP link to the terminal, and the messages sent to it (store details, caller number
''' change, delivery complete). Messages are one line of UTF-8 text, fields separated by "|"; the
''' terminal answers each with one line that starts with "OK" when it took it. The qualified
''' callers name it Telephony.CardTerminal; the bare callers reach it through the project's import
''' of Telephony.
''' </summary>
Module CardTerminal

    Private Const 대기ms As Integer = 3000

    Private _client As TcpClient
    Private _host As String = ""
    Private _port As Integer
    ''' <summary>
    ''' Kind of the message being prepared: STORE, CALLER or DONE.
    ''' </summary>
    Private _command As String = ""
    ''' <summary>
    ''' The message built by IssueBarcodeData and not yet sent.
    ''' </summary>
    Private _issued As String = ""
    Private _loginId As String = ""
    Private _loggedIn As Boolean

#Region "설정"

    Private ReadOnly Property 설정파일 As String
        Get
            Return Path.Combine(My.Application.Info.DirectoryPath, "CardTerminal.ini")
        End Get
    End Property

    Private Function 설정읽기() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        If File.Exists(설정파일) Then
            For Each line As String In File.ReadAllLines(설정파일, Encoding.UTF8)
                Dim i As Integer = line.IndexOf("="c)
                If i >= 0 Then values(line.Substring(0, i)) = line.Substring(i + 1)
            Next
        End If
        Return values
    End Function

    ''' <summary>
    ''' A saved terminal setting (login ID, password, PC number), or "" when it was never saved.
    ''' </summary>
    Public Function ReadSetting(ByVal key As String) As String
        Dim values As Dictionary(Of String, String) = 설정읽기()
        If values.ContainsKey("" & key) Then Return values("" & key)
        Return ""
    End Function

    ''' <summary>
    ''' Saves a terminal setting in CardTerminal.ini in the program folder.
    ''' </summary>
    Public Sub SaveSetting(ByVal key As String, ByVal value As String)
        Dim values As Dictionary(Of String, String) = 설정읽기()
        values("" & key) = ("" & value).Replace(vbCr, "").Replace(vbLf, "")
        Dim lines As New List(Of String)
        For Each pair As KeyValuePair(Of String, String) In values
            lines.Add(pair.Key & "=" & pair.Value)
        Next
        File.WriteAllLines(설정파일, lines.ToArray, Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Hidden-string call form (the coded text was taken out of the code): answers "" like
    ''' StringTable.
    ''' </summary>
    Public Function 문자코드_해석하기(ByVal code As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Hidden-string call form (the coded text was taken out of the code): answers "" like
    ''' StringTable.
    ''' </summary>
    Public Function 텍스트암호화(ByVal text As String) As String
        Return ""
    End Function

#End Region

#Region "연결"

    ''' <summary>
    ''' Starts from a clean state: no link, no message, not logged in.
    ''' </summary>
    Public Sub Initialize()
        Disconnect()
        ResetState()
        ResetSession()
    End Sub

    ''' <summary>
    ''' Drops the message being prepared.
    ''' </summary>
    Public Sub ResetState()
        _command = ""
        _issued = ""
    End Sub

    ''' <summary>
    ''' Forgets the login, so the next Login starts a new session.
    ''' </summary>
    Public Sub ResetSession()
        _loginId = ""
        _loggedIn = False
    End Sub

    ''' <summary>
    ''' Opens the TCP link to the terminal; False when it does not answer within three seconds.
    ''' </summary>
    Public Function Connect(ByVal host As String, ByVal port As Integer) As Boolean
        Disconnect()
        _host = "" & host
        _port = port
        If _host.Trim = "" Then _host = "127.0.0.1"
        Dim client As New TcpClient
        Try
            Dim ar As IAsyncResult = client.BeginConnect(_host, _port, Nothing, Nothing)
            If Not ar.AsyncWaitHandle.WaitOne(대기ms) Then
                client.Close()
                Return False
            End If
            client.EndConnect(ar)
            client.ReceiveTimeout = 대기ms
            client.SendTimeout = 대기ms
            _client = client
            Return True
        Catch ex As Exception
            client.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the link to the terminal.
    ''' </summary>
    Public Sub Disconnect()
        If _client IsNot Nothing Then
            Try
                _client.Close()
            Catch ex As Exception
            End Try
        End If
        _client = Nothing
    End Sub

    ''' <summary>
    ''' Sends one line and reads the answer; True when it starts with "OK". The link is opened
    ''' again to the last terminal when it is closed.
    ''' </summary>
    Private Function 한줄보내기(ByVal line As String) As Boolean
        If _client Is Nothing OrElse Not _client.Connected Then
            If _port = 0 OrElse Not Connect(_host, _port) Then Return False
        End If
        Try
            Dim stream As NetworkStream = _client.GetStream()
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(line & vbCrLf)
            stream.Write(bytes, 0, bytes.Length)
            Dim reader As New StreamReader(stream, Encoding.UTF8)
            Dim answer As String = reader.ReadLine()
            Return answer IsNot Nothing AndAlso answer.StartsWith("OK")
        Catch ex As Exception
            Disconnect()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Logs in to the terminal's phone service with the account ID and key.
    ''' </summary>
    Public Sub Login(ByVal accountId As String, ByVal accountKey As String)
        _loginId = "" & accountId
        _loggedIn = 한줄보내기("LOGIN|" & _loginId & "|" & accountKey)
    End Sub

#End Region

#Region "전송"

    ''' <summary>
    ''' Clears what was printed for the POS barcode and starts a new store-details message.
    ''' </summary>
    Public Sub 포스바코드인쇄내용삭제()
        _issued = ""
        _command = "STORE"
    End Sub

    ''' <summary>
    ''' Starts a caller-number change message.
    ''' </summary>
    Public Sub 발신번호수정()
        _issued = ""
        _command = "CALLER"
    End Sub

    ''' <summary>
    ''' Starts a delivery-complete message.
    ''' </summary>
    Public Sub 배달완료()
        _issued = ""
        _command = "DONE"
    End Sub

    ''' <summary>
    ''' Builds the message for the kind started last, stamped with the time it was issued.
    ''' </summary>
    Public Sub IssueBarcodeData()
        If _command = "" Then _command = "STORE"
        _issued = _command & "|" & Format(Now, "yyyyMMddHHmmss")
    End Sub

    ''' <summary>
    ''' Sends the issued message with the store's connection number and service number. True when
    ''' the terminal took it; the message is then cleared.
    ''' </summary>
    Public Function sendData(ByVal connectionNumber As String, ByVal serviceNumber As String) As Boolean
        If _issued = "" Then Return False
        If Not 한줄보내기(_issued & "|" & connectionNumber & "|" & serviceNumber) Then Return False
        ResetState()
        Return True
    End Function

    ''' <summary>
    ''' Called when the phone link is switched off: a message still unsent is dropped, the login
    ''' is forgotten and the link closed.
    ''' </summary>
    Public Sub 주문정보_DB저장_확인후_초기화하기()
        ResetState()
        ResetSession()
        Disconnect()
    End Sub

#End Region

End Module
End Namespace
