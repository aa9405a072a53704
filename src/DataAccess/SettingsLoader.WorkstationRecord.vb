Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports Monitoring
Imports Accounting

Namespace DataAccess
Partial Module SettingsLoader
    Public Sub LoadSettingsRecord(ByRef Webnumber As String, ByRef PcGuid As String, ByRef PcName As String)
        Dim cTime As String = SqlConnections.Database.GetSqlDateTime()
        Dim MyReader As SqlDataReader = Nothing
        Dim MySqlClient As New SqlConnection
        Dim UserQuery As String
        Dim MyVal As Integer
        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        MyVal = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        Webnumber = ""
        SessionState.Revision = 0
        UserQuery = ""
        UserQuery = StringTable.StringTable.GetString(732386)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732514)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732606)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732724)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732786)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732862)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732936)
        UserQuery = UserQuery & StringTable.StringTable.GetString(732996)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733020)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733048)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733074)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733110)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733144)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733174)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733204)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733298)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733328)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733360)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733386)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733418)
        UserQuery = UserQuery & StringTable.StringTable.GetString(733480)
        Dim rtnUserTypeValue, authValue As Integer
        Dim btnText, user_Auth As String
        UserQuery = UserQuery & StringTable.StringTable.GetString(733550) & Replace(PcGuid, "'", "''") & StringTable.StringTable.GetString(733580) & Replace(PcName, "'", "''") & StringTable.StringTable.GetString(733606)
        On Error Resume Next
        SqlConnections.Database.GetReader(MySqlClient, UserQuery, MyReader)
        If MyReader IsNot Nothing AndAlso MyReader.Read = True Then
            SessionState.ErrorCode = 0
            SessionState.RetryCount = 0
            SessionState.RecordFound = 1
            SessionState.LastMessage = StringTable.StringTable.GetString(733612)
            SessionState.Title = CStr(MyReader(StringTable.StringTable.GetString(733622)))
            SessionState.Author = CStr(MyReader(StringTable.StringTable.GetString(733634)))
            SessionState.Category = CStr(MyReader(StringTable.StringTable.GetString(733648)))
            SessionState.Description = CStr(MyReader(StringTable.StringTable.GetString(733656)))
            SessionState.Duration = CLng(Val(MyReader(StringTable.StringTable.GetString(733666))))
            SessionState.Description = CStr(MyReader(StringTable.StringTable.GetString(733678)))
            SessionState.Width = CInt(MyReader(StringTable.StringTable.GetString(733688)))
            SessionState.Height = CInt(MyReader(StringTable.StringTable.GetString(733706)))
            SessionState.Rating = CInt(Val(MyReader(StringTable.StringTable.GetString(733724))))
            SessionState.Link = CStr(MyReader(StringTable.StringTable.GetString(733736)))
            SessionState.AgencyId = CLng(Val(MyReader(StringTable.StringTable.GetString(733748))))
            MyVal = CInt(Val(MyReader(StringTable.StringTable.GetString(733758))))
            SessionState.Revision = CInt(Val(MyReader(StringTable.StringTable.GetString(733770))))
            SessionState.Priority = CInt(Val(MyReader(StringTable.StringTable.GetString(733788))))
            SessionState.Weight = CInt(Val(MyReader(StringTable.StringTable.GetString(733800))))
            SessionState.Level = CInt(Val(MyReader(StringTable.StringTable.GetString(733818))))
            SessionState.Notes = CStr(MyReader(StringTable.StringTable.GetString(733834)))
            If MyVal > 0 Then
                SessionState.IsActive = True
            Else
                SessionState.IsActive = False
            End If
            rtnUserTypeValue = CInt(Val(MyReader(StringTable.StringTable.GetString(733844))))
            If rtnUserTypeValue > 0 Then
                SessionState.IsHidden = False
            Else
                SessionState.IsHidden = True
            End If
            SessionState.Position2 = CInt(Val(MyReader(StringTable.StringTable.GetString(733856))))
            SessionState.Code = CStr(MyReader(StringTable.StringTable.GetString(733874)))
            SessionState.Label2 = CStr(MyReader(StringTable.StringTable.GetString(733896)))
            btnText = ""
            btnText = CStr(MyReader(StringTable.StringTable.GetString(733906)))
            If btnText = StringTable.StringTable.GetString(733918) Then
                SessionState.IsModeMatch = True
            Else
                SessionState.IsModeMatch = False
            End If

            user_Auth = ""
            btnText = CStr(MyReader(StringTable.StringTable.GetString(733924)))
            If btnText = StringTable.StringTable.GetString(733936) Then
                SessionState.IsKindMatch = True
            Else
                SessionState.IsKindMatch = False
            End If

            SessionState.Address = CStr(MyReader(StringTable.StringTable.GetString(733942)))
            SessionState.Email = CStr(MyReader(StringTable.StringTable.GetString(733952)))
            SessionState.Phone = CStr(MyReader(StringTable.StringTable.GetString(733962)))
            SessionState.Count2 = CInt(MyReader(StringTable.StringTable.GetString(733974)))
            PayCalculator.Total = CInt(MyReader(StringTable.StringTable.GetString(733990)))
            authValue = CInt(MyReader(StringTable.StringTable.GetString(734006)))
            If authValue = 1 Then
                SessionState.IsEnabled = True
            Else
                SessionState.IsEnabled = False
            End If
            SessionState.Offset = CInt(Val(StringTable.StringTable.GetString(734024) & MyReader(StringTable.StringTable.GetString(734030))))
            SessionState.Limit = CInt(Val(StringTable.StringTable.GetString(734054) & MyReader(StringTable.StringTable.GetString(734060))))
            Webnumber = PcName
            SessionState.SortOrder = CInt(Val(MyReader(StringTable.StringTable.GetString(734082))))
            SessionState.Name = CStr(MyReader(StringTable.StringTable.GetString(734098)))
            SessionState.Path2 = CStr(MyReader(StringTable.StringTable.GetString(734116)))
            SessionState.Index = CInt(Val(StringTable.StringTable.GetString(734134) & MyReader(StringTable.StringTable.GetString(734140))))
            SessionState.Comment = CStr(MyReader(StringTable.StringTable.GetString(734168)))
        End If
        SqlConnections.Database.CloseReader(MySqlClient, MyReader)
    End Sub

End Module
End Namespace
