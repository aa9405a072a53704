' Parses a raw serial reply from an optical drive into one delimited status report. The reply is
' found by one of several header spellings. It is then narrowed step by step with Substring, so
' each later search sees only the text after the previous marker. Fields are pulled out with
' TryExtractBetween and cleaned by SanitizeResponse, TrimUnwantedEdges and CollapseRepeats. Any
' missing marker ends parsing with the literal NONCVD instead of a report.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


    ''' <summary>
    ''' frr is used only as text around every field. strInput is reassigned locally as it is
    ''' narrowed, which leaves the caller's string unchanged.
    ''' </summary>
    Private Function ComposeStatusReport(ByVal frr As Integer, ByVal strInput As String) As String
        Dim ptr As Integer

        Dim Manfacture As String = ""
        Dim Model As String = ""
        Dim Serial As String = ""
        Dim DeviceType As String = ""
        Dim Nic As String = ""
        Dim tmpStr As String = ""
        Dim result As String

        ptr = 0

        Dim DVDID As String = ""

        ' If the DVDID header appears and the Slot#-1,Index#-1 marker appears anywhere in the
        ' reply, the result is NONCVD before any field is parsed.
        ptr = strInput.IndexOf("Device ,Manfacture ,Model,Tpn ,DVDID,Interface ,Serial ,End#")

        If (ptr >= 0) Then

            ptr = strInput.IndexOf("Slot#-1,Index#-1,[")

            If (ptr >= 0) Then
                Return "NONCVD"
            End If

        End If

        ' Three header spellings are tried in turn, and ptr keeps the position of the first one
        ' found.
        ptr = strInput.IndexOf("Device ,Manfacture ,Model,Tpn ,CS1010PN,Interface ,Serial ,End#")

        If ptr < 0 Then

            ptr = strInput.IndexOf("Device ,Manufacture ,Model,Tpn ,CS1010PN,Interface ,Serial ,End#")

            If ptr < 0 Then

                ptr = strInput.IndexOf("Device ,Manufacture ,Model,Tpn ,DVDID,Interface ,Serial ,End#")
                If ptr < 0 Then
                    Return "NONCVD"
                End If

            End If

        End If

        strInput = strInput.Substring(ptr)

        ' Whatever ClassifyMessage leaves in Manfacture and DeviceType is overwritten by the
        ' substring checks below.
        ClassifyMessage(strInput, Manfacture, DeviceType)


        ' The manufacturer label is chosen by part-number text. A reply matching neither part
        ' number falls through to the default label.
        If strInput.IndexOf("HL-DTKH1424D1BK-S1") >= 0 Then
            Manfacture = "HLDTST"
        ElseIf strInput.IndexOf("HL-DTKH1424D1BK-AP") >= 0 Then
            Manfacture = "HLDTAP"
        Else
            Manfacture = "PIONEER"
        End If

        If strInput.IndexOf("LBD-TKH1") >= 0 Or strInput.IndexOf("Tetsuo-SINGLE") >= 0 Then
            DeviceType = "LBD-TKH1"
        Else
            DeviceType = "NONCVD"
        End If

        If strInput.IndexOf("UNREADABLE") >= 0 Then
            Manfacture = "UNREADABLE"
        End If

        If strInput.IndexOf("UNREADABLE") >= 0 Then
            Manfacture = "UNREADABLE"
            DeviceType = "UNREADABLE"
        End If

        ' Only the first header spelling is searched here, so a reply matched above by another
        ' spelling returns NONCVD at this point.
        ptr = strInput.IndexOf("Device ,Manfacture ,Model,Tpn ,CS1010PN,Interface ,Serial ,End#")

        If ptr < 0 Then
            Return "NONCVD"
        End If

        strInput = strInput.Substring(ptr)

        ' Model is the comma-delimited field right after the header's leading names.
        TryExtractBetween(strInput, "Device ,Manfacture ,", ",", Model)

        Model = SanitizeResponse(Model)
        Model = Model.Replace("[00]", "").Replace("[FF]", "").Trim()
        Model = CollapseRepeats(Model).Trim()

        If (Model.Length > 1) AndAlso (Model.Substring(0, 1).Equals(" ")) Then
            Model = Model.Substring(1).Trim()
        End If

        ptr = strInput.IndexOf(",Interface ,")
        If ptr < 0 Then
            Return "NONCVD"
        End If
        strInput = strInput.Substring(ptr)

        ptr = strInput.IndexOf("End#")
        If ptr < 0 Then
            Return "NONCVD"
        End If
        ' Cutting at ptr + 1 drops only the first character of End#. The text that follows is
        ' prefixed with a dummy field so that it starts with a comma for TryExtractBetween.
        strInput = strInput.Substring(ptr + 1)

        TryExtractBetween("Devic," + strInput, ",", ",", DVDID)

        ' Text before the [14][05][ marker is dropped only when the marker starts past position
        ' 10. For example, ptr 12 trims the text, while ptr 5 leaves it whole.
        ptr = DVDID.IndexOf("[14][05][")

        If (0 < ptr) Then
            If (10 < ptr) Then
                DVDID = DVDID.Substring(ptr)
            End If
        End If


        If (DVDID.IndexOf("SE9CE2365A8D-E (1).0") >= 0) Then

            ptr = DVDID.IndexOf("(1)")

            If (ptr >= 0) Then
                tmpStr = DVDID.Substring(0, ptr)
                DVDID = tmpStr
            End If

        End If

        ' Keeps the text before the first dot, unless that text contains the literal \(1\). In
        ' that case the text after the dot is kept instead.
        If DVDID.IndexOf(".") >= 0 Then
            ptr = DVDID.IndexOf(".")

            If ptr >= 0 Then

                tmpStr = DVDID.Substring(0, ptr)
                If tmpStr.IndexOf("\(1\)") >= 0 Then
                    DVDID = DVDID.Substring(ptr + 1)
                Else
                    DVDID = tmpStr
                End If

            End If
        End If

        If DVDID.IndexOf("UNREADABLE") >= 0 Then
            ptr = DVDID.IndexOf("UNREADABLE")

            If ptr >= 0 Then

                tmpStr = DVDID.Substring(0, ptr)
                If tmpStr.IndexOf("UNREADABLE") >= 0 Then
                    DVDID = DVDID.Substring(0, ptr)
                Else
                    DVDID = tmpStr
                End If

            End If
        End If


        DVDID = DVDID.Replace("[14][05]", "")

        DVDID = SanitizeResponse(DVDID)
        DVDID = DVDID.Replace("UNREADABLE", "").Replace("UNREADABLE", "").Trim()
        DVDID = TrimUnwantedEdges(DVDID)
        DVDID = CollapseRepeats(DVDID).Trim()


        ' A non-empty interface field is appended to the model after a space, and repeats are then
        ' collapsed.
        TryExtractBetween(strInput, ",Interface ,", ",", Nic)
        If Not Nic.Equals("") Then
            Nic = SanitizeResponse(Nic)
            Model = Model + " " + Nic
            Model = CollapseRepeats(Model)
        End If

        ' Serial is read in up to three ways: up to the CR LF marker, then up to ,End#, then up to
        ' ,End# with [00] markers removed. Each fallback runs only when the previous attempt left
        ' Serial empty.
        TryExtractBetween(strInput, ",Serial ,", "[0D][0A]", Serial)
        If Serial.Equals("") Then
            TryExtractBetween(strInput, ",Serial ,", ",End#", Serial)
        End If

        If Serial.Equals("") Then
            TryExtractBetween(strInput.Replace("[00]", ""), ",Serial ,", ",End#", Serial)
        End If

        Serial = SanitizeResponse(Serial)
        Serial = Serial.Replace("[00]", "").Replace("[FF]", "").Trim()
        Serial = TrimUnwantedEdges(Serial)
        Serial = CollapseRepeats(Serial).Trim()


        result = ""

        ' The five fields are each wrapped in the same marker pattern with frr on both sides, in
        ' this order: device type, DVDID, model, serial, manufacturer.
        result = result + "UNREADABLE" + CStr(frr) + "UNREADABLE" + DeviceType + "UNREADABLE" + CStr(frr) + "UNREADABLE"
        result = result + "UNREADABLE" + CStr(frr) + "UNREADABLE" + DVDID + "UNREADABLE" + CStr(frr) + "UNREADABLE"
        result = result + "UNREADABLE" + CStr(frr) + "UNREADABLE" + Model + "UNREADABLE" + CStr(frr) + "UNREADABLE"
        result = result + "UNREADABLE" + CStr(frr) + "UNREADABLE" + Serial + "UNREADABLE" + CStr(frr) + "UNREADABLE"
        result = result + "UNREADABLE" + CStr(frr) + "UNREADABLE" + Manfacture + "UNREADABLE" + CStr(frr) + "UNREADABLE"
        result += "UNREADABLE"

        ' Shared session state is written only on this path, so every early NONCVD return leaves
        ' it untouched.
        Monitoring.SessionState.LastResult = "UNREADABLE"

        ComposeStatusReport = result

        Return result

    End Function

End Class
End Namespace
