' Turns a block of text into a one-line recipe assignment string for a given recipe number, in
' three variants that differ in their anchor marker and the keys they read. Each variant cuts the
' text at an anchor marker and uses TryExtractBetween to pull the text that follows each key up to
' the next CRLF. It cleans those values through the shared sanitizing helpers and classifies the
' text by testing for fixed substrings. A missing marker makes a variant return "0"; otherwise it
' clears Monitoring.SessionState.LastResult and returns the assembled line ending in CRLF.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function BuildPrimaryReport(ByVal recipe As Integer, ByVal source As String) As String
        Dim eXZ, eX0, eX1, eX2, eX3, eX4, eX5, eX6, eX7, eXCurrent As String
        eXZ = "" : eX2 = "" : eX4 = "" : eX3 = "" : eXCurrent = "" : eX6 = "" : eX7 = "" : eX0 = "" : eX5 = "" : Dim pos = 0
        ' Every later lookup runs on the text from the first piston-up marker onward, so keys that
        ' appear only before it are never found.
        pos = source.IndexOf("PISTON UP MOTION##ST##")
        If (pos < 0) Then Return "0"
        source = source.Substring(pos)
        TryExtractBetween(source, "TF_gsPistonToUpTimeout", vbCrLf, eXZ)
        eXZ = SanitizeResponse(eXZ)
        eXZ = TrimUnwantedEdges(eXZ)
        TryExtractBetween(source, "TF_nTotVacuumSpec", vbCrLf, eX2)
        ' When the total-vacuum key leaves eX2 empty, the pickup vacuum key supplies the spec
        ' instead.
        If (eX2.Equals("")) Then
            TryExtractBetween(source, "TF_nPickupVacuumSpec", vbCrLf, eX2)
        End If
        If (eX2.Equals("")) Then
            TryExtractBetween(source, "TF_nPickupVacuumSpec", vbCrLf, eX2)
        End If
        ' Scale factors written as "* 1000" or "/1000" are removed before cleanup, so "50 * 1000"
        ' becomes "50".
        eX2 = eX2.Replace("* 1000", "").Replace("/1000", "").Trim()
        eX2 = SanitizeResponse(eX2)
        eX2 = CollapseRepeats(eX2).Trim()
        eX2 = TrimResponsePrefix(eX2).Trim()

        TryExtractBetween(source, "TF_nMinVacuumTolerance", vbCrLf, eX5)
        If (eX5.Equals("")) Then
            TryExtractBetween(source, "TF_nImpedanceVacuumTolerance", vbCrLf, eX5)
        End If
        TryExtractBetween(source, "TF_nMaxVacuumTolerance", vbCrLf, eX7)
        If (eX7.Equals("")) Then
            TryExtractBetween(source, "", "", eX7)
        End If
        eX5 = eX7 + " - " + eX5
        eX5 = SanitizeResponse(eX5)
        eX5 = CollapseRepeats(eX5)
        eX2 = eX2 + "±" + eX5
        eX2 = CollapseRepeats(eX2)
        TryExtractBetween(source, "TF_gsPistonToDownTimeout", vbCrLf, eX4)
        eX4 = SanitizeResponse(eX4)
        eX4 = TrimUnwantedEdges(eX4).Replace(" milliseconds", "")
        eX4 = CollapseRepeats(eX4).Trim()

        ' DAC wins over the "loper_es1_2" test, and "RP" is the fallback when neither substring is
        ' present.
        If source.IndexOf("TF_gi_Use_DAC") >= 0 Then
            eX3 = "DAC"
        Else
            If source.IndexOf("loper_es1_2") >= 0 Then
                eX3 = "RE"
            Else
                eX3 = "RP"
            End If
        End If
        ' Either substring selects the lower current, and any other text gets the default.
        If source.IndexOf("RP_50uM") >= 0 Or source.IndexOf("es1_4") >= 0 Then
            eXCurrent = "1.5 mA"
        Else
            eXCurrent = "3mA"
        End If
        ' Runs after the DAC/RE/RP choice, so "RP_200uM" overrides every earlier result, including
        ' DAC.
        If source.IndexOf("RP_200uM") >= 0 Then
            eX3 = "C"
        End If
        eX1 = ""
        ' Each segment is appended with no separator after the trailing recipe number; for recipe
        ' 3 and "1.5 mA" this segment reads TF_Comment(3) = "1.5 mA", 3.
        eX1 = eX1 + "TF_Comment(" + CStr(recipe) + ") = """ + eXCurrent + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfMinSpec(" + CStr(recipe) + ") = """ + eXZ + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfVacuumSpec(" + CStr(recipe) + ") = """ + eX2 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfTimeSpec(" + CStr(recipe) + ") = """ + eX4 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "" + CStr(recipe) + ") = """ + eX3 + """, nb_recipes = max(nb_recipes, " + CStr(recipe) + ");"
        eX1 = eX1 + vbCrLf
        ' Only the success path clears the shared last result, and every early "0" return leaves
        ' it unchanged.
        Monitoring.SessionState.LastResult = ""
        Return eX1
    End Function

    ''' <summary>
    ''' Reads the pickup spec near the vacuum-sensor marker, then takes the tolerance and idle
    ''' timeout from a later section. Each of the three markers must be present, or the method
    ''' returns "0".
    ''' </summary>
    Private Function BuildSecondaryRecipeReport(ByVal recipe As Integer, ByVal source As String) As String
        Dim eXZ, eX0, eX1, eX2, eX3, eX4, eX5, eX6, eX7, eXCurrent As String
        eXZ = "" : eX2 = "" : eX4 = "" : eX3 = "" : eXCurrent = "" : eX6 = "" : eX7 = "" : eX0 = "" : eX5 = "" : Dim pos = 0
        pos = source.IndexOf("detect vacuum sensor is using.##ST##")
        If (pos < 0) Then Return "0"
        source = source.Substring(pos)
        TryExtractBetween(source, "TF_nPickupVacuumSpec", vbCrLf, eXZ)
        eXZ = SanitizeResponse(eXZ)
        eXZ = TrimUnwantedEdges(eXZ)
        ' Narrows the text again, so the tolerance, timeout and classification lookups below see
        ' only the section after this heading.
        pos = source.IndexOf("Min wait time /hopper queue")
        If (pos < 0) Then Return "0"
        source = source.Substring(pos)
        pos = source.IndexOf("##ST")
        If (pos < 0) Then Return "0"
        ' Starting one character past the found "##ST" skips its leading '#', and the search for
        ' the remaining keys begins from there.
        source = source.Substring(pos + 1)
        TryExtractBetween(source, "TF_nMinVacuumTolerance", vbCrLf, eX2)
        eX2 = eX2.Replace("* 1000", "").Replace("/1000", "").Trim()
        eX2 = SanitizeResponse(eX2)
        eX2 = CollapseRepeats(eX2).Trim()
        eX2 = TrimResponsePrefix(eX2).Trim()
        TryExtractBetween(source, "TF_gsPickupActuatorToIdleTimeout", vbCrLf, eX4)
        eX4 = SanitizeResponse(eX4)
        eX4 = TrimUnwantedEdges(eX4).Replace(" milliseconds", "")
        eX4 = CollapseRepeats(eX4).Trim()

        If source.IndexOf("TF_gi_Use_DAC") >= 0 Then
            eX3 = "DAC"
        Else
            If source.IndexOf("loper_es1_2") >= 0 Then
                eX3 = "RE"
            Else
                eX3 = "RP"
            End If
        End If
        If source.IndexOf("RP_50uM") >= 0 Or source.IndexOf("es1_4") >= 0 Then
            eXCurrent = "1.5 mA"
        Else
            eXCurrent = "3mA"
        End If
        eX1 = ""
        eX1 = eX1 + "TF_Comment(" + CStr(recipe) + ") = """ + eXCurrent + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfMinSpec(" + CStr(recipe) + ") = """ + eXZ + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfVacuumSpec(" + CStr(recipe) + ") = """ + eX2 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfTimeSpec(" + CStr(recipe) + ") = """ + eX4 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "" + CStr(recipe) + ") = """ + eX3 + """, nb_recipes = max(nb_recipes, " + CStr(recipe) + ");"
        eX1 = eX1 + vbCrLf
        Monitoring.SessionState.LastResult = ""
        Return eX1
    End Function

    ''' <summary>
    ''' Follows the primary layout but reads the total vacuum spec with no fallback key and no
    ''' tolerance suffix. It takes its timeout from the pickup-actuator-to-idle key and has no
    ''' "RP_200uM" override.
    ''' </summary>
    Private Function BuildTertiaryReport(ByVal recipe As Integer, ByVal source As String) As String
        Dim eXZ, eX0, eX1, eX2, eX3, eX4, eX5, eX6, eX7, eXCurrent As String
        eXZ = "" : eX2 = "" : eX4 = "" : eX3 = "" : eXCurrent = "" : eX6 = "" : eX7 = "" : eX0 = "" : eX5 = "" : Dim pos = 0
        pos = source.IndexOf("PISTON UP MOTION##ST##")
        If (pos < 0) Then Return "0"
        source = source.Substring(pos)
        TryExtractBetween(source, "TF_gsPistonToUpTimeout", vbCrLf, eXZ)
        eXZ = SanitizeResponse(eXZ)
        eXZ = TrimUnwantedEdges(eXZ)
        TryExtractBetween(source, "TF_nTotVacuumSpec", vbCrLf, eX2)
        eX2 = eX2.Replace("* 1000", "").Replace("/1000", "").Trim()
        eX2 = SanitizeResponse(eX2)
        eX2 = CollapseRepeats(eX2).Trim()
        eX2 = TrimResponsePrefix(eX2).Trim()

        TryExtractBetween(source, "TF_gsPickupActuatorToIdleTimeout", vbCrLf, eX4)
        eX4 = SanitizeResponse(eX4)
        eX4 = TrimUnwantedEdges(eX4).Replace(" milliseconds", "")
        eX4 = CollapseRepeats(eX4).Trim()
        pos = source.IndexOf("PISTON UP MOTION##ST##")
        If (pos < 0) Then Return "0"
        source = source.Substring(pos)
        If source.IndexOf("TF_gi_Use_DAC") >= 0 Then
            eX3 = "DAC"
        Else
            If source.IndexOf("loper_es1_2") >= 0 Then
                eX3 = "RE"
            Else
                eX3 = "RP"
            End If
        End If
        If source.IndexOf("RP_50uM") >= 0 Or source.IndexOf("es1_4") >= 0 Then
            eXCurrent = "1.5 mA"
        Else
            eXCurrent = "3 mA"
        End If
        eX1 = ""
        eX1 = eX1 + "TF_Comment(" + CStr(recipe) + ") = """ + eXCurrent + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfMinSpec(" + CStr(recipe) + ") = """ + eXZ + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfVacuumSpec(" + CStr(recipe) + ") = """ + eX2 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "TF_nRightConfTimeSpec(" + CStr(recipe) + ") = """ + eX4 + """, " + CStr(recipe) + ""
        eX1 = eX1 + "" + CStr(recipe) + ") = """ + eX3 + """, nb_recipes = max(nb_recipes, " + CStr(recipe) + ");"
        eX1 = eX1 + vbCrLf
        Monitoring.SessionState.LastResult = ""
        Return eX1
    End Function
End Class
End Namespace
