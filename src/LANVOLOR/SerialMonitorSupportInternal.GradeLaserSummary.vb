Imports Monitoring

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Builds the summary for channel packet_num from a message. Without the expected sections it
    ''' returns a fixed text or hands the full message to ParseSerialReply.
    ''' </summary>
    Private Function ParsePortDescription(ByVal packet_num As Integer, ByVal s_data As String) As String

        Dim mt_uv As String = ""
        Dim mt_rd As String = ""
        Dim mt_cv As String = ""
        Dim mt_tp As String = ""
        Dim mt_ts As String = ""
        Dim mt_1 As String = ""
        Dim st As Integer = 0
        Dim en As Integer = 0

        ' s_data is cut down step by step below, so this keeps the full message for the fallbacks
        ' that search it again.
        Dim originalMessage As String = s_data

        ClassifyMessage(s_data, mt_tp, mt_ts)

        If s_data.IndexOf(StringTable.HvPHXslaSw0(216128)) >= 0 Then mt_ts = StringTable.HvPHXslaSw0(216138)
        If s_data.IndexOf(StringTable.HvPHXslaSw0(216144)) >= 0 Then

            mt_ts = StringTable.HvPHXslaSw0(216156)
            mt_tp = StringTable.HvPHXslaSw0(216162)

        Else
            If s_data.IndexOf(StringTable.HvPHXslaSw0(216168)) >= 0 Then
                mt_ts = StringTable.HvPHXslaSw0(216178)
                mt_tp = StringTable.HvPHXslaSw0(216184)
            Else
                mt_ts = StringTable.HvPHXslaSw0(216190)
                If s_data.IndexOf(StringTable.HvPHXslaSw0(216196)) >= 0 Or s_data.IndexOf(StringTable.HvPHXslaSw0(216210)) >= 0 Then
                    mt_tp = StringTable.HvPHXslaSw0(216218)
                Else
                    mt_tp = StringTable.HvPHXslaSw0(216224)
                End If
            End If
        End If

        ' These two checks run after the branches above, so they override them; a match in the
        ' second sets both type and status last.
        If s_data.IndexOf(StringTable.HvPHXslaSw0(216230)) >= 0 Then mt_tp = StringTable.HvPHXslaSw0(216242)

        If s_data.IndexOf(StringTable.HvPHXslaSw0(216248)) >= 0 Then
            mt_tp = StringTable.HvPHXslaSw0(216264)
            mt_ts = StringTable.HvPHXslaSw0(216270)
        End If


        ' If neither start marker is found, a fixed text is returned and ParseSerialReply is not
        ' called.
        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216276))
        If st < 0 Then
            st = s_data.IndexOf(StringTable.HvPHXslaSw0(216300))
            If st < 0 Then
                Return StringTable.HvPHXslaSw0(216322)
            End If
        End If

        ' Substring(st) keeps the marker itself, so the later searches can still match at index 0.
        s_data = s_data.Substring(st)
        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216366))
        If st >= 0 Then s_data = s_data.Substring(st)
        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216378))
        If st >= 0 Then s_data = s_data.Substring(st)

        TryExtractBetween(s_data, StringTable.HvPHXslaSw0(216388), StringTable.HvPHXslaSw0(216408), mt_cv)
        If mt_cv.Equals("") Then
            ' A second try on a copy with one substring removed, using different delimiters.
            TryExtractBetween(s_data.Replace(StringTable.HvPHXslaSw0(216414), ""), StringTable.HvPHXslaSw0(216420), StringTable.HvPHXslaSw0(216428), mt_cv)
        End If
        mt_cv = SanitizeResponse(mt_cv)
        mt_cv = mt_cv.Replace(StringTable.HvPHXslaSw0(216434), "").Replace(StringTable.HvPHXslaSw0(216440), "").Trim()
        mt_cv = TrimUnwantedEdges(mt_cv)
        mt_cv = CollapseRepeats(mt_cv).Trim()

        ' The section was not found after the narrowing, so search the full original message
        ' instead.
        If mt_cv.Equals("") Then
            TryExtractBetween(originalMessage, StringTable.HvPHXslaSw0(216446), StringTable.HvPHXslaSw0(216466), mt_cv)
            If mt_cv.Equals("") Then
                TryExtractBetween(originalMessage.Replace(StringTable.HvPHXslaSw0(216472), ""), StringTable.HvPHXslaSw0(216478), StringTable.HvPHXslaSw0(216486), mt_cv)
            End If
            mt_cv = SanitizeResponse(mt_cv)
            mt_cv = mt_cv.Replace(StringTable.HvPHXslaSw0(216492), "").Replace(StringTable.HvPHXslaSw0(216498), "").Trim()
            mt_cv = TrimUnwantedEdges(mt_cv)
            mt_cv = CollapseRepeats(mt_cv).Trim()
        End If

        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216504))
        If st >= 0 Then s_data = s_data.Substring(st)

        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216524))
        en = s_data.LastIndexOf(StringTable.HvPHXslaSw0(216540))
        ' Both markers must be present at different positions. Otherwise the message is rebuilt
        ' from the original and given to the general parser.
        If st < 0 Or en < 0 Or st = en Then
            s_data = originalMessage
            st = s_data.IndexOf(StringTable.HvPHXslaSw0(216556))
            If st >= 0 Then
                en = s_data.IndexOf(StringTable.HvPHXslaSw0(216574))
                ' en is searched from the start of the message, not from st. This only rejects a
                ' second marker that appears before the first.
                If en >= st Then
                    s_data = s_data.Substring(st)
                    st = s_data.IndexOf(StringTable.HvPHXslaSw0(216590))
                    If st >= 0 Then
                        s_data = s_data.Substring(st)
                        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216614))
                        ' st + 1 drops only the first character of the match.
                        If st >= 0 Then s_data = s_data.Substring(st + 1)
                        st = s_data.IndexOf(StringTable.HvPHXslaSw0(216620))
                        If st >= 0 Then
                            ' Skips five characters from the start of the match.
                            s_data = s_data.Substring(st + 5)
                            st = s_data.IndexOf(StringTable.HvPHXslaSw0(216652))
                            If st >= 0 Then s_data = s_data.Substring(st + 1)
                        End If
                        ' Guards Substring(0, 6), which throws on shorter text. The marker counts
                        ' only within the first six characters.
                        If s_data.Length >= 6 Then
                            If s_data.Substring(0, 6).IndexOf(StringTable.HvPHXslaSw0(216658)) >= 0 Then
                                st = s_data.IndexOf(StringTable.HvPHXslaSw0(216668))
                                If st >= 0 Then
                                    s_data = s_data.Substring(st)
                                    st = s_data.IndexOf(StringTable.HvPHXslaSw0(216678))
                                    If st >= 0 Then s_data = s_data.Substring(st + 1)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            s_data = StringTable.HvPHXslaSw0(216684) + s_data
            Return ParseSerialReply(packet_num, s_data)
        Else
            ' Only st is used from here on; en served just the check above.
            s_data = s_data.Substring(st)
            TryExtractBetween(s_data, StringTable.HvPHXslaSw0(216708), StringTable.HvPHXslaSw0(216724), mt_uv)
            mt_uv = SanitizeResponse(mt_uv)
            mt_uv = TrimUnwantedEdges(mt_uv)
            ' If the value holds a separator, keep the part before it, unless that part contains
            ' the second text. In that case keep the part after, skipping one character.
            If mt_uv.IndexOf(StringTable.HvPHXslaSw0(216730)) >= 0 Then
                st = mt_uv.IndexOf(StringTable.HvPHXslaSw0(216736))
                If st >= 0 Then
                    mt_1 = mt_uv.Substring(0, st)
                    If mt_1.IndexOf(StringTable.HvPHXslaSw0(216742)) >= 0 Then
                        mt_uv = mt_uv.Substring(st + 1)
                    Else
                        mt_uv = mt_1
                    End If
                End If
            End If
            st = mt_uv.IndexOf(StringTable.HvPHXslaSw0(216748))
            If st >= 0 Then mt_uv = mt_uv.Substring(0, st)
            If mt_uv.IndexOf(StringTable.HvPHXslaSw0(216754)) >= 0 Then
                st = mt_uv.IndexOf(StringTable.HvPHXslaSw0(216764))
                If st >= 0 Then
                    mt_1 = mt_uv.Substring(0, st)
                    If mt_1.IndexOf(StringTable.HvPHXslaSw0(216770)) >= 0 Then
                        mt_uv = mt_uv.Substring(st + 1)
                    Else
                        mt_uv = mt_1
                    End If
                End If
            End If

            st = s_data.IndexOf(StringTable.HvPHXslaSw0(216776))
            If st < 0 Then
                Return StringTable.HvPHXslaSw0(216782)
            Else
                s_data = s_data.Substring(st + 1)
                TryExtractBetween(s_data, StringTable.HvPHXslaSw0(216826), StringTable.HvPHXslaSw0(216846), mt_rd)
                If mt_rd.Equals("") Then TryExtractBetween(s_data, StringTable.HvPHXslaSw0(216862), StringTable.HvPHXslaSw0(216882), mt_rd)
                mt_rd = SanitizeResponse(mt_rd)
                mt_rd = mt_rd.Replace(StringTable.HvPHXslaSw0(216888), "").Replace(StringTable.HvPHXslaSw0(216894), "").Trim()
                mt_rd = CollapseRepeats(mt_rd).Trim()

                ' An empty data section sends the whole original message to the general parser.
                If mt_rd.Equals("") Then   '### May not be in file
                    s_data = originalMessage
                    Return ParseSerialReply(packet_num, s_data)
                Else
                    Dim res As String = ""

                    ' Each field is wrapped in opening and closing text carrying the channel
                    ' number. For packet_num 3, CStr gives "3". The field order is status, mt_uv,
                    ' mt_rd, mt_cv, type.
                    res = res + StringTable.HvPHXslaSw0(216900) + CStr(packet_num) + StringTable.HvPHXslaSw0(216918) + mt_ts + StringTable.HvPHXslaSw0(216924) + CStr(packet_num) + StringTable.HvPHXslaSw0(216944)
                    res = res + StringTable.HvPHXslaSw0(216950) + CStr(packet_num) + StringTable.HvPHXslaSw0(216962) + mt_uv + StringTable.HvPHXslaSw0(216968) + CStr(packet_num) + StringTable.HvPHXslaSw0(216982)
                    res = res + StringTable.HvPHXslaSw0(216988) + CStr(packet_num) + StringTable.HvPHXslaSw0(217002) + mt_rd + StringTable.HvPHXslaSw0(217008) + CStr(packet_num) + StringTable.HvPHXslaSw0(217024)
                    res = res + StringTable.HvPHXslaSw0(217030) + CStr(packet_num) + StringTable.HvPHXslaSw0(217046) + mt_cv + StringTable.HvPHXslaSw0(217052) + CStr(packet_num) + StringTable.HvPHXslaSw0(217070)
                    res = res + StringTable.HvPHXslaSw0(217076) + CStr(packet_num) + StringTable.HvPHXslaSw0(217090) + mt_tp + StringTable.HvPHXslaSw0(217096) + CStr(packet_num) + StringTable.HvPHXslaSw0(217112)

                    res = res + StringTable.HvPHXslaSw0(217118)
                    ' LastResult is set only when this summary is produced. The fallbacks and
                    ' fixed returns leave it unchanged.
                    SessionState.LastResult = StringTable.HvPHXslaSw0(217184)
                    Return res
                End If
            End If
        End If

    End Function

End Class
End Namespace
