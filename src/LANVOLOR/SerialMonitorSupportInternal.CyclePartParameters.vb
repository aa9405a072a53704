' Turns a text reply from a device listing into a delimited record of five cycle parameters for
' one entry number. It does this by scanning the reply for known marker names and cutting out the
' text that follows them. The two builders share the same flag rules for rt and rck and the same
' cleanup helpers. The second builder only reads values found after a fixed chain of markers and
' returns an empty string when that chain is broken. Both builders overwrite
' Monitoring.SessionState.LastResult as a side effect.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds a five-field parameter record from listing text reply, with entryNo placed before and
    ''' after each field. The fields are rt, rc, rK, rtm and rck. LastResult is always set to the
    ''' same fixed record.
    ''' </summary>
    Private Function BuildDeviceInfo(ByVal entryNo As Integer, ByVal reply As String) As String

        Dim rx As Integer
        Dim rt As String
        Dim rts As String
        Dim rstmp As String
        Dim rc As String
        Dim rck As String
        Dim rK As String
        Dim rtm As String
        Dim s As String


        rc = ""
        rK = ""
        rtm = ""
        rck = ""
        rt = ""
        rstmp = ""
        rts = ""


        rx = 0

        ' "AUTO_CELAN_K" contains "CELAN_K", so it must be tested first: a reply with the AUTO
        ' form gets "21" instead of falling into the "5" branch.
        If reply.IndexOf("AUTO_CELAN_K") >= 0 Then
            rck = "21"
        ElseIf reply.IndexOf("CELAN_K") >= 0 Then
            rck = "5"
        Else
            rck = "1"
        End If


        If reply.IndexOf("MANUAL") >= 0 Then
            rt = "C"
        End If

        ' After these two tests rt is always "C" or "0". A reply with "MANUAL" but none of the F2
        ' markers keeps "C". A reply with neither gets "0".
        If reply.IndexOf("F2_GEN_PRO_CONST") >= 0 Or reply.IndexOf("F2_GEN_PRO_SUA_CONST") >= 0 Then
            rt = "C"
        ElseIf reply.IndexOf("MANUAL") < 0 Then
            rt = "0"
        End If

        ' Each test below overwrites what came before, so the last matching marker wins. For
        ' example, a reply holding both "CELAN_K" and "CY80W49_RCYCO_MANUAL_ESTIVAL_100" ends with
        ' rck "26". Because IndexOf is case-sensitive, the "_Manual" marker does not count as
        ' "MANUAL".
        If reply.IndexOf("rcyVar_Calan_k") >= 0 Then
            rck = "5"
        End If

        If reply.IndexOf("rcyVar_Consum_k") >= 0 Then
            rt = "21"
        End If

        If reply.IndexOf("bRCYCON_UserCicle123") >= 0 Then
            rt = "20"
        End If

        If reply.IndexOf("rcyC80h_CICLU_CLATIRE_MANUAL") >= 0 Then
            rck = "22"
        End If

        If reply.IndexOf("CY80W_RCYCO_MANUAL_ESTIVAL") >= 0 Then
            rck = "23"
        End If

        If reply.IndexOf("CY80H48_RCYCO_MANUAL_100") >= 0 Then
            rck = "25"
        End If

        If reply.IndexOf("CY80W49_RCYCO_MANUAL_ESTIVAL_100") >= 0 Then
            rck = "26"
        End If

        If reply.IndexOf("CY80H10_ClatireSprijin123_Manual") >= 0 Then
            rt = "27"
        End If

        ' The type value is the text between the marker and the next ";". It is then passed
        ' through the cleanup helpers, and slashes are removed.
        TryExtractBetween(reply, "int RCSCR_RCYCO_TYPE", ";", rtm)
        rtm = SanitizeResponse(rtm)

        rtm = TrimUnwantedEdges(rtm).Replace("/", "")
        rtm = CollapseRepeats(rtm).Trim

        ' This fallback runs only when the type value is left empty after the table text is
        ' removed. It then looks for a second marker, cuts at an end marker, and keeps the text
        ' from the last match of another token onward.
        If rtm.Replace(StringTable.GetString(159396), "").Equals("") Then
            rx = reply.IndexOf(StringTable.GetString(159402))
            If rx >= 0 Then
                rstmp = reply.Substring(rx)
                rx = rstmp.IndexOf(StringTable.GetString(159424))
                ' The check rx > 1 guards Substring(0, rx - 1), which also drops the one character
                ' just before the end marker.
                If rx > 1 Then
                    rstmp = rstmp.Substring(0, rx - 1)
                    rx = rstmp.LastIndexOf(StringTable.GetString(159430))
                    If rx >= 0 Then
                        rstmp = rstmp.Substring(rx)
                        rstmp = SanitizeResponse(rstmp)
                        rstmp = TrimUnwantedEdges(rstmp).Replace(StringTable.GetString(159436), "")
                        rstmp = CollapseRepeats(rstmp).Trim
                        ' The fallback value is used only when it parses above 1000. A parse
                        ' result of 950, or of zero for non-numeric text, leaves rtm unchanged.
                        If ParseIntegerOrZero(rstmp) > 1000 Then
                            rtm = rstmp
                        End If
                    End If
                End If
            End If
        End If

        TryExtractBetween(reply, "int rcyC_rcyK_k", ";", rK)
        rK = SanitizeResponse(rK)
        rK = CollapseRepeats(rK).Trim
        rK = TrimResponsePrefix(rK).Trim


        TryExtractBetween(reply, "rcyC_o80h_CyclePartDuration[0]", ";", rc)
        rc = SanitizeResponse(rc)
        rc = CollapseRepeats(rc)
        rc = TrimUnwantedEdges(rc)


        ' Only the text before the first "=" in this field is kept. If that part is non-empty, it
        ' is added to rK, so a rK of "4" and an rts of "12" give "4 / 12".
        TryExtractBetween(reply, "rcyCON_CpdI_CyclesSupervised", ";", rts)

        rx = rts.IndexOf("=")
        If rx >= 0 Then
            rts = rts.Substring(0, rx)
        End If
        rts = SanitizeResponse(rts)
        rts = CollapseRepeats(rts)

        If rts.Equals("") = False Then
            rK = rK + " / " + rts
            rK = CollapseRepeats(rK)
        End If

        s = ""

        ' Each of the five values (rt, rc, rK, rtm, rck) is placed between table fragments, with
        ' entryNo on both sides, in a fixed order.
        s = s & StringTable.GetString(159528) & entryNo & StringTable.GetString(159546) & rt & StringTable.GetString(159552) & entryNo & StringTable.GetString(159572)
        s = s & StringTable.GetString(159578) & entryNo & StringTable.GetString(159590) & rc & StringTable.GetString(159596) & entryNo & StringTable.GetString(159610)
        s = s & StringTable.GetString(159616) & entryNo & StringTable.GetString(159630) & rK & StringTable.GetString(159636) & entryNo & StringTable.GetString(159652)
        s = s & StringTable.GetString(159658) & entryNo & StringTable.GetString(159674) & rtm & StringTable.GetString(159680) & entryNo & StringTable.GetString(159698)
        s = s & StringTable.GetString(159704) & entryNo & StringTable.GetString(159718) & rck & StringTable.GetString(159724) & entryNo & StringTable.GetString(159740)
        s = s & StringTable.GetString(159746)
        Monitoring.SessionState.LastResult = "$DNA1311600,00000,00000,00000,00000,00000,00000,00000,00000,00000,00000;"

        Return s

    End Function
    ''' <summary>
    ''' Works like BuildDeviceInfo, but it reads rK and rc from the part of the reply that follows a
    ''' fixed sequence of markers. It returns an empty string when any marker in that sequence is
    ''' missing. It also returns an empty string when the type assignment is present but its value
    ''' holds nothing except "=". It has no numeric fallback for the type value.
    ''' </summary>
    Private Function BuildDeviceInfoAfterMarker(ByVal entryNo As Integer, ByVal reply As String) As String

        Dim rx As Integer
        Dim rt As String
        Dim rc As String
        Dim rck As String
        Dim rK As String
        Dim rtm As String
        Dim s As String


        rc = ""
        rK = ""
        rtm = ""
        rck = ""
        rt = ""


        rx = 0

        If reply.IndexOf("AUTO_CELAN_K") >= 0 Then
            rck = "21"
        ElseIf reply.IndexOf("CELAN_K") >= 0 Then
            rck = "5"
        Else
            rck = "1"
        End If


        If reply.IndexOf("MANUAL") >= 0 Then
            rt = "C"
        End If

        If reply.IndexOf("F2_GEN_PRO_CONST") >= 0 Or reply.IndexOf("F2_GEN_PRO_SUA_CONST") >= 0 Then
            rt = "C"
        ElseIf reply.IndexOf("MANUAL") < 0 Then
            rt = "0"
        End If

        If reply.IndexOf("rcyVar_Calan_k") >= 0 Then
            rck = "5"
        End If

        If reply.IndexOf("rcyVar_Consum_k") >= 0 Then
            rt = "21"
        End If

        If reply.IndexOf("bRCYCON_UserCicle123") >= 0 Then
            rt = "20"
        End If

        If reply.IndexOf("rcyC80h_CICLU_CLATIRE_MANUAL") >= 0 Then
            rck = "22"
        End If

        If reply.IndexOf("CY80W_RCYCO_MANUAL_ESTIVAL") >= 0 Then
            rck = "23"
        End If

        If reply.IndexOf("CY80H48_RCYCO_MANUAL_100") >= 0 Then
            rck = "25"
        End If

        If reply.IndexOf("CY80W49_RCYCO_MANUAL_ESTIVAL_100") >= 0 Then
            rck = "26"
        End If

        ' rtm is read from the whole reply, before the reply is cut down at the markers below.
        TryExtractBetween(reply, "int RCSCR_RCYCO_TYPE", ";", rtm)
        rtm = SanitizeResponse(rtm)

        rtm = TrimUnwantedEdges(rtm).Replace("/", "")
        rtm = CollapseRepeats(rtm).Trim

        ' The write marker must be found past position zero, and the extracted type must be blank
        ' once "=" is removed. Only then does the method give up early.
        If reply.IndexOf("write_param.int cFLR_F2_Cel_Clatire.RCSCR_RCYCO_TYPE") > 0 And rtm.Replace("=", "").Trim.Equals("") Then
            Return ""
        End If

        ' Each cut keeps the text from one character past the start of the match. Later searches
        ' therefore begin after that marker, so the KL_TYPE marker must come after RCYCO_TYPE.
        rx = reply.IndexOf("cFLR_F2_Cel_Clatire.RCSCR_RCYCO_TYPE")
        If rx < 0 Then
            Return ""
        Else
            reply = reply.Substring(rx + 1)
        End If

        rx = reply.IndexOf("cFLR_F2_Cel_Clatire.RCSCR_RCYCOKL_TYPE")
        If rx < 0 Then
            Return ""
        Else
            reply = reply.Substring(rx + 1)
        End If


        ' The temperature value is taken from the text after the KL_TYPE marker. A "[0]" entry
        ' that appears earlier in the reply is ignored.
        TryExtractBetween(reply, "bRCYCON_KL_o80h_CyclePartTemper[0]", ";", rK)
        rK = SanitizeResponse(rK)
        rK = CollapseRepeats(rK).Trim
        rK = TrimResponsePrefix(rK).Trim

        rx = reply.IndexOf("bRCYCON_KL_o80h_CyclePartTemper[1]")
        If rx < 0 Then
            Return ""
        Else
            reply = reply.Substring(rx + 1)
        End If

        ' By this point the reply begins just after the "[1]" match. Adding one leading character
        ' means a duration marker at the very start of that text is no longer at position zero.
        TryExtractBetween("a" & reply, "bRCYCON_KL_o80h_CyclePartDuration[0]", ";", rc)
        rc = SanitizeResponse(rc)
        rc = CollapseRepeats(rc)
        rc = TrimUnwantedEdges(rc)

        s = ""

        ' The record keeps the same field order as BuildDeviceInfo but uses its own set of table
        ' fragments.
        s = s & StringTable.GetString(160320) & entryNo & StringTable.GetString(160338) & rt & StringTable.GetString(160344) & entryNo & StringTable.GetString(160364)
        s = s & StringTable.GetString(160370) & entryNo & StringTable.GetString(160382) & rc & StringTable.GetString(160388) & entryNo & StringTable.GetString(160402)
        s = s & StringTable.GetString(160408) & entryNo & StringTable.GetString(160422) & rK & StringTable.GetString(160428) & entryNo & StringTable.GetString(160444)
        s = s & StringTable.GetString(160450) & entryNo & StringTable.GetString(160466) & rtm & StringTable.GetString(160472) & entryNo & StringTable.GetString(160490)
        s = s & StringTable.GetString(160496) & entryNo & StringTable.GetString(160510) & rck & StringTable.GetString(160516) & entryNo & StringTable.GetString(160532)
        s = s & StringTable.GetString(160538)
        Monitoring.SessionState.LastResult = "$DNA1311600,00000,00000,00000,00000,00000,00000,00000,00000,00000,00000;"

        Return s

    End Function

End Class
End Namespace
