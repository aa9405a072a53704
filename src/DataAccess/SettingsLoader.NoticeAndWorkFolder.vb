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
    ''' The updater and the files the program opens by relative name sit in the program's folder, so
    ''' that folder becomes the working folder.
    ''' </summary>
    Private Sub PrepareWorkFolder()
        Environment.CurrentDirectory = My.Application.Info.DirectoryPath
    End Sub

    ''' <summary>
    ''' Announces a notice sent to all, stamped with its date, for this program's channel (AgencyId).
    ''' </summary>
    Public Sub QueueNoticeAlt(ByVal noticeDate As String)
        WaitAndWriteLog(noticeDate, SessionState.AgencyId)
    End Sub

End Module
End Namespace
