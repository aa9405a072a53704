' Turns a raw serial response into a tagged report string, with two builders for two response
' layouts. Each builder finds a start marker and returns a fixed string-table message when a
' required marker is missing. Otherwise it cuts fields from the text between marker pairs via
' TryExtractBetween, then cleans each one with SanitizeResponse and CollapseRepeats, adding
' TrimUnwantedEdges or TrimResponsePrefix depending on the field. The cleaned fields are
' concatenated between string-table pieces that carry the caller's index, and
' Monitoring.SessionState.LastResult is set before a finished report is returned. Every marker and
' label comes from StringTable lookups.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds a five-field report (sensor type, header, data, timestamp, model type) from one
    ''' response, or returns a string-table message when the start marker is absent.
    ''' </summary>
    Private Function BuildReport3(ByVal index As Integer, ByVal response As String) As String
        Dim position As Integer
        Dim dataValues As String, modelType As String, sensorType As String, timeStamp As String, result As String
        Dim headerValues As String = ""
        dataValues = ""
        timeStamp = ""
        modelType = ""
        sensorType = ""
        position = 0

        'Find start
        position = response.IndexOf(StringTable.StringTable.GetString(21246))
        If position < 0 Then
            Return StringTable.StringTable.GetString(21262)
        End If

        ' Every later search, including the sensor and model checks, sees only text from the start
        ' marker on, so anything earlier cannot match.
        response = response.Substring(position)

        ' Sensor type and model type are each one of two fixed values, chosen only by whether a
        ' marker occurs after the start; neither is read from the response text.
        If response.IndexOf(StringTable.StringTable.GetString(21306)) >= 0 Then
            sensorType = StringTable.StringTable.GetString(21316)
        Else
            sensorType = StringTable.StringTable.GetString(21322)
        End If

        If response.IndexOf(StringTable.StringTable.GetString(21328)) >= 0 Then
            modelType = StringTable.StringTable.GetString(21336)
        Else
            modelType = StringTable.StringTable.GetString(21342)
        End If

        ' TryExtractBetween fills the field by reference and any result it returns is ignored; the
        ' fallbacks below test the field for emptiness instead.
        TryExtractBetween(response, StringTable.StringTable.GetString(21348), StringTable.StringTable.GetString(21364), headerValues)
        headerValues = SanitizeResponse(headerValues)
        headerValues = TrimUnwantedEdges(headerValues)
        headerValues = CollapseRepeats(headerValues)

        ' Data is tried against three marker pairs in order, and each later attempt runs only if
        ' the previous one left dataValues empty; the first two attempts delete five substrings
        ' before cleanup.
        TryExtractBetween(response, StringTable.StringTable.GetString(21370), StringTable.StringTable.GetString(21386), dataValues)
        If Not dataValues.Equals("") Then
            dataValues = dataValues.Replace(StringTable.StringTable.GetString(21392), "").Replace(StringTable.StringTable.GetString(21404), "")
            dataValues = dataValues.Replace(StringTable.StringTable.GetString(21416), "").Replace(StringTable.StringTable.GetString(21426), "").Replace(StringTable.StringTable.GetString(21452), "")
            dataValues = SanitizeResponse(dataValues)
            dataValues = CollapseRepeats(dataValues)
        End If

        If dataValues.Equals("") Then
            TryExtractBetween(response, StringTable.StringTable.GetString(21476), StringTable.StringTable.GetString(21496), dataValues)
            If Not dataValues.Equals("") Then
                dataValues = dataValues.Replace(StringTable.StringTable.GetString(21502), "").Replace(StringTable.StringTable.GetString(21514), "")
                dataValues = dataValues.Replace(StringTable.StringTable.GetString(21526), "").Replace(StringTable.StringTable.GetString(21536), "").Replace(StringTable.StringTable.GetString(21562), "")
                dataValues = SanitizeResponse(dataValues)
                dataValues = CollapseRepeats(dataValues)
            End If
        End If

        If dataValues.Equals("") Then
            ' The third stage tries two pairs. Unlike the first two stages, it cleans the value
            ' even when both pairs fail, and it replaces one substring with another instead of
            ' deleting it.
            TryExtractBetween(response, StringTable.StringTable.GetString(21586), StringTable.StringTable.GetString(21602), dataValues)
            If dataValues.Equals("") Then TryExtractBetween(response, StringTable.StringTable.GetString(21608), StringTable.StringTable.GetString(21628), dataValues)

            dataValues = dataValues.Replace(StringTable.StringTable.GetString(21634), "").Replace(StringTable.StringTable.GetString(21640), StringTable.StringTable.GetString(21646)).Trim()
            dataValues = SanitizeResponse(dataValues)
            dataValues = CollapseRepeats(dataValues)
        End If

        'Trim trailing garbage
        dataValues = SanitizeResponse(dataValues)
        dataValues = CollapseRepeats(dataValues)

        ' Data is cut at the first occurrence of each of two end markers in turn, so it ends
        ' before the earlier of the two; e.g. markers at 12 and 8 leave 8 characters.
        position = dataValues.IndexOf(StringTable.StringTable.GetString(21652))
        If position >= 0 Then
            dataValues = dataValues.Substring(0, position)
        End If

        position = dataValues.IndexOf(StringTable.StringTable.GetString(21660))
        If position >= 0 Then
            dataValues = dataValues.Substring(0, position)
        End If

        ' Cleanup runs again on the truncated text, and only at this point is TrimResponsePrefix
        ' applied to the data.
        dataValues = SanitizeResponse(dataValues)
        dataValues = CollapseRepeats(dataValues)
        dataValues = TrimResponsePrefix(dataValues)

        ' The timestamp gets three attempts; the second and third search a copy of the response
        ' with one substring removed, leaving response itself unaltered.
        TryExtractBetween(response, StringTable.StringTable.GetString(21676), StringTable.StringTable.GetString(21688), timeStamp)
        If timeStamp.Equals("") Then TryExtractBetween(response.Replace(StringTable.StringTable.GetString(21694), ""), StringTable.StringTable.GetString(21700), StringTable.StringTable.GetString(21708), timeStamp)
        If timeStamp.Equals("") Then TryExtractBetween(response.Replace(StringTable.StringTable.GetString(21714), ""), StringTable.StringTable.GetString(21720), StringTable.StringTable.GetString(21732), timeStamp)
        timeStamp = SanitizeResponse(timeStamp)
        timeStamp = TrimUnwantedEdges(timeStamp)
        timeStamp = CollapseRepeats(timeStamp)

        result = ""
        ' Each field sits between an opening and a closing piece that both embed index, so index 2
        ' appears twice per field and ten times across the five fields.
        result = result & StringTable.StringTable.GetString(21738) & index & StringTable.StringTable.GetString(21756) & sensorType & StringTable.StringTable.GetString(21762) & index & StringTable.StringTable.GetString(21782)
        result = result & StringTable.StringTable.GetString(21788) & index & StringTable.StringTable.GetString(21800) & headerValues & StringTable.StringTable.GetString(21806) & index & StringTable.StringTable.GetString(21820)
        result = result & StringTable.StringTable.GetString(21826) & index & StringTable.StringTable.GetString(21840) & dataValues & StringTable.StringTable.GetString(21846) & index & StringTable.StringTable.GetString(21862)
        result = result & StringTable.StringTable.GetString(21868) & index & StringTable.StringTable.GetString(21884) & timeStamp & StringTable.StringTable.GetString(21890) & index & StringTable.StringTable.GetString(21908)
        result = result & StringTable.StringTable.GetString(21914) & index & StringTable.StringTable.GetString(21928) & modelType & StringTable.StringTable.GetString(21934) & index & StringTable.StringTable.GetString(21950)
        result &= StringTable.StringTable.GetString(21956)

        ' LastResult is set only on this success path; the early return above leaves it as it was.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(22006)
        Return result
    End Function

    ''' <summary>
    ''' Builds a three-field report (data, serial, header) by walking backward from an anchor marker
    ''' to find segments, falling back to a pre-extracted value for the serial field.
    ''' </summary>
    Private Function BuildSecondaryReport2(ByVal index As Integer, ByVal response As String) As String
        Dim position As Integer, firstMarker As Integer, secondMarker As Integer, endPosition As Integer
        Dim serialValues As String, fallbackValues As String, headerValues As String, result As String
        Dim dataValues As String = ""
        serialValues = ""
        headerValues = ""
        position = 0
        fallbackValues = ""

        ' Comparing the two marker positions decides whether to prepare a fallback serial value;
        ' because IndexOf gives -1 for an absent marker, the fallback is prepared when only the
        ' second marker occurs, but not when neither does.
        firstMarker = response.IndexOf(StringTable.StringTable.GetString(22016))
        secondMarker = response.IndexOf(StringTable.StringTable.GetString(22032))

        If firstMarker < secondMarker Then
            ' The fallback is extracted from the whole response, before the response is cut to the
            ' start marker below.
            TryExtractBetween(response, StringTable.StringTable.GetString(22048), StringTable.StringTable.GetString(22064), fallbackValues)
            fallbackValues = fallbackValues.Replace(StringTable.StringTable.GetString(22080), "").Replace(StringTable.StringTable.GetString(22086), StringTable.StringTable.GetString(22092)).Trim()
            fallbackValues = fallbackValues.Replace(StringTable.StringTable.GetString(22098), "")
            fallbackValues = SanitizeResponse(fallbackValues)
            fallbackValues = CollapseRepeats(fallbackValues)
            fallbackValues = TrimResponsePrefix(fallbackValues)
        End If

        position = response.IndexOf(StringTable.StringTable.GetString(22108))
        If position < 0 Then
            Return StringTable.StringTable.GetString(22120)
        End If

        response = response.Substring(position)

        TryExtractBetween(response, StringTable.StringTable.GetString(22164), StringTable.StringTable.GetString(22184), headerValues)
        headerValues = SanitizeResponse(headerValues)
        headerValues = TrimUnwantedEdges(headerValues)
        headerValues = CollapseRepeats(headerValues)

        ' This marker anchors the backward searches: the data segment lies before it, and the
        ' serial segment lies before that.
        position = response.IndexOf(StringTable.StringTable.GetString(22190))
        If position < 0 Then
            Return StringTable.StringTable.GetString(22266)
        End If

        ' LastIndexOf with a start index searches backward from there, so the data end must begin
        ' at least ten characters before the anchor. For example, an anchor at 60 starts the
        ' search at 50, and an end found at 40 makes the next search start at 38.
        endPosition = response.LastIndexOf(StringTable.StringTable.GetString(22310), position - 10)
        If endPosition < 0 Then
            Return StringTable.StringTable.GetString(22316)
        End If

        position = response.LastIndexOf(StringTable.StringTable.GetString(22360), endPosition - 2)
        If position < 0 Then
            Return StringTable.StringTable.GetString(22366)
        End If

        ' Data is the text from the found start up to, but not including, the end match.
        dataValues = response.Substring(position, endPosition - position)
        ' If the slice contains a certain marker, the segment before it is taken instead: its end
        ' becomes the old start, and a new start is searched for two characters earlier.
        If dataValues.IndexOf(StringTable.StringTable.GetString(22410)) >= 0 Then
            endPosition = position
            position = response.LastIndexOf(StringTable.StringTable.GetString(22420), endPosition - 2)
            If position < 0 Then
                Return StringTable.StringTable.GetString(22426)
            End If
            dataValues = response.Substring(position, endPosition - position)
        End If

        ' The serial end is searched backward from ten characters before the data start. If it is
        ' absent, the fallback prepared at the top is used, and an empty fallback ends with a
        ' message.
        endPosition = response.LastIndexOf(StringTable.StringTable.GetString(22470), position - 10)
        If endPosition < 0 Then
            If fallbackValues.Equals("") Then
                Return StringTable.StringTable.GetString(22476)
            End If
            serialValues = fallbackValues
        Else
            position = response.LastIndexOf(StringTable.StringTable.GetString(22520), endPosition - 2)
            If position < 0 Then
                Return StringTable.StringTable.GetString(22530)
            End If
            ' The slice begins three characters past the start match and stops at the end match;
            ' e.g. a start at 20 and an end at 35 give 12 characters from 23.
            serialValues = response.Substring(position + 3, endPosition - position - 3)
        End If

        ' The serial value, whether sliced or taken from the fallback, gets the same replacements
        ' and cleanup the fallback already had, so a fallback value is cleaned twice.
        serialValues = serialValues.Replace(StringTable.StringTable.GetString(22574), "").Replace(StringTable.StringTable.GetString(22580), StringTable.StringTable.GetString(22586)).Trim()
        serialValues = serialValues.Replace(StringTable.StringTable.GetString(22592), "")
        serialValues = SanitizeResponse(serialValues)
        serialValues = CollapseRepeats(serialValues)
        serialValues = TrimResponsePrefix(serialValues)

        dataValues = SanitizeResponse(dataValues)
        ' Data and header use TrimUnwantedEdges, while the serial value uses TrimResponsePrefix.
        dataValues = TrimUnwantedEdges(dataValues)
        dataValues = CollapseRepeats(dataValues)

        result = ""
        ' Fields are emitted in the order data, serial, header, each wrapped in index-tagged
        ' pieces as in BuildReport3.
        result = result & StringTable.StringTable.GetString(22602) & index & StringTable.StringTable.GetString(22614) & dataValues & StringTable.StringTable.GetString(22620) & index & StringTable.StringTable.GetString(22634)
        result = result & StringTable.StringTable.GetString(22640) & index & StringTable.StringTable.GetString(22654) & serialValues & StringTable.StringTable.GetString(22660) & index & StringTable.StringTable.GetString(22676)
        result = result & StringTable.StringTable.GetString(22682) & index & StringTable.StringTable.GetString(22698) & headerValues & StringTable.StringTable.GetString(22704) & index & StringTable.StringTable.GetString(22722)
        result &= StringTable.StringTable.GetString(22728)

        ' As in BuildReport3, LastResult changes only when the report is completed; each early
        ' return leaves it untouched.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(22778)
        Return result
    End Function

End Class
End Namespace
