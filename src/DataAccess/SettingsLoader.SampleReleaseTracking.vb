Imports System.Data.SqlClient

Namespace DataAccess
Partial Module SettingsLoader

    Public Sub LoadRecord(ByVal irdno As String, ByVal sampno As String, ByRef reqno As Integer, ByRef reqv As Integer)

        Dim test As Boolean = False
        Dim db As SqlConnection
        Dim code As Integer
        Dim dr As SqlDataReader
        Dim sql As String, testCode As String
        Dim ts As String = DataAccess.Connections.SqlConnections.Database.GetSqlDateTime()

        dr = Nothing
        db = New SqlConnection

        On Error Resume Next

        Monitoring.SessionState.RecordFound = 0
        Monitoring.SessionState.StatusCode = 0
        Monitoring.SessionState.RetryCount = 0
        Monitoring.SessionState.RetryCount = 0
        Monitoring.SessionState.ErrorCode = 0
        Monitoring.SessionState.OptionCode = 0
        Monitoring.SessionState.TimeValue = 0
        Monitoring.SessionState.LastMessage = ""
        sql = ""

        sql = StringTable.StringTable.GetString(729534)
        sql = sql & StringTable.StringTable.GetString(729676)
        sql = sql & StringTable.StringTable.GetString(729718)
        sql = sql & StringTable.StringTable.GetString(729770)
        sql = sql & StringTable.StringTable.GetString(729844)
        sql = sql & StringTable.StringTable.GetString(729920)
        sql = sql & StringTable.StringTable.GetString(729940)
        sql = sql & StringTable.StringTable.GetString(729978) & Replace(sampno, "'", "''") & StringTable.StringTable.GetString(730014) & Replace(irdno, "'", "''") & StringTable.StringTable.GetString(730040)

        DataAccess.Connections.SqlConnections.Database.GetReader(db, sql, dr)

        test = dr.Read
        If test Then

            Monitoring.SessionState.LastMessage = StringTable.StringTable.GetString(730046)
            Monitoring.SessionState.Description = dr(StringTable.StringTable.GetString(730054))
            testCode = dr(StringTable.StringTable.GetString(730064))
            code = dr(StringTable.StringTable.GetString(730076))
            Monitoring.SessionState.ReferenceText = "" & dr(StringTable.StringTable.GetString(730086))
            Monitoring.SessionState.SourceText = "" & dr(StringTable.StringTable.GetString(730098))
            DeliveryConfig.ConnectionConfig.RetryCount = CInt(Val("" & dr(StringTable.StringTable.GetString(730110))))
            Monitoring.SessionState.TypeCode = CInt(Val(StringTable.StringTable.GetString(730128) & dr(StringTable.StringTable.GetString(730134))))
            Monitoring.SessionState.OwnerText = "" & dr(StringTable.StringTable.GetString(730146))
            Monitoring.SessionState.OptionCode = CInt(Val(StringTable.StringTable.GetString(730158) & dr(StringTable.StringTable.GetString(730164))))
            Monitoring.SessionState.TimeValue = CLng(Val(StringTable.StringTable.GetString(730172) & dr(StringTable.StringTable.GetString(730178))))
            Monitoring.SessionState.NumberText = CStr(Val(StringTable.StringTable.GetString(730190) & dr(StringTable.StringTable.GetString(730196))))
            Monitoring.SessionState.PriorityCode = CInt(Val(StringTable.StringTable.GetString(730212) & dr(StringTable.StringTable.GetString(730218))))

            If testCode = StringTable.StringTable.GetString(730230) Then
                Monitoring.SessionState.IsConfirmed = True
            Else
                Monitoring.SessionState.IsConfirmed = False
            End If

            reqno = CInt(Val(StringTable.StringTable.GetString(730238) & dr(StringTable.StringTable.GetString(730244))))
            reqv = CInt(Val(StringTable.StringTable.GetString(730264) & dr(StringTable.StringTable.GetString(730270))))
            Monitoring.SessionState.LinkedId = CLng(Val(StringTable.StringTable.GetString(730290) & dr(StringTable.StringTable.GetString(730296))))

        End If

        DataAccess.Connections.SqlConnections.Database.CloseReader(db, dr)

    End Sub
    Public Sub LoadLookupValue(ByVal irdno As String, ByVal sampno As String)


        Dim db As SqlConnection
        Dim dr As SqlDataReader

        dr = Nothing
        db = New SqlConnection

        Monitoring.SessionState.ReleaseNo = 0
        If irdno = "" Or sampno = "" Then
            Monitoring.SessionState.ReleaseNo = -1
            Exit Sub
        End If
        On Error Resume Next

        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(730306)
        Dim s As String
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(730356) & Replace(irdno, "'", "''") & StringTable.StringTable.GetString(730390) & Replace(sampno, "'", "''") & StringTable.StringTable.GetString(730420)

        DataAccess.Connections.SqlConnections.Database.GetReader(db, Monitoring.SessionState.queryText, dr)

        If dr IsNot Nothing AndAlso dr.Read Then

            s = Trim(Str("" & dr(StringTable.StringTable.GetString(730428))))
            Monitoring.SessionState.ReleaseNo = Val(s)
        Else
            Monitoring.SessionState.ReleaseNo = -1
        End If

        DataAccess.Connections.SqlConnections.Database.CloseReader(db, dr)

    End Sub
    Public Sub ReadStatus(ByRef coltime As Long, ByRef relno As Long, ByRef trackno As Integer, ByRef instrumentdate As Long, ByRef runno As Integer, ByRef antibody As String, ByVal irdno As String, ByVal sampno As String, ByVal usepreviouscal As Integer)

        Dim db As SqlConnection
        Dim dr As SqlDataReader

        Dim rv As Integer
        Dim sql As String
        Dim resrunno As Integer
        Dim resrelno As Long

        dr = Nothing
        db = New SqlConnection

        On Error Resume Next

        rv = 0
        sql = ""

        sql = StringTable.StringTable.GetString(730438)
        sql = sql & StringTable.StringTable.GetString(730554)
        sql = sql & StringTable.StringTable.GetString(730748)
        sql = sql & StringTable.StringTable.GetString(730884) & Replace(irdno, "'", "''") & StringTable.StringTable.GetString(730914) & Replace(sampno, "'", "''") & StringTable.StringTable.GetString(730950)
        sql = sql & StringTable.StringTable.GetString(730958)

        coltime = 0
        relno = 0
        trackno = 0
        instrumentdate = 0
        runno = 0

        resrunno = 0
        resrelno = 0


        DataAccess.Connections.SqlConnections.Database.GetReader(db, sql, dr)


        If dr.Read Then

            coltime = CLng(dr(StringTable.StringTable.GetString(731006)))
            relno = CLng(dr(StringTable.StringTable.GetString(731018)))
            trackno = CInt(dr(StringTable.StringTable.GetString(731030)))
            instrumentdate = CLng(dr(StringTable.StringTable.GetString(731046)))
            runno = CInt(dr(StringTable.StringTable.GetString(731056)))
            antibody = CStr(dr(StringTable.StringTable.GetString(731070)))
            resrunno = CInt(dr(StringTable.StringTable.GetString(731082)))
            resrelno = CLng(dr(StringTable.StringTable.GetString(731108)))

        End If

        If (usepreviouscal = 1 And resrunno And resrelno > 0) Then
            relno = resrelno
        End If

        DataAccess.Connections.SqlConnections.Database.CloseReader(db, dr)

    End Sub
    Public Sub UpdateRecord(ByVal releaseno As Long, ByVal irdno As String, ByVal serialNo As Long, ByVal sampno As String, ByVal morp As String, ByVal itemCode As String)

        irdno = Replace(irdno, "'", "''")
        Monitoring.SessionState.queryText = ""
        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(731134)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731186)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731276)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731302) & irdno & StringTable.StringTable.GetString(731308)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731318)

        If morp = StringTable.StringTable.GetString(731346) Then
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731352)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731364) & releaseno & StringTable.StringTable.GetString(731370)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731378) & releaseno & StringTable.StringTable.GetString(731452) & irdno & StringTable.StringTable.GetString(731534) & irdno & StringTable.StringTable.GetString(731634)
        Else
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731708)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731720) & releaseno & StringTable.StringTable.GetString(731726)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(731734) & releaseno & StringTable.StringTable.GetString(731808) & irdno & StringTable.StringTable.GetString(731890) & irdno & StringTable.StringTable.GetString(731990)
        End If

        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(732064) & Replace(itemCode, "'", "''") & StringTable.StringTable.GetString(732070)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(732080) & serialNo & StringTable.StringTable.GetString(732086)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(732094) & irdno & StringTable.StringTable.GetString(732100)
        Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(732108) & Replace(sampno, "'", "''") & StringTable.StringTable.GetString(732114)

        If DataAccess.Connections.SqlConnections.Database.ExecuteSQL(Monitoring.SessionState.queryText) <> -1 Then
        Else
            MsgBox(StringTable.StringTable.GetString(732122), MsgBoxStyle.Critical)
        End If

    End Sub
    Public Sub LoadLastValue(ByVal b12sampno As String, ByVal benno As String)

        Dim db As SqlConnection
        Dim trackno As Long = 0
        Dim dr As SqlDataReader

        dr = Nothing
        db = New SqlConnection

        Dim stringTN As String = ""
        stringTN = StringTable.StringTable.GetString(732172)
        stringTN = stringTN & StringTable.StringTable.GetString(732278) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(732312) & Replace(benno, "'", "''") & StringTable.StringTable.GetString(732340) & Replace(b12sampno, "'", "''") & StringTable.StringTable.GetString(732372)

        trackno = Long.Parse(StringTable.StringTable.GetString(732380) & DataAccess.Connections.SqlConnections.Database.GetOneValue(stringTN))
        If trackno <> 0 Then Monitoring.SessionState.LastTrackNo = trackno

    End Sub

End Module
End Namespace
