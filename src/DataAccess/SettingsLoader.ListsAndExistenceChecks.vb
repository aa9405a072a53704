' Fills combo boxes with names read from the database, runs existence checks that record their
' outcome as flags on SessionState, and loads per-session settings into SessionState. Each query
' method builds its SQL text from GetString fragments plus caller or session values with single
' quotes doubled, then opens a reader through Database.GetReader and closes it through
' Database.CloseReader with the same connection and reader pair. Callers read results from
' SessionState after the call rather than from return values, except for LoadSettings. Two string
' helpers filter input against an allowed character set, and one method publishes over MQTT when a
' client is connected.
Imports System.Data.SqlClient
Imports System.Text
Imports DataAccess.Connections.SqlConnections
Imports Monitoring
Imports StringTable.StringTable

Namespace DataAccess
Partial Module SettingsLoader
    Public Sub FillComboBoxFromQuery(ByRef h As ComboBox, ByVal insCode As String)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        Dim i As Integer = 0
        Dim str As String = ""

        ' The query starts from a base fragment; a WHERE-style filter is then added by role. For
        ' the matching role with an empty insCode, no filter is added, so every row is listed.
        str = GetString(720694)
        If SessionState.UserRole = GetString(720776) Then
            If insCode = "" Then
            Else
                str += GetString(720786) + Replace(insCode, "'", "''") + GetString(720818)
            End If
        Else
            ' For any other role, the rows are limited to the current session's Title.
            str += GetString(720826) + Replace(SessionState.Title, "'", "''") + GetString(720858)
        End If
        str = str + GetString(720866)

        ' The items are cleared before the query, so on an exception the box keeps only the names
        ' added before the failure; the error is swallowed.
        h.Items.Clear()
        Try
            Database.GetReader(cn, str, m)
            Do While m.Read
                ' Prefixing "" turns a DBNull column into an empty string, and blank or
                ' whitespace-only names are skipped.
                Dim Name As String = "" & m(GetString(720900))
                If Not Trim(Name) = "" Then
                    h.Items.Add(Name)
                End If
            Loop
            Database.CloseReader(cn, m)
        Catch ex As Exception
            Database.CloseReader(cn, m)
        End Try

    End Sub
    ''' <summary>
    ''' Either of two roles gets the list of names for the session's GroupCode; every other role
    ''' sees only its own Title as the single entry.
    ''' </summary>
    Public Sub FillComboBoxFromDatabase(ByRef h As ComboBox)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        h.Items.Clear()

        If SessionState.UserRole = GetString(720908) Or SessionState.UserRole = GetString(720918) Then
            Dim i As Integer = 0
            Dim str As String = ""

            str = GetString(720926)
            str = str + GetString(721050) + Replace(SessionState.GroupCode, "'", "''") + GetString(721078)
            str = str + GetString(721086)

            Try
                Database.GetReader(cn, str, m)
                Do While m.Read
                    Dim Name As String = "" & m(GetString(721124))
                    If Not Trim(Name) = "" Then
                        h.Items.Add(Name)
                    End If
                Loop
                Database.CloseReader(cn, m)
            Catch ex As Exception
                Database.CloseReader(cn, m)
            End Try
        Else
            h.Items.Add(SessionState.Title)
        End If
    End Sub
    ''' <summary>
    ''' Sets SessionState.RecordFound to whether the query chosen by distinct returns at least one
    ''' row. If distinct matches none of the three cases, no query runs and RecordFound stays False.
    ''' </summary>
    Public Sub CheckAccountExists(ByVal num As String, ByVal distinct As String)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        SessionState.RecordFound = False
        num = Replace(num, "'", "''")

        Dim s As String = ""
        Select Case distinct
            Case GetString(721136)
                s = ""
                s = GetString(721144)
                s = s & GetString(721226) & num & GetString(721252)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.RecordFound = True
                Else
                    SessionState.RecordFound = False
                End If

            Case GetString(721260)
                s = ""
                s = GetString(721270)
                ' The same escaped number is placed into two positions of this query.
                s = s & GetString(721358) & num & GetString(721390) & num & GetString(721418)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.RecordFound = True
                Else
                    SessionState.RecordFound = False
                End If

            Case GetString(721426)
                s = ""
                s = GetString(721436)
                s = s & GetString(721520) & num & GetString(721546)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.RecordFound = True
                Else
                    SessionState.RecordFound = False
                End If
        End Select
        ' The single CloseReader covers whichever branch ran; there is no Try, so a failing query
        ' raises to the caller with RecordFound already False.
        Database.CloseReader(cn, m)
    End Sub
    ''' <summary>
    ''' Unlike the other checks, distinct is a value placed in the query here, so it is escaped as
    ''' well as num.
    ''' </summary>
    Public Sub CheckLicenseExists(ByVal num As String, ByVal distinct As String)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        SessionState.RecordFound = False
        num = Replace(num, "'", "''")
        distinct = Replace(distinct, "'", "''")

        Dim s As String = ""
        s = GetString(721554)
        s = s & GetString(721636) & num & GetString(721662) & distinct & GetString(721696)
        Database.GetReader(cn, s, m)
        If m.Read Then
            SessionState.RecordFound = True
        Else
            SessionState.RecordFound = False
        End If
        Database.CloseReader(cn, m)
    End Sub
    ''' <summary>
    ''' Mirrors CheckAccountExists but writes to SessionState.PermissionFound; an unmatched distinct
    ''' leaves it False.
    ''' </summary>
    Public Sub CheckPermissionExists(ByVal num As String, ByVal distinct As String)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        SessionState.PermissionFound = False
        num = Replace(num, "'", "''")

        Dim s As String = ""
        Select Case distinct
            Case GetString(721706)
                s = ""
                s = GetString(721714)
                s = s & GetString(721796) & num & GetString(721822)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.PermissionFound = True
                Else
                    SessionState.PermissionFound = False
                End If

            Case GetString(721830)
                s = ""
                s = GetString(721840)
                s = s & GetString(721926) & num & GetString(721954)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.PermissionFound = True
                Else
                    SessionState.PermissionFound = False
                End If

            Case GetString(721962)
                s = ""
                s = GetString(721972)
                s = s & GetString(722056) & num & GetString(722082)
                Database.GetReader(cn, s, m)
                If m.Read Then
                    SessionState.PermissionFound = True
                Else
                    SessionState.PermissionFound = False
                End If

        End Select
        Database.CloseReader(cn, m)
    End Sub
    ''' <summary>
    ''' Returns its result through inc, which is reset to 0 first, so the caller sees 0 when no row
    ''' comes back or an error is skipped by On Error Resume Next.
    ''' </summary>
    Public Sub ReadLongFromQuery(ByRef inc As Long, ByVal icuid As String)
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection
        On Error Resume Next

        Dim i As Integer = 0
        Dim str As String = ""

        str = GetString(722090)
        str = str & GetString(722200) & Replace(icuid, "'", "''") & GetString(722230)

        str = str + GetString(722240)
        inc = 0
        Database.GetReader(cn, str, m)
        If m.Read Then
            inc = m(GetString(722310))
        End If
        Database.CloseReader(cn, m)
    End Sub
    ''' <summary>
    ''' Returns True only when the query for the session Title and stayid yields a row; with On
    ''' Error Resume Next, a failing column read is skipped and the remaining fields are still set
    ''' before True is returned.
    ''' </summary>
    Public Function LoadSettings(ByVal stayid As String) As Boolean
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        On Error Resume Next

        Dim str As String = ""
        str = GetString(722322)
        str = str + GetString(722442)
        str = str + GetString(722552)
        str = str + GetString(722628)
        str = str + GetString(722650)

        str = str & GetString(722712) & Replace(SessionState.Title, "'", "''") & GetString(722748) & Replace(stayid, "'", "''") & GetString(722774)

        Database.GetReader(cn, str, m)
        ' The Nothing check is needed because GetReader may have failed under Resume Next and left
        ' m unassigned.
        If m IsNot Nothing AndAlso m.Read Then
            SessionState.Description = "" & m(GetString(722782))
            Dim flagText As String = "" & m(GetString(722792))
            Dim sumDay As Integer = m(GetString(722804))
            SessionState.Rating = Val(m(GetString(722814)))
            SessionState.RemainingHours = Val(GetString(722826) & m(GetString(722832)))
            SessionState.RemainingMinutes = Val(GetString(722844) & m(GetString(722850)))
            SessionState.RemainingSeconds = Val(GetString(722866) & m(GetString(722872)))
            ' A Rating of 0, including an empty column that Val reads as 0, triggers a further
            ' statement for this Title.
            If SessionState.Rating = 0 Then
                str = GetString(722884) & Replace(SessionState.Title, "'", "''") & GetString(722974)
                If Database.ExecuteSQL(str) = -1 Then

                Else

                End If
            End If
            If flagText = GetString(722984) Then
                SessionState.IsFlagged = True
            Else
                SessionState.IsFlagged = False
            End If
            SessionState.SelectionId = m(GetString(722992))
            SessionState.UserId = m(GetString(723000))
            ' A sumDay of exactly 1 means a single-day session; any other value, such as 0 or 3,
            ' marks it multi-day.
            If sumDay = 1 Then
                SessionState.IsMultiDay = False
            Else
                SessionState.IsMultiDay = True
            End If
            LoadSettings = True
        Else
            Database.CloseReader(cn, m)
            Return False
        End If
        Database.CloseReader(cn, m)
    End Function
    ''' <summary>
    ''' IsHidden defaults to False and stays so when no row is found.
    ''' </summary>
    Public Sub LoadFlagSetting()
        Dim m As SqlDataReader = Nothing
        Dim cn As New SqlConnection

        On Error Resume Next
        SessionState.IsHidden = False
        Dim s As String = ""
        s = GetString(723012)
        s = s & GetString(723136) & Replace(SessionState.Title, "'", "''") & GetString(723170)
        Database.GetReader(cn, s, m)
        If m.Read Then
            ' Only a value of 1 keeps the item visible; for example "0" or an empty value (Val
            ' gives 0) sets IsHidden to True.
            Dim visibleValue As Integer = Val(m(GetString(723178)))
            If visibleValue = 1 Then
                SessionState.IsHidden = False
            Else
                SessionState.IsHidden = True
            End If
        End If

        Database.CloseReader(cn, m)
    End Sub
    ''' <summary>
    ''' Keeps only characters found in a fixed allowed set.
    ''' </summary>
    Public Function SanitizeInput(str As String) As String
        Return FilterAllowedCharacters(str, GetString(723190))
    End Function
    ''' <summary>
    ''' Walks str and keeps each character that occurs anywhere in match, in original order with
    ''' repeats kept; for example "a-b!a" with match "ab" gives "aba". An empty str gives "".
    ''' </summary>
    Public Function FilterAllowedCharacters(str As String, ByVal match As String) As String
        Dim regex As New StringBuilder()
        For Each ch In str
            Dim c As String = ch.ToString()
            If match.IndexOf(c) >= 0 Then
                regex.Append(c)
            End If
        Next
        Return regex.ToString()
    End Function
    ''' <summary>
    ''' Publishes only while the MQTT client reports a connection; otherwise nothing is sent or
    ''' queued.
    ''' </summary>
    Public Sub SaveRecordIfConnected()
        If MqttClientService.MqttSessionManager.IsClientConnected() Then

            ' The topic is built around the session's DeviceId, so each device publishes to its
            ' own topic.
            Dim topic As String = GetString(723214) & SessionState.DeviceId & GetString(723236)
            Dim payload As String = GetString(723248)
            MqttClientService.MqttSessionManager.PublishMessage(topic, payload)
        End If
    End Sub
End Module
End Namespace
