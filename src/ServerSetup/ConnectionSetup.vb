' Fills the shared session state with connection settings and passes them to a database connection
' object: ConfigureConnection sets port and option strings, chooses the server directly or via
' ApplyDefaultHost, then calls SetServer.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.Text
Imports Microsoft.Win32
Imports System.IO

Namespace ServerSetup
Module ConnectionSetup
    Public Sub ApplyDefaultHost()
        Dim linkType As String = Monitoring.SessionState.LinkType
        If (linkType = StringTable.StringTable.GetString(671214) _
            OrElse
            linkType = StringTable.StringTable.GetString(671224) _
            ) Then
            Monitoring.SessionState.ServerName = StringTable.StringTable.GetString(671236)
            Monitoring.SessionState.UserName = StringTable.StringTable.GetString(671258)
        End If
        ' Runs whether or not the branch above matched, so LoginName takes whatever UserName the
        ' session already held when neither link type applies.
        Monitoring.SessionState.LoginName = Monitoring.SessionState.UserName
    End Sub
    Public Sub ConfigureConnection()
        Monitoring.SessionState.Port = 1433
        Monitoring.SessionState.ConnectionOptions = ""
        ' The blank assignment just before is overwritten here at once, so only this three-part
        ' concatenation remains.
        Monitoring.SessionState.ConnectionOptions = StringTable.StringTable.GetString(671292) & StringTable.StringTable.GetString(671300) & StringTable.StringTable.GetString(671308)
        '-------------------------------------------------------------------------------------------
        Monitoring.SessionState.ConnectionString = StringTable.StringTable.GetString(671318) & StringTable.StringTable.GetString(671330) & StringTable.StringTable.GetString(671346) & StringTable.StringTable.GetString(671360)
        '-----------------------------------------------------------
        If Monitoring.SessionState.UserName = StringTable.StringTable.GetString(671370) Then
            Monitoring.SessionState.ServerName = StringTable.StringTable.GetString(671392)
        Else
            ApplyDefaultHost()
        End If
        If System.IO.File.Exists(StringTable.StringTable.GetString(671414)) Then
            ' Port becomes 5606 only when the file exists; otherwise the 1433 set at the start
            ' stays.
            Monitoring.SessionState.Port = 5606
        End If
        ' SetServer runs last so it receives the final server, user and port chosen above.
        DataAccess.Connections.SqlConnections.DbConnection1.SetServer(Monitoring.SessionState.ConnectionOptions, Monitoring.SessionState.ConnectionString, Monitoring.SessionState.ServerName, Monitoring.SessionState.UserName, Monitoring.SessionState.Port)
    End Sub
End Module
End Namespace
