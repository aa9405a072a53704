' Three private functions turn a raw text response from a device into a text fragment of five OBJ_
' elements, each tagged with the device number and followed by a closing DEVICE tag. Each one
' first calls ClassifyMessage to fill the device and object types. It then cuts fields out of the
' response between marker strings using TryExtractBetween and cleans them with SanitizeResponse,
' CollapseRepeats and TrimUnwantedEdges. Each sets objectType to "AUDIO" when its numeric field
' gives zero from ParseIntegerOrZero. Only a completed record sets
' Monitoring.SessionState.LastResult to "OK"; an early "NOK" return leaves it unchanged.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "*** port_00 ***"

    ''' <summary>
    ''' Requires the markers HOTLINK, TX Switcher, Input, Color Matrix and Frame Sync in that order,
    ''' and returns a different NOK code for each one that is missing.
    ''' </summary>
    Private Function FormatMonitorRecord(deviceNumber As Integer, response As String) As String
        Dim pos As Integer
        Dim colorMatrix As String = ""
        Dim deviceName, deviceType, genlockInput, objectType, syncMode, record As String
        deviceName = ""
        syncMode = ""
        deviceType = ""
        objectType = ""
        genlockInput = ""
        pos = 0

        Call ClassifyMessage(response, deviceType, objectType)

        ' The "itu_broadcast" marker overrides both types that ClassifyMessage set, but the AUDIO
        ' rule below can still replace objectType.
        If response.IndexOf("itu_broadcast") >= 0 Then
            objectType = "VIDEO"
            deviceType = "MONITOR"
        End If

        pos = response.IndexOf("HOTLINK")
        If pos < 0 Then Return "NOK"
        ' From here on the response is cut down step by step, so each later search only sees the
        ' text after the last marker found.
        response = response.Substring(pos)
        pos = response.IndexOf("TX Switcher")
        If pos < 0 Then Return "ITU.PULT.2 NOK"
        response = response.Substring(pos + 1)
        pos = response.IndexOf("Input")
        If pos < 0 Then Return "ITU.PULT.3 NOK"
        deviceName = response.Substring(0, pos)
        deviceName = SanitizeResponse(deviceName)

        ' Searches the already shortened text, so Color Matrix counts only if it appears after TX
        ' Switcher.
        pos = response.IndexOf("Color Matrix")
        If pos < 0 Then Return "ITU.PULT.4 NOK"
        response = response.Substring(pos + 1)
        pos = response.IndexOf("Frame Sync")
        ' The test is <= 0, not < 0, so a Frame Sync at the very start of the remainder is
        ' rejected instead of giving an empty colorMatrix.
        If pos <= 0 Then Return "ITU.PULT.5 NOK"
        colorMatrix = response.Substring(0, pos)

        deviceName = SanitizeResponse(deviceName)
        deviceName = CollapseRepeats(deviceName).Trim

        colorMatrix = SanitizeResponse(colorMatrix)
        colorMatrix = CollapseRepeats(colorMatrix)
        colorMatrix = TrimUnwantedEdges(colorMatrix)

        ' Both spellings are tried, and each search looks only in the text after Color Matrix; if
        ' neither is found, syncMode stays empty.
        TryExtractBetween(response, "Syncronization Mode", "Enabled", syncMode)
        If syncMode.Equals("") Then TryExtractBetween(response, "Synchronization Mode", "Enabled", syncMode)
        syncMode = SanitizeResponse(syncMode)
        syncMode = TrimUnwantedEdges(syncMode).Replace("Frame", "")
        syncMode = CollapseRepeats(syncMode).Trim
        ' An empty or non-numeric syncMode counts as zero, so it forces AUDIO even when
        ' itu_broadcast chose VIDEO.
        If ParseIntegerOrZero(syncMode) = 0 Then objectType = "AUDIO"

        TryExtractBetween(response, "Genlock Setup", "Input", genlockInput)
        ' Keeps only the text before the first "(", so a trailing parenthesised note is dropped
        ' before the word removals.
        pos = genlockInput.IndexOf("(")
        If pos >= 0 Then genlockInput = genlockInput.Substring(0, pos)
        genlockInput = genlockInput.Replace("Converter", "")
        genlockInput = genlockInput.Replace("Cnvtr", "")
        genlockInput = genlockInput.Replace("Synchronizer", "")
        genlockInput = SanitizeResponse(genlockInput)
        genlockInput = CollapseRepeats(genlockInput)
        ' This is checked after sanitizing and needs an exact match; any other text is kept and
        ' appended to the name.
        If genlockInput.Equals("no selection") Then genlockInput = ""

        ' When genlockInput is empty, this adds a trailing space, and the CollapseRepeats pass
        ' then runs on that joined string.
        deviceName = deviceName & " " & genlockInput
        deviceName = CollapseRepeats(deviceName)

        'Формирование записи в базе данных
        record = ""
        ' OBJ_PARAM_A holds colorMatrix, OBJ_DEV_NAME holds the name with the genlock input, and
        ' OBJ_PARAM_C holds syncMode. Closing tags repeat the num attribute.
        record = record & "        <OBJ_TYPE num='" & deviceNumber.ToString & "'>" & objectType & "</OBJ_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & colorMatrix & "</OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & deviceName & "</OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & syncMode & "</OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & deviceType & "</OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "     </DEVICE>"

        Monitoring.SessionState.LastResult = "OK"
        Return record

   End Function

    '--------------------------------------------------------------------------
    Private Function FormatLegacyRecord(deviceNumber As Integer, response As String) As String
        ' Has no early return: a missing marker only leaves its field empty, and the record is
        ' still built with LastResult "OK".
        Dim modeValue As String = ""
        Dim inputState, deviceType, objectType, duplexMode, record As String
        inputState = ""
        duplexMode = ""
        deviceType = ""
        objectType = ""

        Call ClassifyMessage(response, deviceType, objectType)
        ' Only objectType is overridden here, and deviceType keeps whatever ClassifyMessage gave
        ' it.
        If response.IndexOf("itu_broadcast") >= 0 Then objectType = "VIDEO"

        TryExtractBetween(response, "Input", "Eth0", inputState)
        ' "****" is the fallback end marker, used when the Input section has no Eth0 after it.
        If inputState.Equals("") Then TryExtractBetween(response, "Input", "****", inputState)
        ' "No Carrier" is removed before sanitizing, so it never shows up in the device name.
        inputState = inputState.Replace("No Carrier", "")
        inputState = SanitizeResponse(inputState)
        inputState = CollapseRepeats(inputState).Trim
        ' Shortens status words to their stems, for example "Input Enabled" becomes "Input
        ' Enable". The next line collapses the text again after these changes.
        inputState = inputState.Replace("Detected", "Detect")
        inputState = inputState.Replace("Disabled", "Disable")
        inputState = inputState.Replace("Enabled", "Enable")
        inputState = CollapseRepeats(inputState).Trim

        TryExtractBetween(response, "Mode", "Eth0", modeValue)

        modeValue = SanitizeResponse(modeValue)
        modeValue = CollapseRepeats(modeValue)
        modeValue = TrimUnwantedEdges(modeValue)

        TryExtractBetween(response, "Duplex Mode", "Eth0", duplexMode)
        ' Uses the same Eth0-then-"****" fallback as inputState.
        If duplexMode.Equals("") Then TryExtractBetween(response, "Duplex Mode", "****", duplexMode)
        duplexMode = SanitizeResponse(duplexMode)
        duplexMode = TrimUnwantedEdges(duplexMode).Replace("Duplex", "")
        duplexMode = CollapseRepeats(duplexMode).Trim
        ' An empty or non-numeric duplexMode gives zero and forces AUDIO, overriding the
        ' itu_broadcast VIDEO.
        If ParseIntegerOrZero(duplexMode) = 0 Then objectType = "AUDIO"
        ' TrimResponsePrefix runs last, after all the replacements above.
        inputState = TrimResponsePrefix(inputState).Trim

        record = ""
        record = record & "        <OBJ_TYPE num='" & deviceNumber.ToString & "'>" & objectType & "</OBJ_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & modeValue & "</OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & inputState & "</OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & duplexMode & "</OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & deviceType & "</OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "     </DEVICE>"

        Monitoring.SessionState.LastResult = "OK"
        Return record

    End Function

    '--------------------------------------------------------------------------
    Private Function FormatShortRecord(deviceNumber As Integer, response As String) As String
        ' Reads the unit identifier from text between MMS- markers, and returns NOK codes only
        ' when no MMS- marker exists at all.
        Dim pos As Integer
        Dim deviceName As String = ""
        Dim unitId, deviceType, objectType, portSettings, record As String
        unitId = ""
        portSettings = ""
        deviceType = ""
        objectType = ""
        pos = 0

        Call ClassifyMessage(response, deviceType, objectType)

        pos = response.IndexOf("MMS-")
        If pos < 0 Then Return "NOK COM1"
        response = response.Substring(pos)

        pos = response.IndexOf("MMS-")
        If pos < 0 Then Return "NOK COM2"
        response = response.Substring(pos)

        ' A result of six characters or fewer is treated as too short. Skipping three characters
        ' past the first marker leaves "-...", so the next "MMS-" becomes the first match and the
        ' following pair is tried.
        TryExtractBetween(response, "MMS-", "MMS-", unitId)
        If unitId.Length <= 6 Then
            pos = response.IndexOf("MMS-")
            If pos < 0 Then Return "NOK COM2.1"
            response = response.Substring(pos + 3)
            TryExtractBetween(response, "MMS-", "MMS-", unitId)
        End If

        unitId = unitId.Replace("MMS-", "")
        unitId = SanitizeResponse(unitId)
        unitId = CollapseRepeats(unitId).Trim

        ' The name is the text between "V " and the next space. The fixed prefix is added only
        ' when something was found, so a missing name stays empty.
        TryExtractBetween(response, "V ", " ", deviceName)
        If deviceName.Equals("") Then
        Else
            deviceName = "СПМР6 " + deviceName
        End If
        deviceName = SanitizeResponse(deviceName)
        deviceName = CollapseRepeats(deviceName)
        deviceName = TrimUnwantedEdges(deviceName)

        TryExtractBetween(response, "Data Port Settings ", " ", portSettings)
        ' "Ethernet Settings " is the fallback source when "Data Port Settings " gives nothing.
        If portSettings.Equals("") Then TryExtractBetween(response, "Ethernet Settings ", " ", portSettings)
        portSettings = SanitizeResponse(portSettings)
        portSettings = TrimUnwantedEdges(portSettings).Replace("Duplex", "")
        portSettings = CollapseRepeats(portSettings).Trim
        ' Same AUDIO rule: an empty or non-numeric portSettings gives zero.
        If ParseIntegerOrZero(portSettings) = 0 Then objectType = "AUDIO"
        unitId = TrimResponsePrefix(unitId).Trim
        record = ""
        record = record & "        <OBJ_TYPE num='" & deviceNumber.ToString & "'>" & objectType & "</OBJ_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        ' The field layout differs from the other two functions: OBJ_PARAM_A holds the prefixed
        ' name and OBJ_DEV_NAME holds the unit identifier.
        record = record & "        <OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & deviceName & "</OBJ_PARAM_A num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & unitId & "</OBJ_DEV_NAME num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & portSettings & "</OBJ_PARAM_C num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "        <OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & deviceType & "</OBJ_DEV_TYPE num='" & deviceNumber.ToString & "'>" & vbNewLine
        record = record & "     </DEVICE>"

        Monitoring.SessionState.LastResult = "OK"
        Return record
   End Function

#End Region

End Class
End Namespace
