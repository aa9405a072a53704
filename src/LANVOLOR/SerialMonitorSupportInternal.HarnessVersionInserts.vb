Namespace LANVOLOR
    Partial Public Class SerialMonitorSupportInternal

        Private Function ParseStatusBlock(ByVal node As Integer, ByVal reply As String) As String
            Dim p_ver As String = ""
            Dim p_sn As String = ""
            Dim p2_start As String = ""
            Dim p2_end As String = ""
            Dim p_dt As String = ""
            Dim p3_start As String = ""
            Dim p3_end As String = ""
            Dim p_time As String = ""
            Dim i As Integer = 0
            Dim n As Integer = 0
            Dim s As String = ""

            i = reply.IndexOf("ID_Rev")
            If i < 0 Then Return "00000"
            reply = reply.Substring(i)

            'версия:
            TryExtractBetween(reply, "ID_Rev", " ", p_ver)
            p_ver = SanitizeResponse(p_ver)
            p_ver = TrimUnwantedEdges(p_ver)
            p_ver = CollapseRepeats(p_ver)

            'серийный номер:
            TryExtractBetween(reply, "SN", " ", p_sn)
            If p_sn.Equals("") Then TryExtractBetween(reply, "SN", ": ", p_sn)

            p_sn = SanitizeResponse(p_sn)
            p_sn = CollapseRepeats(p_sn)
            p_sn = TrimResponsePrefix(p_sn)

            TryExtractBetween(reply, "DisassembleTime", " ", p_time)
            p_time = SanitizeResponse(p_time)
            p_time = CollapseRepeats(p_time)
            If Not p_time.Equals("") Then
                p_sn = p_sn & ";" & p_time
                p_sn = CollapseRepeats(p_sn)
            End If

            TryExtractBetween(reply, "ID_DateCS", " ", p_dt)
            If p_dt.IndexOf("20") >= 0 Then
                p_dt = p_dt.Substring(0, p_dt.IndexOf("20"))
                p_dt = SanitizeResponse(p_dt)
                p_dt = TrimUnwantedEdges(p_dt)
                p_dt = CollapseRepeats(p_dt)
            End If

            If p_dt.Equals("") Then
                Dim t As Integer = 0
                i = reply.IndexOf("***010")
                If i < 0 Then Return "00001"
                reply = reply.Substring(i)

                i = reply.IndexOf("ID_DateCS")
                If i < 0 Then Return "00002"
                reply = reply.Substring(i)

                i = reply.IndexOf(vbLf)
                If i < 0 Then Return "00003"
                reply = reply.Substring(i + 1)

                For n = 1 To 20
                    i = reply.IndexOf(vbCr)
                    If i < 0 Then Exit For
                    s = reply.Substring(0, i)

                    s = SanitizeResponse(s).Trim

                    reply = reply.Substring(i + 1)
                    If s.IndexOf("0}") >= 0 Then Exit For

                    i = s.LastIndexOf(vbTab)
                    If i < 0 Then Exit For
                    p3_start = s.Substring(i)
                    p3_start = SanitizeResponse(p3_start).Replace(vbCr, "").Trim
                    t = t + ParseIntegerOrZero(" =" & p3_start)

                Next n

                If t <= 100 Then Return "00004"
                p_dt = t.ToString
            End If

            p_dt = SanitizeResponse(p_dt)
            p_dt = TrimUnwantedEdges(p_dt)
            p_dt = CollapseRepeats(p_dt)
            'само в БД текст:
            Dim sql As String = ""

            sql = sql & "; insert into i_versions (harness_id, node, version, sn, dt) values (" & node & ", " & node & ",'" & p_ver.Replace("'", "''") & "',"
            sql = sql & " '" & p_sn.Replace("'", "''") & "',"
            sql = sql & " '" & p_dt.Replace("'", "''") & "' "
            sql = sql & ") "

            Monitoring.SessionState.LastResult = "insert ver 27.0425 "
            Return sql
        End Function

        Private Function ParseDetailBlock(ByVal node As Integer, ByVal reply As String) As String
            Dim p_ver As String = ""
            Dim p_d As String = ""
            Dim p_sn As String = ""
            Dim p_s As String = ""
            Dim p_cp As String = ""
            Dim p_cs As String = ""
            Dim p_di As String = ""
            Dim i As Integer = 0
            Dim n_ As Integer = 0
            Dim s_ As String = ""
            i = reply.IndexOf("ID_Rev")
            If i < 0 Then Return "Rev"
            reply = reply.Substring(i)

            'версия:
            TryExtractBetween(reply, "ID_Rev", " ", p_ver)
            p_ver = SanitizeResponse(p_ver)
            p_ver = TrimUnwantedEdges(p_ver)
            p_ver = CollapseRepeats(p_ver)

            'серийный номер:
            TryExtractBetween(reply, "ID_MF", " ", p_d)
            If Not p_d.Equals("") Then
                p_d = p_d.Replace("?", "").Replace("?", "")
                p_d = p_d.Replace("?", "").Replace("?", "").Replace(vbCr, "")
                p_d = SanitizeResponse(p_d)
                p_d = CollapseRepeats(p_d)
            End If

            If p_d.Equals("") Then
                TryExtractBetween(reply, "DisassembleTime", ": ", p_d)

                If p_d.Equals("") Then TryExtractBetween(reply, "DisassembleTime:", " ", p_d)

                If p_d.Equals("") Or p_d.IndexOf("20") >= 0 Then TryExtractBetween(reply, "# signally", "? ", p_d)
                p_d = p_d.Replace("?", "").Replace(vbCr, " ").Trim
                p_d = SanitizeResponse(p_d)
                p_d = CollapseRepeats(p_d)
            End If

            p_d = SanitizeResponse(p_d)
            p_d = CollapseRepeats(p_d)
            p_d = TrimResponsePrefix(p_d)

            TryExtractBetween(reply, "Signally", " ", p_s)
            If p_s.Equals("") Then TryExtractBetween(reply, "Signally", "? = ", p_s)
            If p_s.Equals("") Then TryExtractBetween(reply.Replace("signally", ""), "Signally", "= ", p_s)

            If p_s.Equals("") Then
                Dim ss As Integer = 0
                Dim t_ As Integer = 0
                i = reply.IndexOf("***010")
                If i < 0 Then Return "010"
                reply = reply.Substring(i)

                For n_ = 1 To 20
                    i = reply.IndexOf(n_.ToString.Trim & ".")
                    If i < 0 Then Exit For
                    reply = reply.Substring(i)

                    i = reply.IndexOf(vbCr)
                    If i < 0 Then Exit For
                    reply = reply.Substring(i + 1)

                    i = reply.IndexOf(vbCr)
                    If i < 0 Then Exit For
                    s_ = reply.Substring(0, i)
                    s_ = SanitizeResponse(s_).Trim
                    reply = reply.Substring(i + 1)

                    i = s_.LastIndexOf(vbTab)
                    If i < 0 Then Exit For
                    p_di = s_.Substring(i)
                    p_di = SanitizeResponse(p_di).Replace(vbCr, "").Trim

                    t_ = ParseIntegerOrZero(" =" & p_di)

                    If 100 <= t_ Then
                        ss = ss + t_
                    End If
                Next n_

                If ss <= 100 Then Return "0030"
                p_s = ss.ToString

            End If

            p_s = SanitizeResponse(p_s)
            p_s = TrimUnwantedEdges(p_s)
            p_s = CollapseRepeats(p_s)
            'само в БД текст:
            Dim sql As String = ""

            sql = sql & "; insert into i_versions (harness_id, node, version, sn, dt) values (" & node & ", " & node & ",'" & p_ver.Replace("'", "''") & "',"
            sql = sql & " '" & p_d.Replace("'", "''") & "',"
            sql = sql & " '" & p_s.Replace("'", "''") & "' "
            sql = sql & ") "

            Monitoring.SessionState.LastResult = "insert ver 27.0425 "
            Return sql
        End Function

        Private Function ParseCompactBlock(ByVal node As Integer, ByVal reply As String) As String
            Dim p_ver As String = ""
            Dim p_d As String = ""
            Dim p_sn As String = ""
            Dim p_s As String = ""
            Dim p_cp As String = ""
            Dim p_cs As String = ""
            Dim p_di As String = ""
            Dim i As Integer = 0
            i = reply.IndexOf("ID_Rev")
            If i < 0 Then Return "Rev"
            reply = reply.Substring(i)

            'версия:
            TryExtractBetween(reply, "ID_Rev", " ", p_ver)
            p_ver = SanitizeResponse(p_ver)
            p_ver = TrimUnwantedEdges(p_ver)
            p_ver = CollapseRepeats(p_ver)

            'серийный номер:
            TryExtractBetween(reply, "ID_MF", " ", p_d)
            If Not p_d.Equals("") Then
                p_d = p_d.Replace("?", "").Replace("?", "")
                p_d = p_d.Replace("?", "").Replace("?", "").Replace(vbCr, "")
                p_d = SanitizeResponse(p_d)
                p_d = CollapseRepeats(p_d)
            End If

            If p_d.Equals("") Then
                TryExtractBetween(reply, "DisassembleTime", ": ", p_d)

                If p_d.Equals("") Then TryExtractBetween(reply, "DisassembleTime:", " ", p_d)

                If p_d.Equals("") Or p_d.IndexOf("20") >= 0 Then TryExtractBetween(reply, "# signally", "? ", p_d)
                p_d = p_d.Replace("?", "").Replace(vbCr, " ").Trim
                p_d = SanitizeResponse(p_d)
                p_d = CollapseRepeats(p_d)
            End If

            p_d = SanitizeResponse(p_d)
            p_d = CollapseRepeats(p_d)
            p_d = TrimResponsePrefix(p_d)

            TryExtractBetween(reply, "Signally", " ", p_s)
            If p_s.Equals("") Then TryExtractBetween(reply, "Signally", "? = ", p_s)
            If p_s.Equals("") Then TryExtractBetween(reply.Replace("signally", ""), "Signally", "= ", p_s)
            p_s = SanitizeResponse(p_s)
            p_s = TrimUnwantedEdges(p_s)
            p_s = CollapseRepeats(p_s)
            'само в БД текст:
            Dim sql As String = ""

            sql = sql & "; insert into i_versions (harness_id, node, version, sn, dt) values (" & node & ", " & node & ",'" & p_ver.Replace("'", "''") & "',"
            sql = sql & " '" & p_d.Replace("'", "''") & "',"
            sql = sql & " '" & p_s.Replace("'", "''") & "' "
            sql = sql & ") "

            Monitoring.SessionState.LastResult = "insert ver 27.0425 "
            Return sql
        End Function

    End Class
End Namespace
