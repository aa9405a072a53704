Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports DataAccess.Connections
Imports Monitoring

Namespace DataAccess
Partial Module SettingsLoader
Public Sub WriteErrorLog(ByVal caseText As String, ByVal formNo As String, ByVal masterNo As String, ByVal note As String, ByRef pkNo As Long, ByRef userName As String)
Dim sSQL As String
If Len(formNo) > 49 Then
    formNo = Mid(formNo, Len(formNo) - 48, 49)
End If
If Len(masterNo) > 49 Then
    masterNo = Mid(masterNo, Len(masterNo) - 48, 49)
End If

sSQL = SqlConnections.DbConnection1.GetSqlDateTime
SessionState.queryText = ""
SessionState.queryText = JazzyASP("WRITELOG")



SessionState.queryText = SessionState.queryText & JazzyASP("NAME") & Replace(userName, "'", "''") & JazzyASP("VALUES")
SessionState.queryText = SessionState.queryText & JazzyASP("START") & sSQL & JazzyASP("FINISH")
SessionState.queryText = SessionState.queryText & JazzyASP("NOTE") & Replace(note, "'", "''") & JazzyASP("CLOSENOTE")
SessionState.queryText = SessionState.queryText & JazzyASP("CASE") & Replace(caseText, "'", "''") & JazzyASP("CLOSECASE")
SessionState.queryText = SessionState.queryText & JazzyASP("FORMNO") & Replace(formNo, "'", "''") & JazzyASP("CLOSEFORMNO")
SessionState.queryText = SessionState.queryText & JazzyASP("MASTERNO") & Replace(masterNo, "'", "''") & JazzyASP("CLOSEMASTERNO")

SessionState.queryText = SessionState.queryText & JazzyASP("SYSTEMNO") & SessionState.systemNumber & JazzyASP("CLOSESYSTEMNO")
SessionState.queryText = SessionState.queryText & JazzyASP("PKNO") & CStr(pkNo) & JazzyASP("CLOSEPKNO")

If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
Else
    MsgBox(JazzyASP("NOADDNEWNODELINEHISTORY"), MsgBoxStyle.Critical)
End If
End Sub
Public Sub WriteErrorLogWithDetail(ByVal caseText As String, ByVal formNo As String, ByVal masterNo As String, ByVal note As String, ByRef pkNo As Long, ByRef userName As String, ByVal valueText As String)
Dim sSQL As String
If Len(formNo) > 400 Then
    formNo = Mid(formNo, 1, 400)
End If
If Len(masterNo) > 400 Then
    masterNo = Mid(masterNo, 1, 400)
End If

sSQL = SqlConnections.DbConnection1.GetSqlDateTime
valueText = valueText.Replace(JazzyASP("SPA"), JazzyASP("SPC"))

SessionState.queryText = ""
SessionState.queryText = JazzyASP("INSERTLINKPARAMETERS")


SessionState.queryText = SessionState.queryText & JazzyASP("NAME") & Replace(userName, "'", "''") & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("TIMESTAMP") & sSQL & JazzyASP("COMMA")

SessionState.queryText = SessionState.queryText & JazzyASP("NOTES") & Replace(note, "'", "''") & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("CASES") & Replace(caseText, "'", "''") & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("FORMNOS") & Replace(formNo, "'", "''") & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("MASTERNOS") & Replace(masterNo, "'", "''") & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("SYSTEMNOS") & SessionState.systemNumber & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("VALUES") & valueText & JazzyASP("COMMA")
SessionState.queryText = SessionState.queryText & JazzyASP("PKNOS") & CStr(pkNo) & JazzyASP("ENDCOMMA")

If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) <> -1 Then
Else
    MsgBox(JazzyASP("NOADDNEWLINKLINEHISTORY"), MsgBoxStyle.Critical)
End If
End Sub

Public Sub ConfigureDatabase()
SessionState.dbPort = 1433
SessionState.dbServer = JazzyASP("DEFAULTSERVER")

Dim userKey As Object = JazzyASP("DBUSER")
Dim passKey As Object = JazzyASP("DBPASS")
SessionState.dbLogin = Mid(userKey, 5, 4) & Mid(passKey, 1, 4)
SessionState.dbPort = 1433
SessionState.dbServer = ""
Dim serverHost As Object = JazzyASP("SERVER")
Dim serverSeparator As Object = JazzyASP("COMMA")
Dim serverPort As Object = JazzyASP("PORT")
SessionState.dbServer = serverHost & serverSeparator & serverPort

Dim databasePart As Object = JazzyASP("DATABASE")
Dim userPart As Object = JazzyASP("USER")
Dim passwordPart As Object = JazzyASP("PASSWORD")
Dim endPart As Object = JazzyASP("LOGINEND")
SessionState.dbLogin = databasePart & userPart & passwordPart & endPart
SessionState.dbLanguage = JazzyASP("LANGUAGE")
SessionState.dbOptions = JazzyASP("OPTIONS")

SqlConnections.DbConnection7.SetServer(SessionState.dbServer, SessionState.dbLogin, SessionState.dbLanguage, SessionState.dbOptions, SessionState.dbPort)
End Sub



End Module
End Namespace
