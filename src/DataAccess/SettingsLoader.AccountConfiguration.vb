Imports System
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Math
Imports Microsoft.Office.Interop

Namespace DataAccess
Partial Module SettingsLoader

    Public Sub SaveRecord(ByVal recordKey As String, ByVal recordName As String, ByVal recordValue As String, ByRef message As String)
        Dim queryBuilder As New System.Text.StringBuilder()
        queryBuilder.Append(StringTable.StringTable.GetString(736830))
        queryBuilder.Append(StringTable.StringTable.GetString(736880))
        queryBuilder.Append(StringTable.StringTable.GetString(736960))
        queryBuilder.Append(StringTable.StringTable.GetString(736986))
        queryBuilder.Append(StringTable.StringTable.GetString(737018) + Replace(recordKey, "'", "''") + StringTable.StringTable.GetString(737024))
        queryBuilder.Append(StringTable.StringTable.GetString(737032) + Replace(recordKey, "'", "''") + StringTable.StringTable.GetString(737038))
        queryBuilder.Append(StringTable.StringTable.GetString(737046) + Replace(recordName, "'", "''") + StringTable.StringTable.GetString(737052))
        queryBuilder.Append(StringTable.StringTable.GetString(737060))
        queryBuilder.Append(StringTable.StringTable.GetString(737072))
        queryBuilder.Append(StringTable.StringTable.GetString(737088))
        queryBuilder.Append(StringTable.StringTable.GetString(737100) + Replace(recordValue, "'", "''") + StringTable.StringTable.GetString(737106))
        queryBuilder.Append(StringTable.StringTable.GetString(737112))
        If DataAccess.Connections.SqlConnections.Database.ExecuteSQL(queryBuilder.ToString()) = -1 Then Exit Sub
    End Sub

    Public Sub LoadConfiguration(ByVal accountKey As String, ByVal areaKey As String, ByRef displayName As String, ByRef accountName As String, ByRef firstLimit As Integer, ByRef secondLimit As Integer)
        Dim connection As SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        Dim stateFlag As Integer
        On Error Resume Next

        Monitoring.SessionState.RecordFound = 0
        Monitoring.SessionState.StatusCode = 0
        Monitoring.SessionState.RetryCount = 0
        Monitoring.SessionState.RetryCount = 0
        Monitoring.SessionState.ErrorCode = 0
        Monitoring.SessionState.GroupId = 0
        Monitoring.SessionState.AccountNumber = 0
        Monitoring.SessionState.LastMessage = ""

        Dim query As String = ""

        query = StringTable.StringTable.GetString(737118)
        query = query & StringTable.StringTable.GetString(737210)
        query = query & StringTable.StringTable.GetString(737310)
        query = query & StringTable.StringTable.GetString(737360)
        query = query & StringTable.StringTable.GetString(737422)
        query = query & StringTable.StringTable.GetString(737496)
        query = query & StringTable.StringTable.GetString(737572)
        query = query & StringTable.StringTable.GetString(737640)
        query = query & StringTable.StringTable.GetString(737674)
        query = query & StringTable.StringTable.GetString(737708)

        Dim filter As String = Monitoring.SessionState.Title + StringTable.StringTable.GetString(737754) + Replace(accountKey, "'", "''") + StringTable.StringTable.GetString(737790) + Replace(areaKey, "'", "''") + StringTable.StringTable.GetString(737818)
        query = query + filter

        DataAccess.Connections.SqlConnections.Database.GetReader(connection, query, reader)
        If reader IsNot Nothing AndAlso reader.Read Then

            Monitoring.SessionState.UserLevel = Val(StringTable.StringTable.GetString(737824) & reader.Item(StringTable.StringTable.GetString(737830)))
            Monitoring.SessionState.AccountName = "" & reader.Item(StringTable.StringTable.GetString(737840))
            Monitoring.SessionState.DisplayName = "" & reader.Item(StringTable.StringTable.GetString(737852))
            displayName = Monitoring.SessionState.DisplayName
            accountName = Monitoring.SessionState.AccountName

            Monitoring.SessionState.UserLevel = Val(StringTable.StringTable.GetString(737864) & reader.Item(StringTable.StringTable.GetString(737870)))
            Monitoring.SessionState.Department = "" & reader.Item(StringTable.StringTable.GetString(737882))
            Monitoring.SessionState.GroupId = Val(StringTable.StringTable.GetString(737894) & reader.Item(StringTable.StringTable.GetString(737900)))
            Monitoring.SessionState.AccountNumber = Val(StringTable.StringTable.GetString(737908) & reader.Item(StringTable.StringTable.GetString(737914)))
            Monitoring.SessionState.CampaignId = "" & Val(StringTable.StringTable.GetString(737926) & reader.Item(StringTable.StringTable.GetString(737932)))
            Monitoring.SessionState.Location = "" & reader.Item(StringTable.StringTable.GetString(737948))

            Monitoring.SessionState.ShiftId = Val(StringTable.StringTable.GetString(737956) & reader.Item(StringTable.StringTable.GetString(737962)))
            Monitoring.SessionState.TeamId = Val(StringTable.StringTable.GetString(737974) & reader.Item(StringTable.StringTable.GetString(737980)))
            Accounting.PayCalculator.Total = Val(StringTable.StringTable.GetString(737996) & reader.Item(StringTable.StringTable.GetString(738002)))

            firstLimit = Val(StringTable.StringTable.GetString(738018) & reader.Item(StringTable.StringTable.GetString(738024)))
            secondLimit = Val(StringTable.StringTable.GetString(738044) & reader.Item(StringTable.StringTable.GetString(738050)))

            Monitoring.SessionState.Description = reader.Item(StringTable.StringTable.GetString(738070))

            Dim roleText As String = reader.Item(StringTable.StringTable.GetString(738080))
            stateFlag = reader.Item(StringTable.StringTable.GetString(738092))


            DeliveryConfig.ConnectionConfig.RetryCount = Val("" & reader.Item(StringTable.StringTable.GetString(738102)))

            If roleText = StringTable.StringTable.GetString(738120) Then
                Monitoring.SessionState.IsSupervisor = True
            Else
                Monitoring.SessionState.IsSupervisor = False
            End If

            If stateFlag = 1 Then
                Monitoring.SessionState.CanEdit = False
            Else
                Monitoring.SessionState.CanEdit = True
            End If

        End If
        DataAccess.Connections.SqlConnections.Database.CloseReader(connection, reader)

    End Sub


    Public Sub ParseItemList(ByVal itemText As String, ByRef total As Long, ByRef summary As String)
        Dim itemNames(100) As String
        Dim itemCodes(100) As Integer
        Dim itemAmounts(100) As Integer
        Dim itemExtras(100) As Integer
        Dim summaryText As String = ""

        Dim itemCount As Integer = 0
        Dim amountSum As Long = 0
        summaryText = ""
        total = 0

        itemCount = 0
        amountSum = 0

        Dim entries() As String

        If itemText.IndexOf(StringTable.StringTable.GetString(738128)) < 0 Then Exit Sub


        For index As Integer = 0 To 100
            itemNames(index) = ""
            itemCodes(index) = 0
            itemAmounts(index) = 0
        Next


        entries = Split(itemText, StringTable.StringTable.GetString(738136), -1, CompareMethod.Binary)

        Dim position As Integer = 0

        For entryIndex As Integer = 1 To entries.Length
            If entries(entryIndex - 1).Trim.Equals("") = False Then

                Dim parts() As String
                parts = Split(entries(entryIndex - 1), StringTable.StringTable.GetString(738144), -1, CompareMethod.Binary)
                If parts.Length < 3 Then Continue For

                Dim firstPart As String = ""
                Dim secondPart As String = ""
                Dim thirdPart As String = ""

                Try
                    itemNames(position) = parts(0)
                    itemCodes(position) = Val(parts(1))
                    itemAmounts(position) = Val(parts(2))
                    amountSum = amountSum + Val(parts(2))

                    position = position + 1
                Catch ex As Exception

                End Try


                If summaryText <> "" Then summaryText = summaryText + StringTable.StringTable.GetString(738152)

                summaryText = summaryText & parts(0) & StringTable.StringTable.GetString(738158) & parts(1) & StringTable.StringTable.GetString(738164)
                total = total + Val(parts(2))

            End If

        Next

        summary = summaryText

        itemCount = position

    End Sub

    Public Sub RefreshComObject(ByRef comObject As Object)

        Dim target As Object
        Dim itemCount As Integer
        target = comObject
        itemCount = CInt(CallByName(target, StringTable.StringTable.GetString(738170), CallType.Get, StringTable.StringTable.GetString(738188)))

        If itemCount = 0 Then
            comObject = CallByName(CallByName(comObject, StringTable.StringTable.GetString(738200), CallType.Get, StringTable.StringTable.GetString(738218), ""), StringTable.StringTable.GetString(738230), CallType.Get)
        End If
    End Sub


    Public Sub CheckGridEntry(ByVal grid As System.Windows.Forms.DataGridView, ByVal gridName As String, ByVal Title As Boolean)

        Dim Con As SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim entryCount As Integer = 0

        Dim query As String = StringTable.StringTable.GetString(738242)

        query = query & StringTable.StringTable.GetString(738362) & Monitoring.SessionState.Title & StringTable.StringTable.GetString(738396)

        entryCount = Long.Parse(StringTable.StringTable.GetString(738406) & DataAccess.Connections.SqlConnections.Database.GetOneValue(query))
        If entryCount = 1 Then
            Exit Sub
        End If

        ApplicationExit.ValueConverter.FillGrid(grid, gridName, Title)

    End Sub

    Public Sub FormatPhoneNumber(ByRef code As String)
        code = Trim(Replace(code, StringTable.StringTable.GetString(738412), ""))
        code = Trim(Replace(code, StringTable.StringTable.GetString(738418), ""))
        Select Case Len(code)
            Case 9
                code = Mid(code, 1, 2) & StringTable.StringTable.GetString(738424) & Mid(code, 3, 3) & StringTable.StringTable.GetString(738430) & Mid(code, 6, 4)
            Case 10
                If Mid(code, 1, 2) = StringTable.StringTable.GetString(738436) Then
                    code = Mid(code, 1, 2) & StringTable.StringTable.GetString(738444) & Mid(code, 3, 4) & StringTable.StringTable.GetString(738450) & Mid(code, 7, 4)
                Else
                    code = Mid(code, 1, 3) & StringTable.StringTable.GetString(738456) & Mid(code, 4, 3) & StringTable.StringTable.GetString(738462) & Mid(code, 7, 4)
                End If
            Case 13
            Case 11
                code = Mid(code, 1, 3) & StringTable.StringTable.GetString(738468) & Mid(code, 4, 4) & StringTable.StringTable.GetString(738474) & Mid(code, 8, 4)
            Case Else
        End Select
    End Sub

    Public Sub ReadJoinedValues(ByRef itemId As Integer, ByRef joinedText As String, ByVal Well As String, ByVal filterValue As String, ByVal recordId As Long)

        Dim Con As SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim query As String = ""

        query = StringTable.StringTable.GetString(738480)
        query = query & StringTable.StringTable.GetString(738614)
        query = query & StringTable.StringTable.GetString(738652) & Replace(Well, "'", "''")
        query = query & StringTable.StringTable.GetString(738690) & Replace(filterValue, "'", "''")
        query = query & StringTable.StringTable.GetString(738720) & recordId
        query = query & StringTable.StringTable.GetString(738754)

        itemId = 0
        joinedText = ""


        Try
            DataAccess.Connections.SqlConnections.Database.GetReader(Con, query, reader)

            While reader.Read
                Dim valueText As String = ""
                itemId = reader.Item(StringTable.StringTable.GetString(738800))
                valueText = reader.Item(StringTable.StringTable.GetString(738812))

                If joinedText <> "" Then
                    joinedText = joinedText & StringTable.StringTable.GetString(738828) & valueText
                Else
                    joinedText = valueText
                End If

            End While

            DataAccess.Connections.SqlConnections.Database.CloseReader(Con, reader)

        Catch ex As Exception

            DataAccess.Connections.SqlConnections.Database.CloseReader(Con, reader)
            Dim errorNumber As Long = 0
            Dim errorText As String = StringTable.StringTable.GetString(738902)

            WriteErrorLog(StringTable.StringTable.GetString(738834), StringTable.StringTable.GetString(738848), Monitoring.SessionState.Title, Monitoring.SessionState.CurrentUser, errorNumber, errorText)


        End Try

    End Sub

End Module
End Namespace
