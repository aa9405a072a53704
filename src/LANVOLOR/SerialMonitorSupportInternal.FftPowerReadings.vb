' Turns a raw serial device response into a fixed-order text record for one serial number, in two
' variants that differ in the marker and delimiter strings they use and in how many fallback
' extractions they try. Each variant searches the response for marker strings to pick a mode and
' an fftMax label. It extracts attenuation, an extra value and a watt reading between delimiter
' pairs through TryExtractBetween, then cleans them with the shared SanitizeResponse,
' TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix helpers. It joins five serial-tagged
' fields into the record, and both variants also write Monitoring.SessionState.LastResult, state
' shared with the rest of the class.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Management
Imports System.Web.HttpUtility
Imports System.Web
Imports LANVOLOR.mdlGeneral


Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' The order of the checks below decides the result. The first If/ElseIf chains only set
    ''' defaults, and each later standalone If overwrites them, so when several markers appear the
    ''' last matching check wins. For example, a response carrying both the WR and M markers ends
    ''' with the M mode.
    ''' </summary>
    Private Function BuildSerialRecord(serialNo As Integer, ByVal response As String) As String
        Dim extraValue As String = ""
        Dim wattReading As String = ""
        Dim attenuation As String = ""
        Dim mode As String = ""
        Dim fftMax As String = ""
        Dim record As String = ""
        Dim cutPos As Integer = 0

        ' IndexOf(String) without a StringComparison argument compares using the current culture,
        ' so marker matching can depend on the machine's culture settings.
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165104)) >= 0 Then
            mode = StringTable.StringTable.HvPHXslaSw0(165112)
        ElseIf response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165118)) >= 0 Then
            mode = StringTable.StringTable.HvPHXslaSw0(165126)
        Else
            mode = StringTable.StringTable.HvPHXslaSw0(165132)
        End If
        ' In VB, Or does not short-circuit, so both IndexOf calls in the ElseIf below run; either
        ' marker selects the same label.
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165138)) >= 0 Then
            'FFT_max
            fftMax = StringTable.StringTable.HvPHXslaSw0(165146)
        ElseIf (response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165152)) >= 0) Or (response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165160)) >= 0) Then
            'FFT7
            fftMax = StringTable.StringTable.HvPHXslaSw0(165168)
        Else
            fftMax = StringTable.StringTable.HvPHXslaSw0(165174)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165180)) >= 0 Then
            'WR
            mode = StringTable.StringTable.HvPHXslaSw0(165192)
        End If
        ' Opt and Reaper-with-dBm only ever replace fftMax, and because the dBm check comes second
        ' it wins when both markers occur.
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165198)) >= 0 Then
            'Opt
            fftMax = StringTable.StringTable.HvPHXslaSw0(165208)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165214)) >= 0 Then
            'Reaper with dBm
            fftMax = StringTable.StringTable.HvPHXslaSw0(165226)
        End If
        ' These checks, like WR above, only touch mode; M is tested last, so its value takes
        ' precedence over WR, V and uV.
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165232)) >= 0 Then
            'Reaper with V
            mode = StringTable.StringTable.HvPHXslaSw0(165244)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165250)) >= 0 Then
            'Reaper with uV
            mode = StringTable.StringTable.HvPHXslaSw0(165264)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165270)) >= 0 Then
            'M
            mode = StringTable.StringTable.HvPHXslaSw0(165284)
        End If
        ' Attenuation is first looked up between one delimiter pair; the alternate pair below is
        ' tried only when this attempt leaves attenuation empty.
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165290), StringTable.StringTable.HvPHXslaSw0(165316), attenuation)
        If attenuation.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165322), StringTable.StringTable.HvPHXslaSw0(165348), attenuation)
        End If
        ' Sanitizing runs before edge trimming and the removal of one more string, and repeat
        ' collapsing runs last so it sees the already reduced text.
        attenuation = SanitizeResponse(attenuation)
        attenuation = TrimUnwantedEdges(attenuation).Replace(StringTable.StringTable.HvPHXslaSw0(165354), "")
        attenuation = CollapseRepeats(attenuation).Trim
        ' Unlike attenuation and the watt reading, the extra value has a single delimiter pair
        ' with no fallback, and it skips CollapseRepeats.
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165360), StringTable.StringTable.HvPHXslaSw0(165388), extraValue)
        extraValue = SanitizeResponse(extraValue)
        extraValue = TrimUnwantedEdges(extraValue)
        ' Two delimiter pairs are tried for the watt reading, the second only when the first
        ' yields an empty string.
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165394), StringTable.StringTable.HvPHXslaSw0(165410), wattReading)
        If wattReading.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165426), StringTable.StringTable.HvPHXslaSw0(165442), wattReading)
        End If

        ' Everything from the first occurrence of a cut marker onward is dropped. For example, if
        ' the marker starts at index 5 of a 12-character reading, Substring(0, 5) keeps characters
        ' 0 to 4. When the marker is missing, IndexOf returns -1 and the reading stays whole.
        cutPos = wattReading.IndexOf(StringTable.StringTable.HvPHXslaSw0(165448))
        If cutPos >= 0 Then
            wattReading = wattReading.Substring(0, cutPos)
        End If
        ' One string is deleted and another is swapped for a replacement before trimming; this
        ' comes after the cut, so the cut marker is searched in the unmodified extraction.
        wattReading = wattReading.Replace(StringTable.StringTable.HvPHXslaSw0(165464), "").Replace(StringTable.StringTable.HvPHXslaSw0(165470), StringTable.StringTable.HvPHXslaSw0(165476)).Trim
        wattReading = SanitizeResponse(wattReading)
        wattReading = CollapseRepeats(wattReading).Trim
        ' TrimResponsePrefix runs last, after sanitizing and repeat collapsing, with a final Trim
        ' on its output.
        wattReading = TrimResponsePrefix(wattReading).Trim

        record = ""
        ' Each of the five lines wraps one value between pieces that both embed serialNo, so with
        ' serialNo 7 every field carries 7 twice; the & operator converts the Integer to text.
        ' Field order is fftMax, extraValue, wattReading, attenuation, mode.
        record += StringTable.StringTable.HvPHXslaSw0(165482) & serialNo & StringTable.StringTable.HvPHXslaSw0(165500) & fftMax & StringTable.StringTable.HvPHXslaSw0(165506) & serialNo & StringTable.StringTable.HvPHXslaSw0(165526)
        record += StringTable.StringTable.HvPHXslaSw0(165532) & serialNo & StringTable.StringTable.HvPHXslaSw0(165544) & extraValue & StringTable.StringTable.HvPHXslaSw0(165550) & serialNo & StringTable.StringTable.HvPHXslaSw0(165564)
        record += StringTable.StringTable.HvPHXslaSw0(165570) & serialNo & StringTable.StringTable.HvPHXslaSw0(165584) & wattReading & StringTable.StringTable.HvPHXslaSw0(165590) & serialNo & StringTable.StringTable.HvPHXslaSw0(165606)
        record += StringTable.StringTable.HvPHXslaSw0(165612) & serialNo & StringTable.StringTable.HvPHXslaSw0(165628) & attenuation & StringTable.StringTable.HvPHXslaSw0(165634) & serialNo & StringTable.StringTable.HvPHXslaSw0(165652)
        record += StringTable.StringTable.HvPHXslaSw0(165658) & serialNo & StringTable.StringTable.HvPHXslaSw0(165672) & mode & StringTable.StringTable.HvPHXslaSw0(165678) & serialNo & StringTable.StringTable.HvPHXslaSw0(165694)
        ' A closing piece ends the record after the five fields.
        record += StringTable.StringTable.HvPHXslaSw0(165700)
        ' Setting the shared LastResult is a side effect of building the record and does not
        ' depend on what was extracted.
        Monitoring.SessionState.LastResult = StringTable.StringTable.HvPHXslaSw0(165772)
        Return record
    End Function

    ''' <summary>
    ''' Follows the same flow as BuildSerialRecord with its own marker and delimiter strings.
    ''' Attenuation has only one delimiter pair here, while the watt reading gets up to three
    ''' attempts.
    ''' </summary>
    Private Function BuildAlternateSerialRecord(serialNo As Integer, ByVal response As String) As String
        Dim extraValue As String = ""
        Dim wattReading As String = ""
        Dim attenuation As String = ""
        Dim mode As String = ""
        Dim fftMax As String = ""
        Dim record As String = ""
        Dim cutPos As Integer = 0

        ' As in BuildSerialRecord, these chains set defaults and the standalone checks below
        ' override them, so the last matching marker wins.
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165782)) >= 0 Then
            mode = StringTable.StringTable.HvPHXslaSw0(165790)
        ElseIf response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165796)) >= 0 Then
            mode = StringTable.StringTable.HvPHXslaSw0(165804)
        Else
            mode = StringTable.StringTable.HvPHXslaSw0(165810)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165816)) >= 0 Then
            'FFT_max
            fftMax = StringTable.StringTable.HvPHXslaSw0(165824)
        ElseIf (response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165830)) >= 0) Or (response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165838)) >= 0) Then
            'FFT6
            fftMax = StringTable.StringTable.HvPHXslaSw0(165846)
        Else
            fftMax = StringTable.StringTable.HvPHXslaSw0(165852)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165858)) >= 0 Then
            'WR
            mode = StringTable.StringTable.HvPHXslaSw0(165870)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165876)) >= 0 Then
            'Opt
            fftMax = StringTable.StringTable.HvPHXslaSw0(165886)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165892)) >= 0 Then
            'Reaper with dBm
            fftMax = StringTable.StringTable.HvPHXslaSw0(165904)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165910)) >= 0 Then
            'Reaper with V
            mode = StringTable.StringTable.HvPHXslaSw0(165922)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165928)) >= 0 Then
            'Reaper with uV
            mode = StringTable.StringTable.HvPHXslaSw0(165942)
        End If
        If response.IndexOf(StringTable.StringTable.HvPHXslaSw0(165948)) >= 0 Then
            'M
            mode = StringTable.StringTable.HvPHXslaSw0(165962)
        End If
        ' There is no fallback here: if this single delimiter pair finds nothing, attenuation
        ' still goes through the same cleaning steps and into the record.
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165968), StringTable.StringTable.HvPHXslaSw0(165980), attenuation)
        attenuation = SanitizeResponse(attenuation)
        attenuation = TrimUnwantedEdges(attenuation).Replace(StringTable.StringTable.HvPHXslaSw0(165986), "")
        attenuation = CollapseRepeats(attenuation).Trim
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(165992), StringTable.StringTable.HvPHXslaSw0(166006), extraValue)
        extraValue = SanitizeResponse(extraValue)
        extraValue = TrimUnwantedEdges(extraValue)
        ' Up to three delimiter pairs are tried in turn, each later one only while wattReading is
        ' still empty.
        TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(166012), StringTable.StringTable.HvPHXslaSw0(166024), wattReading)
        If wattReading.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(166036), StringTable.StringTable.HvPHXslaSw0(166048), wattReading)
        End If
        If wattReading.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.HvPHXslaSw0(166064), StringTable.StringTable.HvPHXslaSw0(166076), wattReading)
        End If

        ' This is the same cut as in BuildSerialRecord: text from the first cut marker on is
        ' discarded, and a -1 from IndexOf leaves the reading unchanged.
        cutPos = wattReading.IndexOf(StringTable.StringTable.HvPHXslaSw0(166082))
        If cutPos >= 0 Then
            wattReading = wattReading.Substring(0, cutPos)
        End If
        wattReading = wattReading.Replace(StringTable.StringTable.HvPHXslaSw0(166098), "").Replace(StringTable.StringTable.HvPHXslaSw0(166104), StringTable.StringTable.HvPHXslaSw0(166110)).Trim
        wattReading = SanitizeResponse(wattReading)
        wattReading = CollapseRepeats(wattReading).Trim
        wattReading = TrimResponsePrefix(wattReading).Trim

        record = ""
        ' The record layout follows BuildSerialRecord's five fields in the same order, built from
        ' this variant's own template pieces.
        record += StringTable.StringTable.HvPHXslaSw0(166116) & serialNo & StringTable.StringTable.HvPHXslaSw0(166134) & fftMax & StringTable.StringTable.HvPHXslaSw0(166140) & serialNo & StringTable.StringTable.HvPHXslaSw0(166160)
        record += StringTable.StringTable.HvPHXslaSw0(166166) & serialNo & StringTable.StringTable.HvPHXslaSw0(166178) & extraValue & StringTable.StringTable.HvPHXslaSw0(166184) & serialNo & StringTable.StringTable.HvPHXslaSw0(166198)
        record += StringTable.StringTable.HvPHXslaSw0(166204) & serialNo & StringTable.StringTable.HvPHXslaSw0(166218) & wattReading & StringTable.StringTable.HvPHXslaSw0(166224) & serialNo & StringTable.StringTable.HvPHXslaSw0(166240)
        record += StringTable.StringTable.HvPHXslaSw0(166246) & serialNo & StringTable.StringTable.HvPHXslaSw0(166262) & attenuation & StringTable.StringTable.HvPHXslaSw0(166268) & serialNo & StringTable.StringTable.HvPHXslaSw0(166286)
        record += StringTable.StringTable.HvPHXslaSw0(166292) & serialNo & StringTable.StringTable.HvPHXslaSw0(166306) & mode & StringTable.StringTable.HvPHXslaSw0(166312) & serialNo & StringTable.StringTable.HvPHXslaSw0(166328)
        record += StringTable.StringTable.HvPHXslaSw0(166334)
        ' Like the first builder, this overwrites the shared LastResult as a side effect before
        ' returning.
        Monitoring.SessionState.LastResult = StringTable.StringTable.HvPHXslaSw0(166406)
        Return record
    End Function

End Class
End Namespace
