' Turns one chunk of scan text into a tagged five-field status record, and the two builders follow
' the same steps but read different StringTable entries. Each first sets the operation and
' encryption values by testing scanText for marker substrings. It then pulls name, signal and
' access point text from between marker pairs and runs each through the same helper chain. Finally
' it joins the five values in a fixed order inside tags numbered with entryNo. Both builders
' overwrite the shared Monitoring.SessionState.LastResult, so it reflects whichever ran last, and
' a null scanText throws at the first IndexOf call.
Imports System
Imports System.Data
Imports System.Math
Imports System.IO.Ports
Imports System.Text
Imports System.Threading.Thread
Imports System.Environment
Imports System.Windows.Forms

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

#Region "1540R2"
    ''' <summary>
    ''' Builds one numbered status block from scanText. entryNo goes into every opening and closing
    ''' tag so several blocks can share one report. A full block is always returned, with empty
    ''' fields where nothing matched, and the last-parse outcome is always recorded.
    ''' </summary>
    Private Function BuildPrimaryStatus(ByVal entryNo As Integer, ByVal scanText As String) As String
        Dim LOCrssi As String = ""
        Dim LOCssid As String = ""
        Dim LOCAPinfo As String = ""
        Dim LOCoperation As String = ""
        Dim LOCencryption As String = ""
        Dim LOCbitrate As String = ""
        Dim LOCquality As String = ""
        Dim LOCscan As String = ""
        Dim LOCmode As String = ""
        Dim i As Integer = 0
        Dim LOCresult As String

        ' This If/ElseIf/Else always sets a starting operation mode. The single checks further down
        ' may then replace it, and the last marker found in scanText wins. Reordering those checks
        ' changes the reported mode when scanText holds several markers.
        If scanText.IndexOf(StringTable.StringTable.GetString(115536)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115544)
        ElseIf scanText.IndexOf(StringTable.StringTable.GetString(115550)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115558)
        Else
            LOCoperation = StringTable.StringTable.GetString(115564)
        End If

        If scanText.IndexOf(StringTable.StringTable.GetString(115570)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115578)
        End If
        ' Both branches of this If/Else assign, so encryption always holds a value from here on.
        ' Only the later single checks can replace it, and among those the last one whose marker
        ' appears in scanText wins.
        If scanText.IndexOf(StringTable.StringTable.GetString(115584)) >= 0 Or scanText.IndexOf(StringTable.StringTable.GetString(115592)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115600)
        Else
            LOCencryption = StringTable.StringTable.GetString(115606)
        End If
        ' The checks below write two separate fields, so moving an encryption check past an
        ' operation check changes nothing. Only the order among checks of the same field decides
        ' what is reported.
        If scanText.IndexOf(StringTable.StringTable.GetString(115612)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115624)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115630)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115640)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115646)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115658)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115664)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115676)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115682)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115696)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115702)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115716)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115722)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(115734)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115740)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115750)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(115756)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(115780)
        End If

        ' The name gets two replacements and then the helper chain, with Trim after the last two
        ' helpers. It may still be extended with the mode text further down, so the value here is
        ' not yet final.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(115786), StringTable.StringTable.GetString(115802), LOCssid)
        LOCssid = LOCssid.Replace(StringTable.StringTable.GetString(115818), StringTable.StringTable.GetString(115824)).Replace(StringTable.StringTable.GetString(115830), StringTable.StringTable.GetString(115836))
        LOCssid = SanitizeResponse(LOCssid)
        LOCssid = CollapseRepeats(LOCssid).Trim()
        LOCssid = TrimResponsePrefix(LOCssid).Trim()

        ' One marker string is removed from the signal text before the helper chain. Unlike the
        ' name, this field ends with TrimUnwantedEdges instead of String.Trim.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(115842), StringTable.StringTable.GetString(115856), LOCrssi)
        LOCrssi = LOCrssi.Replace(StringTable.StringTable.GetString(115862), "")
        LOCrssi = SanitizeResponse(LOCrssi)
        LOCrssi = CollapseRepeats(LOCrssi)
        LOCrssi = TrimUnwantedEdges(LOCrssi)

        ' The second marker pair is tried only when the access point text is still empty after the
        ' first attempt, so the first pair takes precedence whenever both could match.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(115878), StringTable.StringTable.GetString(115894), LOCAPinfo)
        If LOCAPinfo.Equals("") Then
            TryExtractBetween(scanText, StringTable.StringTable.GetString(115900), StringTable.StringTable.GetString(115916), LOCAPinfo)
        End If
        LOCAPinfo = SanitizeResponse(LOCAPinfo)
        LOCAPinfo = TrimUnwantedEdges(LOCAPinfo).Replace(StringTable.StringTable.GetString(115922), "")
        LOCAPinfo = CollapseRepeats(LOCAPinfo).Trim()

        ' Mode uses the same first-pair-then-fallback lookup, then has two marker strings removed
        ' before SanitizeResponse and CollapseRepeats.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(115928), StringTable.StringTable.GetString(115944), LOCmode)
        If LOCmode.Equals("") Then
            TryExtractBetween(scanText, StringTable.StringTable.GetString(115960), StringTable.StringTable.GetString(115972), LOCmode)
        End If
        LOCmode = LOCmode.Replace(StringTable.StringTable.GetString(115980), "")
        LOCmode = LOCmode.Replace(StringTable.StringTable.GetString(116002), "")
        LOCmode = SanitizeResponse(LOCmode)
        LOCmode = CollapseRepeats(LOCmode)
        ' Mode is never emitted as its own field. When it is non-empty it is appended to the name
        ' after a separator string, so name X and mode Y give X, then the separator, then Y, and
        ' CollapseRepeats runs again over the joined text. An empty mode leaves the name
        ' unchanged.
        If Not LOCmode.Equals("") Then
            LOCssid = LOCssid & StringTable.StringTable.GetString(116026) & LOCmode
            LOCssid = CollapseRepeats(LOCssid)
        End If

        ' Fields are emitted as encryption, signal, name, access point info, operation. Each field
        ' is an opening tag carrying entryNo, the value, and a closing tag carrying entryNo. For
        ' example, entryNo = 2 puts 2 into all ten tags.
        LOCresult = ""
        LOCresult = LOCresult & StringTable.StringTable.GetString(116032) & entryNo & StringTable.StringTable.GetString(116050) & LOCencryption & StringTable.StringTable.GetString(116056) & entryNo & StringTable.StringTable.GetString(116076)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116082) & entryNo & StringTable.StringTable.GetString(116094) & LOCrssi & StringTable.StringTable.GetString(116100) & entryNo & StringTable.StringTable.GetString(116114)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116120) & entryNo & StringTable.StringTable.GetString(116134) & LOCssid & StringTable.StringTable.GetString(116140) & entryNo & StringTable.StringTable.GetString(116156)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116162) & entryNo & StringTable.StringTable.GetString(116178) & LOCAPinfo & StringTable.StringTable.GetString(116184) & entryNo & StringTable.StringTable.GetString(116202)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116208) & entryNo & StringTable.StringTable.GetString(116222) & LOCoperation & StringTable.StringTable.GetString(116228) & entryNo & StringTable.StringTable.GetString(116244)
        ' This closing string is appended once per block, after the fifth field, not once per
        ' field.
        LOCresult &= StringTable.StringTable.GetString(116250)

        ' This is set on every call, whether or not any field was found in scanText.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(116322)
        Return LOCresult
    End Function

    ''' <summary>
    ''' Builds a numbered status block like BuildPrimaryStatus, but with its own StringTable entries
    ''' and a different field lookup. The name tries three marker pairs and gets no mode suffix, and
    ''' the signal text gets no marker removal before the helper chain. Output order, tag numbering
    ''' and the LastResult write match the primary builder, and a full block is returned even when
    ''' nothing matches.
    ''' </summary>
    Private Function BuildSecondaryStatus(ByVal entryNo As Integer, ByVal scanText As String) As String
        Dim LOCrssi As String = ""
        Dim LOCssid As String = ""
        Dim LOCAPinfo As String = ""
        Dim LOCoperation As String = ""
        Dim LOCencryption As String = ""
        Dim LOCbitrate As String = ""
        Dim LOCquality As String = ""
        Dim LOCscan As String = ""
        Dim LOCmode As String = ""
        Dim i As Integer = 0
        Dim LOCresult As String

        ' The flag logic matches the primary builder. The If/ElseIf/Else gives operation a
        ' starting value, the encryption If/Else always assigns, and among the later single checks
        ' the last matching one for each field wins.
        If scanText.IndexOf(StringTable.StringTable.GetString(116332)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116340)
        ElseIf scanText.IndexOf(StringTable.StringTable.GetString(116346)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116354)
        Else
            LOCoperation = StringTable.StringTable.GetString(116360)
        End If

        If scanText.IndexOf(StringTable.StringTable.GetString(116366)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116374)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116380)) >= 0 Or scanText.IndexOf(StringTable.StringTable.GetString(116388)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116396)
        Else
            LOCencryption = StringTable.StringTable.GetString(116402)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116408)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116420)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116426)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116436)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116442)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116454)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116460)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116472)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116478)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116492)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116498)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116512)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116518)) >= 0 Then
            LOCoperation = StringTable.StringTable.GetString(116530)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116536)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116546)
        End If
        If scanText.IndexOf(StringTable.StringTable.GetString(116552)) >= 0 Then
            LOCencryption = StringTable.StringTable.GetString(116564)
        End If

        ' Up to three marker pairs are tried in order, each only while the name is still empty, so
        ' the earliest pair that yields text wins.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(116570), StringTable.StringTable.GetString(116588), LOCssid)
        If LOCssid.Equals("") Then
            TryExtractBetween(scanText, StringTable.StringTable.GetString(116604), StringTable.StringTable.GetString(116622), LOCssid)
        End If
        If LOCssid.Equals("") Then
            TryExtractBetween(scanText, StringTable.StringTable.GetString(116638), StringTable.StringTable.GetString(116654), LOCssid)
        End If
        ' Two replacements run before the helper chain. The name is then trimmed after
        ' CollapseRepeats and again after TrimResponsePrefix.
        LOCssid = LOCssid.Replace(StringTable.StringTable.GetString(116670), StringTable.StringTable.GetString(116688))
        LOCssid = LOCssid.Replace(StringTable.StringTable.GetString(116694), StringTable.StringTable.GetString(116708))
        LOCssid = SanitizeResponse(LOCssid)
        LOCssid = CollapseRepeats(LOCssid).Trim()
        LOCssid = TrimResponsePrefix(LOCssid).Trim()

        ' The signal text goes straight into the helper chain, without the marker removal that the
        ' primary builder applies.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(116714), StringTable.StringTable.GetString(116732), LOCrssi)
        LOCrssi = SanitizeResponse(LOCrssi)
        LOCrssi = CollapseRepeats(LOCrssi)
        LOCrssi = TrimUnwantedEdges(LOCrssi)

        ' As in the primary builder, the fallback pair is used only when the first attempt leaves
        ' the access point text empty.
        TryExtractBetween(scanText, StringTable.StringTable.GetString(116738), StringTable.StringTable.GetString(116754), LOCAPinfo)
        If LOCAPinfo.Equals("") Then
            TryExtractBetween(scanText, StringTable.StringTable.GetString(116760), StringTable.StringTable.GetString(116768), LOCAPinfo)
        End If
        LOCAPinfo = SanitizeResponse(LOCAPinfo)
        LOCAPinfo = TrimUnwantedEdges(LOCAPinfo).Replace(StringTable.StringTable.GetString(116774), "")
        LOCAPinfo = CollapseRepeats(LOCAPinfo).Trim()

        ' Fields are emitted in the same order and tag pattern as the primary builder, with
        ' entryNo in every opening and closing tag, then one closing string for the whole block.
        LOCresult = ""
        LOCresult = LOCresult & StringTable.StringTable.GetString(116780) & entryNo & StringTable.StringTable.GetString(116798) & LOCencryption & StringTable.StringTable.GetString(116804) & entryNo & StringTable.StringTable.GetString(116824)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116830) & entryNo & StringTable.StringTable.GetString(116842) & LOCrssi & StringTable.StringTable.GetString(116848) & entryNo & StringTable.StringTable.GetString(116862)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116868) & entryNo & StringTable.StringTable.GetString(116882) & LOCssid & StringTable.StringTable.GetString(116888) & entryNo & StringTable.StringTable.GetString(116904)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116910) & entryNo & StringTable.StringTable.GetString(116926) & LOCAPinfo & StringTable.StringTable.GetString(116932) & entryNo & StringTable.StringTable.GetString(116950)
        LOCresult = LOCresult & StringTable.StringTable.GetString(116956) & entryNo & StringTable.StringTable.GetString(116970) & LOCoperation & StringTable.StringTable.GetString(116976) & entryNo & StringTable.StringTable.GetString(116992)
        LOCresult &= StringTable.StringTable.GetString(116998)

        ' This is written on every call regardless of matches. Because the primary builder writes
        ' the same property, the value left there depends on which builder ran last.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(117070)
        Return LOCresult
    End Function

#End Region

End Class
End Namespace
