Imports System.Runtime.InteropServices
Imports System.Text


Namespace LANVOLOR
Public Class SerialMonitorSupport

    Public Structure COPYDATASTRUCT
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure
    Public Const WM_COPYDATA As Integer = &H4A
    Const MAX_PACKETS As Integer = 1024
    Dim moInternal As SerialMonitorSupportInternal = Nothing

    Private Shared mbBaeMinSupportUse As Boolean = False
    Private Shared mfrmBaeMinConnect As frmBaeMinConnect = Nothing
    Public Shared bForceInitFlag As Boolean = False
    Private moFileWatch As System.IO.FileSystemWatcher = Nothing
    Private msBaeMinIncomeReportPath As String = "C:\DeliverySystem\OrderReport"
    Private msLastBaemInComeReportFileName As String = ""
    Private mbWatcherLastFileChanged As Boolean = False
    Private mbWatherCheckingLock As Boolean = False
    Private mbWatcherReadFailed As Boolean = False


    Public Function SetDataWmcopydata(ByVal sWmcopydata As String) As Boolean
        If moInternal Is Nothing Then
            Return False
        End If

        moInternal.SetDataWmcopyData(sWmcopydata)
        Return (True)
    End Function

    Public Function GetDataXml() As String
        If moInternal Is Nothing Then
            Init()
        End If

        If moInternal Is Nothing Then
            Return ""
        End If

        Return moInternal.GetDataXml()
    End Function
    Private Function DownloadImage(ByVal url As String, ByVal fileName As String) As Boolean
        Try
            Process.Start("IExplore", url)
            DeleteUrlCacheEntryA(url)
        Catch
        End Try

        Try
            Const OPERATIONSUCCESS As UInteger = 0
            Dim ret As UInteger
            ret = URLDownloadToFileA(0, url, fileName, 0, 0)
            If ret = OPERATIONSUCCESS Then
                Return (True)
            Else
                Return (False)
            End If
        Catch
            Return (False)
        End Try

        Return (False)

    End Function

    <DllImport("urlmon", CharSet:=CharSet.Ansi)> _
    Private Shared Function URLDownloadToFileA( _
         ByVal pCaller As UInt32, _
         ByVal szURL As String, _
         ByVal szFileName As String, _
         ByVal dwReserved As UInt32, _
         ByVal lpfnCB As UInt32) _
         As UInt32
    End Function

    Private Declare Ansi Function DeleteUrlCacheEntryA Lib "Wininet.dll" ( _
      ByVal lpszUrlName As String) _
      As Long

    Private Function GetFileSizeByServer(ByVal sUrl As String) As Long

        Try
            Dim request As Net.WebRequest = Net.WebRequest.Create(sUrl)
            request.Method = "HEAD"
            Using response = request.GetResponse()
                Dim Size As Integer
                If Integer.TryParse(response.Headers.Get("Content-Length"), Size) = True Then Return (Size)
            End Using
        Catch ex As Exception
            Return (0)
        End Try
        Return (0)
    End Function
    Private Function DownLoadFile(ByVal sUrl As String, ByVal sDest As String, ByVal bForce As Boolean) As Boolean
        Dim destinationPath As String = sDest
        Dim stream As System.IO.Stream
        Dim fileStream As System.IO.FileStream
        Dim bytes() As Byte
        Dim numBytesToRead As Integer
        Dim numBytesRead As Integer
        Dim percent As Integer = 0
        Dim nBefore As Long = 0
        Dim nRemain As Long = 0
        Dim nPercent As Double = 0

        If bForce = False Then
            If System.IO.File.Exists(destinationPath) = True Then
                Return (True)
            End If

        End If

        nBefore = 0
        nRemain = 0

        nRemain = GetFileSizeByServer(sUrl)

        Try
            Dim wRemote As Net.HttpWebRequest
            Dim bySize As Long = 0
            Dim nOffset As Integer = 0
            Dim wResp As Net.HttpWebResponse

            wRemote = CType(Net.WebRequest.Create(sUrl), Net.HttpWebRequest)
            wRemote.UserAgent = "JalmeniaPOS"
            wRemote.Proxy = Nothing
            'Download file code goes here 
            wResp = CType(wRemote.GetResponse(), Net.HttpWebResponse)
            stream = wResp.GetResponseStream()

            bytes = New Byte(100000) {}
            numBytesToRead = bytes.Length
            numBytesRead = 0
            fileStream = New System.IO.FileStream(destinationPath, System.IO.FileMode.Create, System.IO.FileAccess.Write)

            Do While numBytesToRead > 0
                nBefore += Fix(Rnd() * 7)
                If nBefore > 100 Then nBefore = 0

                Dim n As Integer = stream.Read(bytes, numBytesRead, numBytesToRead)

                If n = 0 Then
                    Exit Do
                End If

                numBytesRead += n
                fileStream.Write(bytes, 0, numBytesRead)
                numBytesRead = 0

                bySize += n
            Loop
            stream.Close()
            fileStream.Close()
        Catch
            Try
                If fileStream Is Nothing = False Then fileStream.Close()
                If stream Is Nothing = False Then stream.Close()
            Catch
            End Try

            Return (DownloadImage(sUrl, sDest))
        End Try
        Return (True)
    End Function

    Public Sub ConfigBaeMinConnectUseFlag(ByVal bUseFlag As Boolean)
        mbBaeMinSupportUse = bUseFlag
    End Sub

    Public Shared Sub BaeMinUpdateSend(ByVal sBaeMinOrderNo As String, ByVal sBaeMinDeliveryStatus As String, ByVal sWorkerTel As String, ByVal sWorkerName As String, ByVal iDeliveryEstimatedMinutes As Integer)
        If mfrmBaeMinConnect Is Nothing = True Then Exit Sub
        sWorkerName = ""
        sWorkerTel = "무료"
        mfrmBaeMinConnect.SendUpdate(sBaeMinOrderNo, sBaeMinDeliveryStatus, sWorkerTel, sWorkerName, iDeliveryEstimatedMinutes)
    End Sub

    Public Shared Function BaeMinCheckConnected() As Boolean
        If mbBaeMinSupportUse = False Then
            Return (False)
        End If
        If mfrmBaeMinConnect Is Nothing = True Then Return (False)

        Return (mfrmBaeMinConnect.CheckConnected())

    End Function

    Public Shared Function BaeMinCheckCompleteRequest() As String
        If mfrmBaeMinConnect Is Nothing = True Then Return ("")
        Return (mfrmBaeMinConnect.GetCompleteRequestOrderId())
    End Function
    Private Function StringTokenByCountX(ByVal sData As String, ByVal sToken As String, ByVal nFromToken As Integer) As String
        Dim sTemp1 As String
        Dim sTemp2 As String
        Dim n As Integer
        Dim sResult As String

        sTemp1 = sData.Trim()

        For i As Integer = 1 To nFromToken
            n = sTemp1.IndexOf(sToken)
            If n >= 0 Then
                sResult = sTemp1.Substring(0, n).Trim()
                sTemp2 = sTemp1.Substring(n + 1).Trim()
                sTemp1 = sTemp2
            Else
                If i = nFromToken Then
                    sResult = sTemp1.Trim()
                Else
                    sResult = ""
                End If

                sTemp1 = ""

            End If

            If i = nFromToken Then
                Return (sResult)
            End If

        Next

        Return ("")

    End Function

    Public Function Init() As Boolean
        InitBaeminOnly()
        Return (InitSerialOnly())
    End Function

    Public Function InitSerialOnly() As Boolean
        InitFileWatcher()

        Return (InitMainThread())

    End Function

    Public Function Init(ByVal bForceInit As Boolean) As Boolean
        bForceInitFlag = bForceInit
        Return (Init())
    End Function
    Public Function InitSerialOnly(ByVal bForceInit As Boolean) As Boolean
        bForceInitFlag = bForceInit
        Return (InitSerialOnly())
    End Function

    Public Function InitBaeminOnly() As Boolean
        If mbBaeMinSupportUse = True Then
            If mfrmBaeMinConnect Is Nothing = True Then
                mfrmBaeMinConnect = New frmBaeMinConnect()
            End If

            mfrmBaeMinConnect.Start_()
        Else
            If mfrmBaeMinConnect Is Nothing = True Then
                Return (True)
            End If
            mfrmBaeMinConnect.Stop_()
            mfrmBaeMinConnect = Nothing
        End If
        Return (True)
    End Function

    Private Sub InitFileWatcher()
        ' The setting BAEMIN_REPORT_PATH puts the report folder elsewhere on this machine.
        If ("" & Environment.GetEnvironmentVariable("BAEMIN_REPORT_PATH")) <> "" Then
            msBaeMinIncomeReportPath = Environment.GetEnvironmentVariable("BAEMIN_REPORT_PATH")
        End If

        If System.IO.Directory.Exists(msBaeMinIncomeReportPath) = False Then
            Exit Sub
        End If

        If moFileWatch Is Nothing = False Then
            Exit Sub
        End If

        FileWatchSetCurrentIndex()

        moFileWatch = New System.IO.FileSystemWatcher
        moFileWatch.Path = msBaeMinIncomeReportPath
        moFileWatch.NotifyFilter = (IO.NotifyFilters.LastWrite Or _
             IO.NotifyFilters.FileName Or IO.NotifyFilters.Size)

        '새로운 파일 생성 혹은 변경 감지
        AddHandler moFileWatch.Changed, AddressOf OnChanged
        AddHandler moFileWatch.Created, AddressOf OnChanged

        '파일 명 변경 감지
        AddHandler moFileWatch.Renamed, AddressOf OnRenamed

        moFileWatch.EnableRaisingEvents = True
    End Sub

    Private Sub OnChanged(sender As Object, e As IO.FileSystemEventArgs)
        mbWatcherLastFileChanged = True

        If e.ChangeType = IO.WatcherChangeTypes.Changed Then
            FileWatchProceedNewFilesAdded()

        ElseIf e.ChangeType = IO.WatcherChangeTypes.Created Then
            System.Threading.Thread.Sleep(500)
            FileWatchProceedNewFilesAdded()

        ElseIf e.ChangeType = IO.WatcherChangeTypes.Deleted Then
        End If

        While mbWatcherLastFileChanged = True
            mbWatcherLastFileChanged = False
            FileWatchProceedNewFilesAdded()
            System.Windows.Forms.Application.DoEvents()
        End While


    End Sub

    Private Sub OnRenamed(sender As Object, e As IO.RenamedEventArgs)
        FileWatchProceedNewFilesAdded()
    End Sub

    Private Sub FileWatchReportFileReade(sFileName As String)

        Dim sContents As String

        Dim sTableNumb As String
        Dim sMenus As String
        Dim sName As String
        Dim sRequest As String
        Dim sRequestHeader As String
        Dim sMenuSummary As String
        Dim sBaeMinMenuSummary As String

        '        000-CED-1298,1,2015-03-17 13:29,2015-03-17,13:29,A,매뉴명[1],그룹[1],채널[1],가격[1],수량[1]
        '1 . 주문번호(배민 고유번호)	
        '2 . 가게번호	
        '3 . 주문시간(yyyy - MM - dd HH : mm)	
        '4 . 정산예정일(yyyy - MM - dd)	
        '5 . 정산예정시간(HH : mm)	
        '6 . 주문타입	
        '7 . 메뉴명	
        '8 . 그룹	
        '9 . 채널	
        '10 . 가격(숫자입니다.)	
        '11 . 수량(숫자입니다.

        If sFileName.CompareTo(msLastBaemInComeReportFileName) <= 0 Then
            Exit Sub
        End If

        Try
            sContents = System.IO.File.ReadAllText(msBaeMinIncomeReportPath + "\" + sFileName, Encoding.UTF8)
        Catch ex As Exception
            mbWatcherReadFailed = True
            Exit Sub
        End Try
        If sContents.Length < 10 Then
            Exit Sub
        End If

        sTableNumb = ""
        sMenus = ""
        sName = ""
        sRequestHeader = ""
        sBaeMinMenuSummary = ""
        sRequest = ""

        Try
            sTableNumb = StringTokenByCountX(sContents, ",", 3)
            sMenus = StringTokenByCountX(sContents, ",", 4)
            sMenus = sMenus + "," + StringTokenByCountX(sContents, ",", 5)
            sMenus = sMenus + "," + StringTokenByCountX(sContents, ",", 9)

            sMenus = sMenus.Replace("[1]", "").Trim()
            sName = StringTokenByCountX(sContents, ",", 7)

            sRequestHeader = StringTokenByCountX(sContents, ",", 6)

            sRequestHeader = sRequestHeader.ToUpper

            If sRequestHeader.IndexOf("OWNER") >= 0 Then
                sRequest = "가개오더"
            Else
                sRequest = "주문오더"
            End If

            If sRequestHeader.IndexOf("WRITE") >= 0 Then
                sBaeMinMenuSummary = "메뉴지정"
            Else
                sBaeMinMenuSummary = "메뉴지정없음"
            End If


            If sTableNumb.Equals("") = True And sMenus.Equals("") = True Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If sRequestHeader.Equals("") = True Then Exit Sub

        Try
            sMenuSummary = "[테이블:" + sTableNumb + "]" + _
                                       "[주문:" + sMenus + "]" + _
                                       "[성명:" + sName + "]" + _
                                       "[요청:" + sRequest + "]" + _
                                       "[타입:" + sBaeMinMenuSummary + "]"


            frm_E상점주문지도포함_POS.BaeminAddNewCall(sMenuSummary)

            msLastBaemInComeReportFileName = sFileName
        Catch ex As Exception
            mbWatcherReadFailed = True
        End Try


    End Sub

    Private Sub FileWatchProceedNewFilesAdded()
        Dim di As IO.DirectoryInfo
        Dim fi As IO.FileInfo


        If mbWatherCheckingLock = True Then
            mbWatcherLastFileChanged = True
            Exit Sub
        End If

        mbWatherCheckingLock = True

        System.Threading.Thread.Sleep(250)

        mbWatcherReadFailed = False
        di = New IO.DirectoryInfo(msBaeMinIncomeReportPath)
        ' In name order, as each report is compared with the last one read (Mono lists a folder unsorted).
        Dim files() As IO.FileInfo = di.GetFiles("Sales*.csv")
        Array.Sort(files, Function(x As IO.FileInfo, y As IO.FileInfo) x.Name.CompareTo(y.Name))
        For Each fi In files
            FileWatchReportFileReade(fi.Name)
            If mbWatcherReadFailed = True Then Exit For
        Next

        mbWatherCheckingLock = False
    End Sub

    Private Sub FileWatchSetCurrentIndex()
        Dim di As IO.DirectoryInfo
        Dim fi As IO.FileInfo
        Dim sFileName As String

        di = New IO.DirectoryInfo(msBaeMinIncomeReportPath)
        For Each fi In di.GetFiles("Sales*.csv")
            sFileName = fi.Name
            If sFileName.CompareTo(msLastBaemInComeReportFileName) > 0 Then
                msLastBaemInComeReportFileName = sFileName
            End If
        Next

    End Sub

    Public Function InitMainThread() As Boolean
        Dim bForceDownLoadFlag As Boolean

        '----------------------------------------------------------------------------
        If System.IO.File.Exists("C:\DB\dummy.txt") = False Then
            bForceDownLoadFlag = True
            DownLoadFile("http://jalmenia.net/dp/F01/FALearn.exe", "C:\DB\FALearn.exe", False)
        Else
            bForceDownLoadFlag = False

        End If
        If SerialMonitorSupportInternal.IsOsBelowWindows7() = True Then
            DownLoadFile("http://jalmenia.net/dp/F01/FALearn.exe", "C:\DB\fALearn.exe", bForceDownLoadFlag)
            GoTo DOWN_COMPLETE

        End If

        DownLoadFile("http://jalmenia.net/dp/F01/FALearn.exe", "C:\DB\fALearn.exe", bForceDownLoadFlag)

DOWN_COMPLETE:

        DownLoadFile("http://jalmenia.net/dp/F01/MSCOMCTL.OCX", "C:\Windows\syswow64\MSCOMCTL.OCX", bForceDownLoadFlag)
        DownLoadFile("http://jalmenia.net/dp/F01/MSCOMCTL.OCX", "C:\Windows\system32\MSCOMCTL.OCX", bForceDownLoadFlag)

        DownLoadFile("http://jalmenia.net/dp/F01/ScaleX.exe", "C:\DB\ScaleX.exe", False)

        '----------------------------------------------------------------------------

        If moInternal Is Nothing = True Then
            moInternal = New SerialMonitorSupportInternal()
        End If

        If moInternal Is Nothing = True Then Return (False)

        Return (moInternal.Init())
    End Function

    Public Function CheckStatusOnly() As Boolean


        If moInternal Is Nothing Then Return (False)

        If moInternal Is Nothing = True Then Return (False)

        Return (moInternal.CheckStatusOnly())

    End Function

    Public Function CheckStatus() As String

        If moInternal Is Nothing Then
            Init()
        End If

        If moInternal Is Nothing Then
            Return ("")
        End If

        Return (moInternal.CheckStatus())

    End Function

    Public Function CheckDataCount() As Integer
        If moInternal Is Nothing Then
            Init()
        End If

        If moInternal Is Nothing Then
            Return (0)
        End If

        Return (moInternal.CheckDataCount())
    End Function

    Public Sub CloseAll()
        If moInternal Is Nothing Then
            Init()
        End If

        If moInternal Is Nothing Then
            Exit Sub
        End If


        moInternal.CloseAll()

    End Sub


End Class
End Namespace
