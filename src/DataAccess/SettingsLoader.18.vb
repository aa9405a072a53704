Imports Monitoring

Namespace DataAccess
Partial Module SettingsLoader

    ''' <summary>
    ''' 1 shows the remaining time in the slip list instead of the elapsed one.
    ''' </summary>
    Public ShowRemainingTime As Integer = 0

    ''' <summary>
    ''' Hidden-string call form of this module. The texts are not in the tree, so every key answers
    ''' an empty string, like StringTable.
    ''' </summary>
    Private Function JazzyASP(ByVal key As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' The auto-upgrade screen, its default instance.
    ''' </summary>
    Private ReadOnly Property frmAutoUpgrade As LANVOLOR.frmAutoUpgrade
        Get
            Return My.Forms.frmAutoUpgrade
        End Get
    End Property

    ''' <summary>
    ''' Reads the logged-in store's settings row again after a login or a change of server:
    ''' LoadSettings.
    ''' </summary>
    Public Sub RunAll()
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Reads the settings file of the program's options: LoadConfiguration.
    ''' </summary>
    Public Sub 환경설정_변수_읽어오기_2020()
        LoadConfiguration()
    End Sub

    ''' <summary>
    ''' Takes the logged-in customer's code from Category: GetNotAllocatedCustomer.
    ''' </summary>
    Public Sub 고객정보불러오기()
        GetNotAllocatedCustomer()
    End Sub

    ''' <summary>
    ''' The updater and the files the program opens by relative name sit in the program's folder, so
    ''' that folder becomes the working folder.
    ''' </summary>
    Private Sub PrepareWorkFolder()
        Environment.CurrentDirectory = My.Application.Info.DirectoryPath
    End Sub

    ''' <summary>
    ''' Announces the notice of one store (date, store id) over MQTT: WaitAndWriteLog.
    ''' </summary>
    Public Sub QueueRecordNotice(ByVal recordDate As String, ByVal recordId As Long)
        WaitAndWriteLog(recordDate, recordId)
    End Sub

    Public Sub QueueRecordAlert(ByVal recordDate As String, ByVal recordId As Long)
        WaitAndWriteLog(recordDate, recordId)
    End Sub

    Public Sub NotifyRecordId(ByVal recordDate As String, ByVal recordId As Long)
        WaitAndWriteLog(recordDate, recordId)
    End Sub

    ''' <summary>
    ''' Announces a notice sent to all, stamped with its date, for this program's channel (Size2).
    ''' </summary>
    Public Sub QueueNoticeAlt(ByVal noticeDate As String)
        WaitAndWriteLog(noticeDate, SessionState.Size2)
    End Sub

    ''' <summary>
    ''' Announces the rows written at the given server time for this program's channel (Size2).
    ''' </summary>
    Public Sub ExportRowsByQuery(ByVal requestTime As String)
        WaitAndWriteLog(requestTime, SessionState.Size2)
    End Sub

End Module
End Namespace
