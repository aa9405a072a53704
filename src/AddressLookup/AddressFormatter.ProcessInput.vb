' Resets the module's shared result fields, then runs a chain of matching attempts on one address
' and stops at the first that succeeds. Callees report results through shared fields such as
' MatchStage, BestMatch, CurrentAddress and DefaultAddress, so the order of calls decides which
' result wins. The chain is: a grid-row match, command parsing with up to two ConvertAddress
' passes, then ParseAddressLine, and finally ResolveCurrentAddress.
Namespace AddressLookup
Partial Module AddressFormatter

    Public Sub ProcessInput()
        Dim isMatched As Boolean
        Dim separator As String
        Dim command As String
        Dim checkLine As String
        ' The called routines write these fields, so clearing them first keeps results from an
        ' earlier run out of this one.
        MatchStage = 0
        BestMatch = ""
        CurrentAddress = ""
        FormattedAddress = ""
        SecondaryAddress = ""
        ' From here on, a runtime error in any step moves on to the next statement instead of
        ' leaving the method.
        On Error Resume Next
        If _fallbackInput <> "" Then DefaultAddress = _fallbackInput
        Dim address As String = DefaultAddress.Trim
        separator = StringTable.StringTable.GetString(708434)
        command = ""
        isMatched = False
        ' MatchGridRow sets isMatched by reference. A hit marks processing finished with stage 4.
        Call MatchGridRow(isMatched, address)
        If isMatched = True Then
            _isFinished = True
            MatchStage = 4
            Exit Sub
        End If
        separator = ""
        ' The command branch below runs only when ParseDongSegment returns a non-empty command.
        Call ParseDongSegment(address, separator, command, 0)
        If command <> "" Then
            CurrentAddress = ""
            FormattedAddress = ""
            MatchStage = 0
            FirstPart = ""
            ExtraInfo = ""
            checkLine = ""
            Dim tmp As String = command
            Call ParseCommand(address, command, CurrentAddress, FormattedAddress, checkLine)
            ' If the first parse left CurrentAddress empty, the parse is tried again on the
            ' fallback input.
            If CurrentAddress = "" And _fallbackInput <> "" Then
                address = _fallbackInput
                Call ParseCommand(address, command, CurrentAddress, FormattedAddress, checkLine)
            End If
            ' If the command still yields no CurrentAddress, it is dropped and the address reverts
            ' to DefaultAddress.
            If command <> "" And CurrentAddress = "" Then
                command = ""
                address = DefaultAddress
            End If
            BestMatch = command
            SecondaryAddress = address
            DefaultAddress = SecondaryAddress
            tmp = (CurrentAddress & StringTable.StringTable.GetString(708440)).Replace(StringTable.StringTable.GetString(708448), "").Trim
            Dim chs As String = (DefaultAddress & StringTable.StringTable.GetString(708454)).Replace(StringTable.StringTable.GetString(708462), "").Trim
            command = (command & StringTable.StringTable.GetString(708468)).Replace(StringTable.StringTable.GetString(708478), "").Trim
            DataAccess.SettingsLoader.ElapsedTicks = 0
            ' ConvertAddress mode 1 runs only when parsing set stage 1. If the stage is still 1
            ' afterward, that result stands.
            If MatchStage = 1 Then
                Call ConvertAddress(1, BestMatch, CurrentAddress, SecondaryAddress)
                If MatchStage = 1 Then Exit Sub
            End If
        End If
        ' Second attempt: ConvertAddress mode 2 runs on the batch name, and any nonzero stage ends
        ' processing.
        MatchStage = 0
        DefaultAddress = DataAccess.SettingsLoader.BatchName
        BestMatch = ""
        Call ConvertAddress(2, BestMatch, CurrentAddress, DefaultAddress)
        If MatchStage <> 0 Then Exit Sub
        If FirstPart <> "" And ExtraInfo <> "" And BestMatch <> "" Then Exit Sub
        MatchStage = 0
        Call ParseAddressLine(DefaultAddress)
        If MatchStage = 2 Then Exit Sub
        ' With no best match yet, one is sought in InputText before resolving.
        If BestMatch = "" Then
            Dim found As String
            found = ""
            Call ExtractMatchedAddress(InputText, found, BestMatch)
            Call MatchGridRows(InputText.Trim)
        End If
        Select Case BestMatch
            Case ""
                Call ResolveCurrentAddress(DefaultAddress)
            Case Else
                Dim adtmp As String = BestMatch
                Dim dublicmp As String = BestMatch
                Dim chi As Integer = 0
                Call CheckNumberSuffix(address, dublicmp, chi)
                ' When CheckNumberSuffix returns 1, DefaultAddress is cleared, so add1 becomes
                ' empty.
                If chi = 1 Then
                    DefaultAddress = ""
                End If
                Dim add1 As String = DefaultAddress.Replace(adtmp, "").Trim
                If DefaultAddress.IndexOf(StringTable.StringTable.GetString(708484)) = 0 Then
                    add1 = add1.Replace(StringTable.StringTable.GetString(708494), "").Trim
                End If
                Call ResolveCurrentAddress(add1)
        End Select
    End Sub

End Module
End Namespace
