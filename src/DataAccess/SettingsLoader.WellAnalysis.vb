' Loads one well's analysis settings from the database into a caller's string array and into
' PayCalculator, then takes the server clock as the local date and time. It also saves
' SessionState.StoredValues to a text file beside the executable and reads them back, and inserts
' an analysis record built from SessionState fields. ExtractTokenValue is a standalone text scan
' that returns an element's inner text from an XML string. LoadSettingsRecord must run before
' PayCalculator's current and Saved* values are meaningful.
Imports System.Xml
Imports Monitoring
Imports Accounting
Imports DataAccess.Connections

Namespace DataAccess
    Partial Module SettingsLoader
        ''' <summary>
        ''' Fills x and PayCalculator from the single row stored for fc = SessionState.AgencyId. x must
        ''' hold at least 26 entries. Slots 0, 10-13, 15 and 19-25 are only cleared here.
        ''' </summary>
        Public Sub LoadSettingsRecord(ByRef x() As String, ByRef analysisavailable As Boolean)
            Dim TrnRs As System.Data.SqlClient.SqlDataReader = Nothing
            Dim MyConn As New SqlClient.SqlConnection
            Dim i As Integer
            Dim serverClock, serverNow, sql, serverDate As String

            For i = 0 To 25
                x(i) = ""
            Next

            ' Clearing the slots before error trapping starts means a column whose conversion
            ' fails (for example DBNull into a String) is skipped and its slot stays "".
            On Error Resume Next
            sql = ""

            ' The max(case...) pivot turns tblOFmgt's name/value rows into one column per setting
            ' for each wellname/fc group. Only the first group returned is read below.
            sql = "select wellname, fc, " & _
                "max(case when name='SDP1' then value end) as SDP1," & _
                "max(case when name='RX' then value end) as Rx," & _
                "max(case when name='ADMA' then value end)  as ADMA," & _
                "max(case when name='fcblockmultiplier' then value end) as fcblockmultiplier," & _
                "max(case when name='FFDFlag' then value end) as FFDFlag," & _
                "max(case when name='GasInfluxFlag' then value end) as GasInfluxFlag," & _
                "max(case when name='GasInfluxAdjust' then value end) as GasInfluxAdjust,"
            sql += "max(case when name='PVT' then value end) as PVT," & _
                "max(case when name='dpID' then value end) as dpID," & _
                "max(case when name='WaterSGParameter' then value end) as WaterSGParameter," & _
                "max(case when name='WaterSGPower' then value end) as WaterSGPower "
            sql = sql & "from tblOFmgt where fc = " & CStr(SessionState.AgencyId) & " "
            sql += "group by wellname,fc"
            SqlConnections.Database.GetReader(MyConn, sql, TrnRs)

            ' On no row, analysisavailable becomes False. When a row is found it keeps whatever
            ' value the caller passed.
            If TrnRs.Read = False Then
                analysisavailable = False
                SqlConnections.Database.CloseReader(MyConn, TrnRs)
                Exit Sub
            End If

            x(1) = TrnRs("wellname")
            x(2) = TrnRs("fc")
            ' Val yields 0 for non-numeric text, and CInt rounds half to even, so "2.5" gives 2.
            PayCalculator.SanityRate = CInt(Val(x(2)))

            x(3) = TrnRs("SDP1")
            x(4) = TrnRs("RX")
            x(5) = TrnRs("ADMA")
            x(6) = TrnRs("fcblockmultiplier")
            x(7) = TrnRs("FFDFlag")
            x(8) = TrnRs("GasInfluxFlag")

            x(9) = TrnRs("GasInfluxAdjust")
            PayCalculator.LimitAdjustFlag = CInt(Val(x(9)))
            PayCalculator.LimitAdjustText = x(9)

            x(14) = TrnRs("PVT")
            x(16) = TrnRs.Item("dpID")

            PayCalculator.Total = TrnRs.Item("fcblockmultiplier")

            x(17) = TrnRs.Item("WaterSGParameter")
            x(18) = TrnRs.Item("WaterSGPower")

            SqlConnections.Database.CloseReader(MyConn, TrnRs)

            SessionState.ServerTime = SqlConnections.Database.GetSqlDateTime()

            serverNow = ""
            serverNow = SqlConnections.Database.GetSqlDateTime()

            ' Assigning Today and TimeOfDay sets the machine's clock from the server string.
            Today = serverNow
            TimeOfDay = serverNow
            ' These take characters 1-10 and 12-16 of the server time string.
            serverDate = Mid(SessionState.ServerTime, 1, 10)
            serverClock = Mid(SessionState.ServerTime, 12, 5)

            PayCalculator.WellName = x(1)
            PayCalculator.GasInjWellName = x(4)
            PayCalculator.BlockMultiplier = x(6)
            PayCalculator.FfdFlag = CLng(Val(x(7)))
            PayCalculator.GasInfluxFlag = x(8)
            PayCalculator.WellName = x(1)
            PayCalculator.PvtValue = CLng(Val(x(14)))
            PayCalculator.PhaseMode = CInt(Val(x(17)))
            PayCalculator.Rse = CLng(Val(x(18)))
            SessionState.DpId = CInt(Val(x(16)))

            ' When fcblockmultiplier is 5, DpNumber is 0. Otherwise DpNumber comes from
            ' GasInfluxAdjust, so "3" gives 3.
            If PayCalculator.Total = 5 Then
                PayCalculator.DpNumber = 0
            Else
                PayCalculator.DpNumber = CInt(Val(x(9)))
            End If

            ' The Saved* copies snapshot the values just loaded, so later edits to the live fields
            ' can be compared against them.
            PayCalculator.SavedGasInjWellName = PayCalculator.GasInjWellName
            PayCalculator.SavedBlockMultiplier = PayCalculator.BlockMultiplier
            PayCalculator.SavedFfdFlag = PayCalculator.FfdFlag
            PayCalculator.SavedPvtValue = PayCalculator.PvtValue
            PayCalculator.SavedPhaseMode = PayCalculator.PhaseMode
            PayCalculator.SavedRse = PayCalculator.Rse

            PayCalculator.OilFlow = 0
            PayCalculator.WaterFlow = 0

        End Sub
        Public Sub ExportStringsToFile()

            ' Write emits each value quoted and comma-delimited, and empty values are not written.
            ' For example, "A","","B" produces "A","B" in the file.
            FileOpen(1, My.Application.Info.DirectoryPath & "\bieDatav1.txt", OpenMode.Output, , )

            For i As Integer = 0 To 19
                If SessionState.StoredValues(i) = "" Then
                Else
                    Write(1, SessionState.StoredValues(i))
                End If

            Next

            FileClose(1)

            ' Reading the file straight back moves the kept values to the front of StoredValues.
            ' After "A","","B", slot 0 is "A", slot 1 is "B" and the rest are "".
            ImportStringsFromFile()


        End Sub
        Public Sub ImportStringsFromFile()
            ' Input past the end of the file raises an error that is skipped, so slots with no
            ' matching value stay "".
            On Error Resume Next
            Dim i As Integer

            For i = 0 To 19
                SessionState.StoredValues(i) = ""
            Next


            FileOpen(1, My.Application.Info.DirectoryPath & "\bieDatav1.txt", OpenMode.Input, , )
            For i = 0 To 20
                Input(1, SessionState.StoredValues(i))
            Next
            FileClose(1)


        End Sub

        Public Sub SaveRecordToDatabase()
            SessionState.queryText = ""
            SessionState.queryText = "insert into tblEHFAnas (dpID, GasInfluxFlag, GasInfluxAdjust, installation, fc, wellname, " & _
                "ADMA,SDP1, fcblockmultiplier,FFDFlag, workflowtype, " & _
                "Grade, Recommendation, Comment, TimeStamp, FC1, WaterSGParameter, WaterSGPower, OverrideRec) "

            SessionState.queryText = SessionState.queryText & " Values ( " & SessionState.AnalysisNumber & ", "
            ' Each text value has its single quotes doubled, so O'Neil is stored as O''Neil inside
            ' the SQL literal.
            SessionState.queryText = SessionState.queryText & "'" & Replace(SessionState.AnalysisWell, "'", "''") & "', "
            SessionState.queryText += "0, "
            SessionState.queryText += "'', "
            SessionState.queryText += "0, "
            SessionState.queryText = SessionState.queryText & "'" & Replace(SessionState.Title, "'", "''") & "', "
            SessionState.queryText = SessionState.queryText & "'" & Replace(SessionState.AnalysisNote, "'", "''") & "', "
            SessionState.queryText += "'' "
            SessionState.queryText += ") "

            ' ExecuteSQL returning -1 is the only failure shown to the user.
            If SqlConnections.Database.ExecuteSQL(SessionState.queryText) = -1 Then
                MsgBox("Error saving data to the database, check data link.", MsgBoxStyle.Critical)
            End If
        End Sub
        ''' <summary>
        ''' The name is tried bare, then with an a0: prefix, then with a1:. The text between the
        ''' next "&gt;" and "&lt;" is returned. For example, "&lt;a0:Rate&gt;42&lt;/a0:Rate&gt;"
        ''' with ns "Rate" finds "&lt;a0:Rate", skips the "&gt;", collects "42" and stops at "&lt;".
        ''' If no form of the name is found, default_ is returned.
        ''' </summary>
        Public Function ExtractTokenValue(ByVal Xml As String, ByVal ns As String, ByVal default_ As String) As String
            Dim matchString As String = ""

            matchString = "<" & ns


            Dim idxPreStart As Integer = Xml.IndexOf(matchString)

            If idxPreStart < 0 Then
                matchString = "<a0:" & ns
                idxPreStart = Xml.IndexOf(matchString)

            End If

            If idxPreStart < 0 Then
                matchString = "<a1:" & ns
                idxPreStart = Xml.IndexOf(matchString)
            End If

            If idxPreStart < 0 Then

                Return default_
            End If

            Dim idxStart As Integer = idxPreStart + matchString.Length


            Dim XmlDataString As String = ""
            Dim intStartFound As Boolean = False
            Dim intEndFound As Boolean = False
            Dim s As String = ""
            Dim i As Integer
            For i = idxStart To Xml.Length - 1
                s = Xml.Substring(i, 1)


                ' The first ">" only marks where the text starts. A "<" after that ends the scan.
                If s.Equals(">") Or intStartFound And s = "<" Then
                    ' if first ">" then skip it
                    If Not intStartFound Then
                        intStartFound = True
                    Else
                        If intEndFound Then
                            XmlDataString = XmlDataString & s

                        Else
                            Exit For
                        End If

                    End If
                Else
                    If intStartFound Then
                        XmlDataString = XmlDataString & s
                    Else
                        If Not s.Equals("<") Then
                            ' Any character right after the matched name other than ">" or "<",
                            ' such as a space before attributes or a longer name like "<RateX>",
                            ' returns default_.
                            Return default_
                        End If
                    End If
                End If
            Next
            ' If no closing "<" is reached, the text collected up to the end of the string is
            ' returned. An empty element returns "".
            Return XmlDataString
        End Function
    End Module
End Namespace
