' Three Private methods of the partial class turn one device response string into a report string
' for a device id. Each method narrows the response step by step with IndexOf and Substring and
' pulls values out with TryExtractBetween. Each value passes through SanitizeResponse and some of
' TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix, in a fixed order. The values are
' wrapped in StringTable fragments around the device id. On success each method also sets
' Monitoring.SessionState.LastResult; when a tag is missing it returns an error text instead and
' leaves LastResult untouched.
Imports System.Threading.Thread
Imports System.Drawing.Color
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO
Imports LANVOLOR.SerialMonitorSupportInternal
Imports System.Text
Imports System.Web


Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' Builds five report entries (beacon kind, serial number, MAC, IP, source mode) from a
    ''' response that must hold an &lt;env&gt; block followed by &lt;/sn&gt;; otherwise it returns
    ''' the "could not find" text.
    ''' </summary>
    Private Function BuildEnvironmentEntries(ByVal deviceId As Int32, ByVal response As String) As String
        Dim pos As Integer
        Dim spacePos As Integer
        Dim macAddress As String
        Dim sourceMode As String
        Dim beaconKind As String
        Dim ipAddress As String
        Dim report As String
        Dim serialNumber As String
        Dim envValue As String
        serialNumber = ""
        macAddress = ""
        ipAddress = ""
        sourceMode = ""
        beaconKind = ""
        envValue = ""
        spacePos = 0


        ' The source mode chosen here holds only if no "</sn>" appears anywhere in the response,
        ' because the next check overrides it to "selftsys".
        If response.IndexOf("<sn ") >= 0 Then
            sourceMode = "unihi"
            beaconKind = "bchn"
        Else
            sourceMode = "selftsys"
        End If

        If response.IndexOf("</sn>") >= 0 Then sourceMode = "selftsys"
        ' "<at " takes priority over "<ssbeacon ". If neither tag is present, beaconKind keeps
        ' what the "<sn " check gave it, which is "bchn" or empty.
        If response.IndexOf("<at ") >= 0 Then
            beaconKind = "bchn"
        ElseIf response.IndexOf("<ssbeacon ") >= 0 Then
            beaconKind = "hi"
        Else
        End If
        pos = 0
        pos = response.IndexOf("<env ")
        If pos < 0 Then Return "could not find <env>"
        ' Each cut below keeps the text from the found position on, so later searches only see
        ' what follows the earlier tag.
        response = response.Substring(pos)
        pos = response.IndexOf(StringTable.GetString(24390))
        If pos < 0 Then Return "could not find <env>"
        response = response.Substring(pos)
        pos = response.IndexOf("</env>")
        If pos < 0 Then Return "could not find <env>"
        envValue = response.Substring(0, pos)
        envValue = envValue.Replace(StringTable.GetString(24494), "")
        envValue = SanitizeResponse(envValue)
        spacePos = envValue.IndexOf(" ")
        ' Only a space after the first character truncates the value; at index 0 the leading space
        ' stays, and the later edge trimming has to deal with it.
        If 0 < spacePos Then envValue = envValue.Substring(0, spacePos).Trim
        envValue = envValue.Replace(StringTable.GetString(24516), "")
        envValue = TrimUnwantedEdges(envValue)
        envValue = CollapseRepeats(envValue)
        ' Skipping pos + 1 drops everything up to the "<" of "</env>". The serial number is then
        ' whatever lies between that point and "</sn>".
        response = response.Substring(pos + 1)
        pos = response.IndexOf("</sn>")
        If pos < 0 Then Return "could not find </sn>"
        serialNumber = response.Substring(0, pos)
        serialNumber = SanitizeResponse(serialNumber)
        serialNumber = TrimUnwantedEdges(serialNumber)
        serialNumber = CollapseRepeats(serialNumber)
        response = response.Substring(pos + 1)


        ' A serial number starting with "#:" is replaced by the env value. For example, serial
        ' "#:12" (length 4) with env "ABC123" (length 6) becomes "ABC123"; a 5-character env value
        ' would leave it unchanged.
        If 5 < envValue.Length And 3 < serialNumber.Length Then
            If serialNumber.Substring(0, 2).Equals("#:") Then
                serialNumber = envValue
            End If
        End If

        ' Extracted text may carry this marker, so the MAC cleanup below strips " <e_any>" and
        ' "<e_any> " before the other filters run.
        response = "<e_any>" & response
        TryExtractBetween(response, "<interface", "/>", macAddress)
        ' Falls back from <interface to <bssid and then to <sp_snmp. A tag is tried only while the
        ' result is still empty or contains "mac"; if all three fail, the last result is kept.
        If macAddress.Equals("") Or macAddress.IndexOf("mac") >= 0 Then
            TryExtractBetween(response, "<bssid", "/>", macAddress)
        End If
        If macAddress.Equals("") Or macAddress.IndexOf("mac") >= 0 Then
            TryExtractBetween(response, "<sp_snmp", "/>", macAddress)
        End If
        macAddress = macAddress.Replace(" <e_any>", "").Replace("<e_any> ", "").Trim
        macAddress = SanitizeResponse(macAddress)
        macAddress = CollapseRepeats(macAddress)
        macAddress = TrimResponsePrefix(macAddress)
        TryExtractBetween(response, "<ip ", "</ip>", ipAddress)
        ipAddress = SanitizeResponse(ipAddress)
        ipAddress = TrimUnwantedEdges(ipAddress)
        ' <ipv4 is read only when the <ip value is empty after sanitising and trimming, so a
        ' non-empty <ip always wins.
        If ipAddress.Equals("") Then
            TryExtractBetween(response, "<ipv4", "</ipv4>", ipAddress)
            ipAddress = SanitizeResponse(ipAddress)
            ipAddress = TrimUnwantedEdges(ipAddress)
        End If
        report = ""

        ' Each report line repeats one pattern: fragment, device id, fragment, value, fragment,
        ' device id, fragment. The closing fragment is added once after all the entries.
        report &= StringTable.GetString(24782) & deviceId & StringTable.GetString(24800) & beaconKind & StringTable.GetString(24806) & deviceId & StringTable.GetString(24826)
        report &= StringTable.GetString(24832) & deviceId & StringTable.GetString(24844) & serialNumber & StringTable.GetString(24850) & deviceId & StringTable.GetString(24864)
        report &= StringTable.GetString(24870) & deviceId & StringTable.GetString(24884) & macAddress & StringTable.GetString(24890) & deviceId & StringTable.GetString(24906)
        report &= StringTable.GetString(24912) & deviceId & StringTable.GetString(24928) & ipAddress & StringTable.GetString(24934) & deviceId & StringTable.GetString(24952)
        report &= StringTable.GetString(24958) & deviceId & StringTable.GetString(24972) & sourceMode & StringTable.GetString(24978) & deviceId & StringTable.GetString(24994)
        report &= StringTable.GetString(25000)
        Monitoring.SessionState.LastResult = "Info content: "

        Return report
    End Function

    ''' <summary>
    ''' Builds three entries (SSID, the text around the eth and ssid tags, and the connect value)
    ''' from a response that needs &lt;ssid&gt;, &lt;/connect&gt;, &lt;eth&gt; and a second
    ''' &lt;ssid&gt; in that order.
    ''' </summary>
    Private Function BuildConnectionEntries(ByVal deviceId As Int32, ByVal response As String) As String
        Dim pos As Integer
        Dim combined As String
        Dim ethPart As String
        Dim ssidPart As String
        Dim connectValue As String
        Dim report As String
        Dim ssidValue As String
        ssidValue = ""
        combined = ""
        connectValue = ""
        pos = 0
        ' The connect value is read from the whole response before any narrowing, so it may come
        ' from before the first <ssid>.
        TryExtractBetween(response, "<connect", ">", connectValue)
        connectValue = SanitizeResponse(connectValue)
        connectValue = TrimUnwantedEdges(connectValue)
        pos = response.IndexOf("<ssid>")
        If pos < 0 Then Return "could not find <ssid>"
        response = response.Substring(pos)
        TryExtractBetween(response, "<ssid>", "</ssid>", ssidValue)
        ssidValue = SanitizeResponse(ssidValue)
        ssidValue = TrimUnwantedEdges(ssidValue)
        ssidValue = CollapseRepeats(ssidValue)
        pos = response.IndexOf("</connect>")
        If pos < 0 Then Return "could not find </connect>"
        ' From here the response starts one character into "</connect>". The eth part is
        ' everything up to the next "<eth>".
        response = response.Substring(pos + 1)

        ethPart = ""
        ssidPart = ""
        pos = response.IndexOf("<eth>")
        If pos < 0 Then Return "could not find <eth>"
        ethPart = response.Substring(0, pos)
        ' Skipping pos + 1 leaves "eth>" at the start. That is why the ssid part, taken up to the
        ' next "<ssid>", can include the end of the eth tag and the text after it.
        response = response.Substring(pos + 1)
        pos = response.IndexOf("<ssid>")
        If pos < 0 Then Return "could not find <ssid>"
        ssidPart = response.Substring(0, pos)
        ' A part containing "Firmware" is dropped as a whole, so the combined value may come from
        ' only one part or be empty.
        If ethPart.IndexOf("Firmware") >= 0 Then ethPart = ""
        If ssidPart.IndexOf("Firmware") >= 0 Then ssidPart = ""
        combined = ethPart & ssidPart
        combined = combined.Replace("</eth>", "").Replace("<ssid>", StringTable.GetString(25364)).Trim
        combined = combined.Replace("</ssid>", "")
        combined = SanitizeResponse(combined)
        combined = CollapseRepeats(combined)
        combined = TrimResponsePrefix(combined)
        report = ""

        report &= StringTable.GetString(25380) & deviceId & StringTable.GetString(25392) & ssidValue & StringTable.GetString(25398) & deviceId & StringTable.GetString(25412)
        report &= StringTable.GetString(25418) & deviceId & StringTable.GetString(25432) & combined & StringTable.GetString(25438) & deviceId & StringTable.GetString(25454)
        report &= StringTable.GetString(25460) & deviceId & StringTable.GetString(25476) & connectValue & StringTable.GetString(25482) & deviceId & StringTable.GetString(25500)

        report &= StringTable.GetString(25506)
        Monitoring.SessionState.LastResult = "Info content: "

        Return report

    End Function

    ''' <summary>
    ''' Builds three entries (SSID block, MAC, IP) from a response that needs &lt;ssid&gt;, then
    ''' &lt;/ssid&gt;, then &lt;eth&gt;.
    ''' </summary>
    Private Function BuildAccessPointEntries(ByVal deviceId As Int32, ByVal response As String) As String
        Dim pos As Integer
        Dim macAddress As String
        Dim ipAddress As String
        Dim report As String
        Dim ssidBlock As String
        ssidBlock = ""
        macAddress = ""
        ipAddress = ""
        pos = 0
        pos = response.IndexOf("<ssid>")
        If pos < 0 Then Return "could not find <ssid>"
        response = response.Substring(pos)
        pos = response.IndexOf("</ssid>")
        If pos < 0 Then Return "could not find </ssid>"
        ' This cut keeps the "</ssid>" tag itself, so the SSID block starts at that closing tag
        ' and runs to "<eth>"; the sanitising steps that follow receive it with the tag.
        response = response.Substring(pos)
        pos = response.IndexOf("<eth>")
        If pos < 0 Then Return "could not find <eth>"
        ssidBlock = response.Substring(0, pos)
        ssidBlock = SanitizeResponse(ssidBlock)
        ssidBlock = TrimUnwantedEdges(ssidBlock)
        ssidBlock = CollapseRepeats(ssidBlock)
        response = response.Substring(pos + 1)
        response = "<e_any>" & response

        ' Unlike BuildEnvironmentEntries, the MAC tags here are closed by their full end tags
        ' rather than "/>", with the same fallback order and "mac" test.
        TryExtractBetween(response, "<interface", "</interface>", macAddress)
        If macAddress.Equals("") Or macAddress.IndexOf("mac") >= 0 Then
            TryExtractBetween(response, "<bssid", "</bssid>", macAddress)
        End If
        If macAddress.Equals("") Or macAddress.IndexOf("mac") >= 0 Then
            TryExtractBetween(response, "<sp_snmp", "</sp_snmp>", macAddress)
        End If
        macAddress = macAddress.Replace(" <e_any>", "").Replace("<e_any> ", "").Trim
        macAddress = SanitizeResponse(macAddress)
        macAddress = CollapseRepeats(macAddress)
        macAddress = TrimResponsePrefix(macAddress)
        TryExtractBetween(response, "<ip ", "</ip>", ipAddress)
        ipAddress = SanitizeResponse(ipAddress)
        ipAddress = TrimUnwantedEdges(ipAddress)
        If ipAddress.Equals("") Then
            TryExtractBetween(response, "<ipv4", "</ipv4>", ipAddress)
            ipAddress = SanitizeResponse(ipAddress)
            ipAddress = TrimUnwantedEdges(ipAddress)
        End If
        report = ""

        ' Same fragment pattern as the other builders, with three entries and one closing
        ' fragment.
        report &= StringTable.GetString(25942) & deviceId & StringTable.GetString(25954) & ssidBlock & StringTable.GetString(25960) & deviceId & StringTable.GetString(25974)
        report &= StringTable.GetString(25980) & deviceId & StringTable.GetString(25994) & macAddress & StringTable.GetString(26000) & deviceId & StringTable.GetString(26016)
        report &= StringTable.GetString(26022) & deviceId & StringTable.GetString(26038) & ipAddress & StringTable.GetString(26044) & deviceId & StringTable.GetString(26062)

        report &= StringTable.GetString(26068)
        Monitoring.SessionState.LastResult = "Info content: "

        Return report

    End Function
End Class
End Namespace
