Imports System.Data.SqlClient

Namespace DataAccess
Partial Module SettingsLoader
    Public Sub LoadStatusCounters()
        Dim sql As String = ""
        Dim reader As SqlDataReader = Nothing
        Dim connection As New SqlConnection
        Bootstrap.Initializer.HasSelectedCard = 0
        Bootstrap.Initializer.SelectedCardNumber = ""
        Bootstrap.Initializer.SelectedCardExpiryYear = ""
        Bootstrap.Initializer.FifteenthText = ""
        Bootstrap.Initializer.SelectedCardRow = 0

        sql = StringTable.StringTable.GetString(760292)
        sql = sql & StringTable.StringTable.GetString(760372)
        sql = sql & StringTable.StringTable.GetString(760442)
        sql = sql & StringTable.StringTable.GetString(760512)
        sql = sql & StringTable.StringTable.GetString(760582)
        sql = sql & StringTable.StringTable.GetString(760638)

        Try
            Connections.SqlConnections.Database.GetReader(connection, sql & StringTable.StringTable.GetString(760674) & Replace(Monitoring.SessionState.Title, "'", "''") & StringTable.StringTable.GetString(760706) & Replace(Monitoring.SessionState.StationName, "'", "''") & StringTable.StringTable.GetString(760736) & StringTable.StringTable.GetString(760746), reader)
            If reader.Read Then
                Bootstrap.Initializer.HasSelectedCard = Val(StringTable.StringTable.GetString(760812) & reader(StringTable.StringTable.GetString(760818)))
                Bootstrap.Initializer.SelectedCardNumber = reader(StringTable.StringTable.GetString(760830))
                Bootstrap.Initializer.SelectedCardExpiryYear = reader(StringTable.StringTable.GetString(760842))
                Bootstrap.Initializer.FifteenthText = reader(StringTable.StringTable.GetString(760858))
                Bootstrap.Initializer.SelectedCardRow = Val(StringTable.StringTable.GetString(760874) & reader(StringTable.StringTable.GetString(760880)))
            End If
            Connections.SqlConnections.Database.CloseReader(connection, reader)
        Catch ex As Exception
            Connections.SqlConnections.Database.CloseReader(connection, reader)
            WriteErrorLog(StringTable.StringTable.GetString(760896), StringTable.StringTable.GetString(760910), Monitoring.SessionState.Title, Monitoring.SessionState.StationName, 0, StringTable.StringTable.GetString(760956))
        End Try

    End Sub
    Public Sub ReadSettingsFile()
        Dim readCount As Integer = 0
        On Error Resume Next

        Monitoring.SessionState.RefreshCount = 0
        FileClose(1)
        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(760970), OpenMode.Input)
        Input(1, Monitoring.SessionState.FileVersion)
        Input(1, Monitoring.SessionState.FileHeader)
        Input(1, Monitoring.SessionState.CurrentName)
        Input(1, Monitoring.SessionState.PreviousName)
        Input(1, Monitoring.SessionState.CurrentTitle)
        Input(1, Monitoring.SessionState.PreviousTitle)
        Input(1, Monitoring.SessionState.CurrentDate)
        Input(1, Monitoring.SessionState.PreviousDate)
        Input(1, Monitoring.SessionState.CurrentCode)
        Input(1, Monitoring.SessionState.PreviousCode)
        Input(1, Monitoring.SessionState.Option1)
        Input(1, Monitoring.SessionState.Option2)
        Input(1, Monitoring.SessionState.Option3)
        Input(1, Monitoring.SessionState.Option4)
        Input(1, Monitoring.SessionState.Option5)
        Input(1, Monitoring.SessionState.Option6)
        Input(1, Monitoring.SessionState.Option7)
        Input(1, Monitoring.SessionState.ViewMode)
        Input(1, Monitoring.SessionState.SortMode)
        Input(1, Monitoring.SessionState.FontSize)
        Input(1, Monitoring.SessionState.ColorMode)
        Input(1, Monitoring.SessionState.SortMode)
        Input(1, Monitoring.SessionState.ShowGrid)
        Input(1, Monitoring.SessionState.AutoRefresh)
        Input(1, Monitoring.SessionState.RefreshCount)
        Input(1, Monitoring.SessionState.RefreshInterval)
        Input(1, Monitoring.SessionState.WindowState)
        Input(1, Monitoring.SessionState.WindowLeft)
        Input(1, Monitoring.SessionState.SelectedDelayMinutes)
        Input(1, Monitoring.SessionState.WindowTop)
        Input(1, Monitoring.SessionState.WindowWidth)
        Input(1, Monitoring.SessionState.WindowHeight)
        FileClose(1)


        If Monitoring.SessionState.FileVersion <> 713 Then
            Monitoring.SessionState.Option1 = 1
            Monitoring.SessionState.Option2 = 1
            Monitoring.SessionState.Option3 = 1
            Monitoring.SessionState.Option4 = 1
            Monitoring.SessionState.Option5 = 1
            Monitoring.SessionState.Option6 = 1
            Monitoring.SessionState.Option7 = 0
            Monitoring.SessionState.CurrentName = Monitoring.SessionState.SourceName
            Monitoring.SessionState.CurrentCode = Monitoring.SessionState.SourceCode
            Monitoring.SessionState.CurrentDate = Monitoring.SessionState.SourceDate
            Monitoring.SessionState.CurrentTitle = Monitoring.SessionState.Title

            Monitoring.SessionState.FileVersion = 713
        End If

        'IF error with date checks out - then swap em
        If Monitoring.SessionState.CurrentCode <> Monitoring.SessionState.SourceCode And Monitoring.SessionState.CurrentDate = Monitoring.SessionState.SourceDate Then
            Monitoring.SessionState.PreviousName = Monitoring.SessionState.CurrentName
            Monitoring.SessionState.PreviousCode = Monitoring.SessionState.CurrentCode
            Monitoring.SessionState.PreviousDate = Monitoring.SessionState.CurrentDate
            Monitoring.SessionState.PreviousTitle = Monitoring.SessionState.CurrentTitle
            Monitoring.SessionState.CurrentName = Monitoring.SessionState.SourceName
            Monitoring.SessionState.CurrentCode = Monitoring.SessionState.SourceCode
            Monitoring.SessionState.CurrentDate = Monitoring.SessionState.SourceDate
            Monitoring.SessionState.CurrentTitle = Monitoring.SessionState.Title
        End If
    End Sub
    Public Sub WriteSettingsFiles()
        'Rewrite the option vars file
        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(761004), OpenMode.Output)
        Write(1, Monitoring.SessionState.ServerName)
        Write(1, Monitoring.SessionState.DatabaseName)
        Write(1, Monitoring.SessionState.LoginName)
        Write(1, Monitoring.SessionState.Department)
        Write(1, Monitoring.SessionState.TeamName)
        Write(1, Monitoring.SessionState.LocationName)
        Write(1, Monitoring.SessionState.Priority)
        Write(1, Monitoring.SessionState.SourceName)
        Write(1, Monitoring.SessionState.Revision)
        Write(1, Monitoring.SessionState.CallMode)
        Write(1, Monitoring.SessionState.Category)
        Write(1, Monitoring.SessionState.Level)
        Write(1, Monitoring.SessionState.LanguageName)
        Write(1, Monitoring.SessionState.ThemeName)
        If Monitoring.SessionState.Title Is Nothing Then Monitoring.SessionState.Title = ""
        If Monitoring.SessionState.DisplayTitle Is Nothing Then Monitoring.SessionState.DisplayTitle = Monitoring.SessionState.Title
        If Monitoring.SessionState.DisplayTitle.Trim <> "" Then
            If Monitoring.SessionState.DisplayTitle.IndexOf(StringTable.StringTable.GetString(761036)) >= 0 Then Monitoring.SessionState.DisplayTitle = Monitoring.SessionState.Title
        Else
            Monitoring.SessionState.DisplayTitle = Monitoring.SessionState.Title
        End If
        Write(1, Monitoring.SessionState.DisplayTitle)
        Write(1, Monitoring.SessionState.WindowState)
        Write(1, Monitoring.SessionState.WindowHeight)

        Write(1, Monitoring.SessionState.ExtraSetting1)
        Write(1, Monitoring.SessionState.ExtraSetting2)
        Write(1, Monitoring.SessionState.ExtraSetting3)
        Write(1, Monitoring.SessionState.ExtraSetting4)
        FileClose(1)

        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(761050) & ExportFormat, OpenMode.Output)
        Write(1, Monitoring.SessionState.ServerName)
        Write(1, Monitoring.SessionState.DatabaseName)
        Write(1, Monitoring.SessionState.LoginName)
        Write(1, Monitoring.SessionState.Department)
        Write(1, Monitoring.SessionState.TeamName)
        Write(1, Monitoring.SessionState.LocationName)
        Write(1, Monitoring.SessionState.Priority)
        Write(1, Monitoring.SessionState.SourceName)
        Write(1, Monitoring.SessionState.Revision)
        Write(1, Monitoring.SessionState.CallMode)
        Write(1, Monitoring.SessionState.Category)
        Write(1, Monitoring.SessionState.Level)
        Write(1, Monitoring.SessionState.LanguageName)
        Write(1, Monitoring.SessionState.ThemeName)
        Write(1, Monitoring.SessionState.DisplayTitle)
        Write(1, Monitoring.SessionState.WindowState)
        Write(1, Monitoring.SessionState.WindowHeight)

        Write(1, Monitoring.SessionState.ExtraSetting1)
        Write(1, Monitoring.SessionState.ExtraSetting2)
        Write(1, Monitoring.SessionState.ExtraSetting3)
        Write(1, Monitoring.SessionState.ExtraSetting4)
        FileClose(1)

    End Sub
End Module
End Namespace
