Imports DataAccess.Connections
Imports Monitoring
Imports Accounting

Namespace DataAccess
Partial Module SettingsLoader

    Public Sub LoadSettings()
        Dim sSql As String
        Dim sqlCon As New SqlClient.SqlConnection
        Dim iHostNumber As Integer
        Dim pDataReader As SqlClient.SqlDataReader = Nothing

        On Error Resume Next

        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        SessionState.ErrorCode = 0
        SessionState.MinBarcodeNum = 0
        SessionState.VendorLen = 0
        SessionState.LastMessage = ""

        sSql = ""

        sSql = StringTable.StringTable.GetString(724928)
        sSql = sSql & StringTable.StringTable.GetString(725020)
        sSql = sSql & StringTable.StringTable.GetString(725120)
        sSql = sSql & StringTable.StringTable.GetString(725170)
        sSql = sSql & StringTable.StringTable.GetString(725232)
        sSql = sSql & StringTable.StringTable.GetString(725266)
        sSql = sSql & StringTable.StringTable.GetString(725300)
        sSql = sSql & StringTable.StringTable.GetString(725346) & SessionState.Title & StringTable.StringTable.GetString(725382) & SessionState.TableCode & StringTable.StringTable.GetString(725410)


        SqlConnections.Database.GetReader(sqlCon, sSql, pDataReader)

        If pDataReader IsNot Nothing AndAlso pDataReader.Read Then

            iHostNumber = pDataReader(StringTable.StringTable.GetString(725416))
            SessionState.UserPath = "" & pDataReader(StringTable.StringTable.GetString(725426))
            SessionState.DbSystem = "" & pDataReader(StringTable.StringTable.GetString(725438))

            SessionState.OperatingCode = Val(StringTable.StringTable.GetString(725450) & pDataReader(StringTable.StringTable.GetString(725456)))

            SessionState.SystemFileName = "" & pDataReader(StringTable.StringTable.GetString(725468))

            SessionState.MinBarcodeNum = Val(StringTable.StringTable.GetString(725480) & pDataReader(StringTable.StringTable.GetString(725486)))

            SessionState.VendorLen = Val(StringTable.StringTable.GetString(725494) & pDataReader(StringTable.StringTable.GetString(725500)))

            SessionState.LineCode = Val(StringTable.StringTable.GetString(725512) & pDataReader(StringTable.StringTable.GetString(725518)))

            SessionState.MsgCode = "" & pDataReader(StringTable.StringTable.GetString(725534))
            SessionState.M1Len = Val(StringTable.StringTable.GetString(725542) & pDataReader(StringTable.StringTable.GetString(725548)))

            SessionState.InvoiceLen = Val(StringTable.StringTable.GetString(725560) & pDataReader(StringTable.StringTable.GetString(725566)))

            PayCalculator.Total = Val(StringTable.StringTable.GetString(725582) & pDataReader(StringTable.StringTable.GetString(725588)))

            If iHostNumber = 1 Then
                SessionState.IsSfisServer = False
            Else
                SessionState.IsSfisServer = True
            End If
        End If

        SqlConnections.Database.CloseReader(sqlCon, pDataReader)

    End Sub


    Public Sub LoadNumericSetting(ByVal nColName As String, ByVal nTableName As String)
        Dim sSql As String
        Dim llastNumber As Long = 0
        Dim Rs As SqlClient.SqlDataReader = Nothing
        Dim sCon As New SqlClient.SqlConnection

        sSql = StringTable.StringTable.GetString(725604)
        sSql = sSql & StringTable.StringTable.GetString(725710) & SessionState.Title & StringTable.StringTable.GetString(725744) & nTableName & StringTable.StringTable.GetString(725772) & nColName & StringTable.StringTable.GetString(725804)

        llastNumber = Long.Parse(StringTable.StringTable.GetString(725812) & SqlConnections.Database.GetOneValue(sSql))

        If llastNumber = 0 Then Exit Sub
        SessionState.LastBarcodeNum = llastNumber

    End Sub
    Public Sub LoadRecord(ByVal sLine As String)
        Dim sSql As String
        Dim sDateTimeStr As String
        Dim sqlCon As New SqlClient.SqlConnection
        Dim isShiftNum As Integer
        Dim pDataReader As SqlClient.SqlDataReader = Nothing

        sDateTimeStr = SqlConnections.Database.GetSqlDateTime()

        SessionState.RecordFound = 0
        SessionState.StatusCode = 0
        SessionState.RetryCount = 0
        SessionState.RetryCount = 0
        isShiftNum = 0
        SessionState.ErrorCode = 0
        SessionState.LastMessage = ""
        SessionState.Revision = 0


        sSql = ""
        sSql = StringTable.StringTable.GetString(725818)
        sSql = sSql & StringTable.StringTable.GetString(726032)
        sSql = sSql & StringTable.StringTable.GetString(726190)
        sSql = sSql & StringTable.StringTable.GetString(726308)
        sSql = sSql & StringTable.StringTable.GetString(726380)
        sSql = sSql & StringTable.StringTable.GetString(726444)
        sSql = sSql & StringTable.StringTable.GetString(726480) & sLine & StringTable.StringTable.GetString(726514)

        On Error Resume Next

        SqlConnections.Database.GetReader(sqlCon, sSql, pDataReader)

        If pDataReader IsNot Nothing AndAlso pDataReader.Read Then

            SessionState.ErrorCode = 0

            SessionState.RetryCount = 0

            SessionState.RecordFound = 1

            SessionState.LastMessage = StringTable.StringTable.GetString(726524)

            SessionState.Title = pDataReader(StringTable.StringTable.GetString(726534))

            SessionState.Author = pDataReader(StringTable.StringTable.GetString(726546))

            SessionState.Category = pDataReader(StringTable.StringTable.GetString(726560))

            SessionState.Description = pDataReader(StringTable.StringTable.GetString(726568))

            SessionState.Duration = Val(pDataReader(StringTable.StringTable.GetString(726578)))
            SessionState.Height = pDataReader(StringTable.StringTable.GetString(726590))
            SessionState.Width = pDataReader(StringTable.StringTable.GetString(726608))

            SessionState.Rating = Val(pDataReader(StringTable.StringTable.GetString(726626)))

            SessionState.Link = pDataReader(StringTable.StringTable.GetString(726638))

            SessionState.AgencyId = Val(pDataReader(StringTable.StringTable.GetString(726650)))

            isShiftNum = Val(pDataReader(StringTable.StringTable.GetString(726660)))

            SessionState.Revision = Val(pDataReader(StringTable.StringTable.GetString(726672)))

            SessionState.Weight = Val(pDataReader(StringTable.StringTable.GetString(726690)))


            If isShiftNum > 0 Then
                SessionState.IsActive = True
            Else
                SessionState.IsActive = False
            End If

            If SessionState.Rating = 0 Then

                sSql = StringTable.StringTable.GetString(726708) & SessionState.Title & StringTable.StringTable.GetString(726798)
                SqlConnections.Database.ExecuteSQL(sSql)
            End If

            Dim nIsDayWork As Integer

            nIsDayWork = Val(pDataReader(StringTable.StringTable.GetString(726808)))

            If nIsDayWork > 0 Then
                SessionState.IsHidden = False
            Else
                SessionState.IsHidden = True
            End If

            SessionState.Position2 = Val(pDataReader(StringTable.StringTable.GetString(726820)))

            SessionState.Code = pDataReader(StringTable.StringTable.GetString(726838))

            SessionState.Label2 = pDataReader(StringTable.StringTable.GetString(726860))

            Dim DayNightB As String = ""

            DayNightB = pDataReader(StringTable.StringTable.GetString(726870))

            If DayNightB = StringTable.StringTable.GetString(726882) Then
                SessionState.IsDayWorkNew = True
            Else
                SessionState.IsDayWorkNew = False
            End If

            Dim DayNightC As String
            DayNightC = pDataReader(StringTable.StringTable.GetString(726888))

            If DayNightC = StringTable.StringTable.GetString(726900) Then
                SessionState.IsKindMatch = True
            Else
                SessionState.IsKindMatch = False
            End If

            SessionState.DayStartTime = pDataReader(StringTable.StringTable.GetString(726906))

            SessionState.Email = pDataReader(StringTable.StringTable.GetString(726916))

            SessionState.Phone = pDataReader(StringTable.StringTable.GetString(726926))

            SessionState.Count2 = pDataReader(StringTable.StringTable.GetString(726938))

        End If

        SqlConnections.Database.CloseReader(sqlCon, pDataReader)

    End Sub

    Public Sub LoadRowCount()
        Dim sSql As String
        Dim Rs As SqlClient.SqlDataReader = Nothing
        Dim sCon As New SqlClient.SqlConnection

        sSql = ""
        sSql = StringTable.StringTable.GetString(726954)
        sSql = sSql & StringTable.StringTable.GetString(727042) & SessionState.Title & StringTable.StringTable.GetString(727076)

        SessionState.IsLastShip = CInt(Long.Parse(StringTable.StringTable.GetString(727118) & SqlConnections.Database.GetOneValue(sSql)))

    End Sub

End Module
End Namespace
