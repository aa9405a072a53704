Imports System.IO
Imports System.Text

Namespace ApplicationExit
''' <summary>
''' Text, time and program-exit helpers shared by the screens. The qualified callers name it
''' ApplicationExit.ValueConverter; the files that name it bare reach it through the project's
''' import of ApplicationExit.
''' </summary>
Module ValueConverter

#Region "태그와 값 읽기"

    ''' <summary>
    ''' Text between &lt;tag&gt; and &lt;/tag&gt;, or "" when the tag is missing.
    ''' </summary>
    Public Function Parsing_Tag(ByVal source As String, ByVal tag As String) As String
        If source Is Nothing OrElse tag Is Nothing OrElse tag = "" Then Return ""
        Dim openTag As String = "<" & tag & ">"
        Dim closeTag As String = "</" & tag & ">"
        Dim iStart As Integer = source.IndexOf(openTag)
        If iStart < 0 Then Return ""
        iStart = iStart + openTag.Length
        Dim iEnd As Integer = source.IndexOf(closeTag, iStart)
        If iEnd < 0 Then Return ""
        Return source.Substring(iStart, iEnd - iStart)
    End Function

    ''' <summary>
    ''' Text after the marker up to the first of the stop characters or the end of the line,
    ''' trimmed. "" when the marker is missing.
    ''' </summary>
    Private Function 표시뒤값(ByVal source As String, ByVal marker As String, ByVal stopChars As String) As String
        If source Is Nothing OrElse marker Is Nothing OrElse marker = "" Then Return ""
        Dim iStart As Integer = source.IndexOf(marker)
        If iStart < 0 Then Return ""
        iStart = iStart + marker.Length
        Dim iEnd As Integer = source.Length
        For Each ch As Char In vbCr & vbLf & stopChars
            Dim i As Integer = source.IndexOf(ch, iStart)
            If i >= 0 And i < iEnd Then iEnd = i
        Next
        Return source.Substring(iStart, iEnd - iStart).Trim
    End Function

    ''' <summary>
    ''' Reads one value from a text: a tag name gives the text of &lt;key&gt;...&lt;/key&gt;; a
    ''' marker such as "★" gives the rest of its line.
    ''' </summary>
    Public Function ExtractValue(ByVal source As String, ByVal key As String) As String
        If source Is Nothing OrElse key Is Nothing OrElse key = "" Then Return ""
        If source.IndexOf("<" & key & ">") >= 0 Then Return Parsing_Tag(source, key)
        Return 표시뒤값(source, key, "")
    End Function

    ''' <summary>
    ''' The value after a bracketed field mark such as "[2]", up to the next "[" or the end of
    ''' the line.
    ''' </summary>
    Public Function ExtractTag(ByVal source As String, ByVal tag As String) As String
        Return 표시뒤값(source, tag, "[")
    End Function

    ''' <summary>
    ''' The text right of the given mark in the POS link text, up to the next tag or the end of
    ''' the line.
    ''' </summary>
    Public Function 지정문자오른쪽반환(ByVal source As String, ByVal marker As String) As String
        Return 표시뒤값(source, marker, "<")
    End Function

    ''' <summary>
    ''' A JSON string value from its opening text, e.g. """RSLT_CD"":""" gives the text up to the
    ''' closing quote.
    ''' </summary>
    Public Function X1_GET_STRING(ByVal source As String, ByVal opening As String) As String
        Return 표시뒤값(source, opening, """")
    End Function

    ''' <summary>
    ''' A value from the JSON that the map search returns. "name" gives the first "name" value;
    ''' "name" followed by a number n gives the value of the n-th "name" (1 = first). String
    ''' values are unescaped; numbers and literals are returned as written. "" when not found.
    ''' </summary>
    Public Function GET_JSON_FromServer_Auth(ByVal json As String, ByVal key As String) As String
        If json Is Nothing OrElse key Is Nothing OrElse key = "" Then Return ""
        Dim name As String = key
        Dim occurrence As Integer = 1
        Dim p As Integer = key.Length
        Do While p > 0 AndAlso Char.IsDigit(key(p - 1))
            p = p - 1
        Loop
        If p > 0 And p < key.Length Then
            name = key.Substring(0, p)
            occurrence = CInt(key.Substring(p))
        End If
        If occurrence < 1 Then Return ""

        Dim quoted As String = """" & name & """"
        Dim pos As Integer = -1
        Dim found As Integer = 0
        Dim searchFrom As Integer = 0
        Do
            Dim i As Integer = json.IndexOf(quoted, searchFrom)
            If i < 0 Then Return ""
            Dim j As Integer = i + quoted.Length
            Do While j < json.Length AndAlso Char.IsWhiteSpace(json(j))
                j = j + 1
            Loop
            searchFrom = i + quoted.Length
            If j < json.Length AndAlso json(j) = ":"c Then
                found = found + 1
                If found = occurrence Then
                    pos = j + 1
                    Exit Do
                End If
            End If
        Loop

        Do While pos < json.Length AndAlso Char.IsWhiteSpace(json(pos))
            pos = pos + 1
        Loop
        If pos >= json.Length Then Return ""

        If json(pos) = """"c Then
            Dim sb As New StringBuilder
            pos = pos + 1
            Do While pos < json.Length
                Dim ch As Char = json(pos)
                If ch = """"c Then Exit Do
                If ch = "\"c And pos + 1 < json.Length Then
                    pos = pos + 1
                    Select Case json(pos)
                        Case "n"c : sb.Append(vbLf)
                        Case "r"c : sb.Append(vbCr)
                        Case "t"c : sb.Append(vbTab)
                        Case "b"c : sb.Append(ChrW(8))
                        Case "f"c : sb.Append(ChrW(12))
                        Case "u"c
                            If pos + 4 < json.Length Then
                                sb.Append(ChrW(Convert.ToInt32(json.Substring(pos + 1, 4), 16)))
                                pos = pos + 4
                            End If
                        Case Else : sb.Append(json(pos))
                    End Select
                Else
                    sb.Append(ch)
                End If
                pos = pos + 1
            Loop
            Return sb.ToString
        End If

        Dim iEnd As Integer = pos
        Do While iEnd < json.Length AndAlso ",}]".IndexOf(json(iEnd)) < 0 AndAlso Not Char.IsWhiteSpace(json(iEnd))
            iEnd = iEnd + 1
        Loop
        Dim raw As String = json.Substring(pos, iEnd - pos)
        If raw = "null" Then Return ""
        Return raw
    End Function

    ''' <summary>
    ''' The PayRing server answers in Base64 text (UTF-8). Text that is not Base64 is returned as
    ''' it came, and the failure is logged under the caller's label.
    ''' </summary>
    Public Function PayRing_BaseDecoding(ByVal encoded As String, ByVal label As String) As String
        If encoded Is Nothing OrElse encoded.Trim = "" Then Return ""
        Try
            Return Encoding.UTF8.GetString(Convert.FromBase64String(encoded.Trim))
        Catch ex As FormatException
            Logger(label & " : " & ex.Message, "False")
            Return encoded
        End Try
    End Function

#End Region

#Region "주소와 SQL 문자"

    ''' <summary>
    ''' An address part with line breaks and tabs turned into spaces, runs of spaces made single
    ''' and the ends trimmed.
    ''' </summary>
    Public Function Normalize(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Dim s As String = value.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        Do While s.IndexOf("  ") >= 0
            s = s.Replace("  ", " ")
        Loop
        Return s.Trim
    End Function

    ''' <summary>
    ''' A value for use inside a quoted SQL literal: single quotes are doubled.
    ''' </summary>
    Public Function ToSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

#End Region

#Region "좌표와 거리"

    ''' <summary>
    ''' A coordinate as a number, read the way the main screen reads its map coordinates
    ''' (MAPNormalizeCoordinates).
    ''' </summary>
    Public Function ParseCoordinate(ByVal coordinate As String) As Double
        Return CDbl(My.Forms.frm_E상점주문지도포함_POS.MAPNormalizeCoordinates(coordinate))
    End Function

#End Region

#Region "현재 일시"

    Private Const 일시형식 As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' The database server's time as "yyyy-MM-dd HH:mm:ss"; this PC's time when the server gives
    ''' none.
    ''' </summary>
    Public Function GetServerNow() As String
        Dim s As String = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime()
        If IsDate(s) Then Return Format(CDate(s), 일시형식)
        Return Format(Now, 일시형식)
    End Function

    ''' <summary>
    ''' This PC's time as "yyyy-MM-dd HH:mm:ss".
    ''' </summary>
    Public Function GetNowText() As String
        Return Format(Now, 일시형식)
    End Function

#End Region

#Region "기록과 그리드"

    ''' <summary>
    ''' Appends a timestamped line to Log.txt in the program folder. When the second argument is
    ''' "True" the message is also shown.
    ''' </summary>
    Public Sub Logger(ByVal message As String, ByVal show As String)
        Try
            File.AppendAllText(Path.Combine(My.Application.Info.DirectoryPath, "Log.txt"),
                               Format(Now, 일시형식) & " " & message & vbCrLf, Encoding.UTF8)
        Catch ex As IOException
        End Try
        If show = "True" Then MsgBox(message, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Fills the grid with the rows of the named table (or of the query, when the name is a
    ''' SELECT statement). The column headers show only when withTitle is True.
    ''' </summary>
    Public Sub FillGrid(ByVal grid As System.Windows.Forms.DataGridView, ByVal gridName As String, ByVal withTitle As Boolean)
        If gridName Is Nothing OrElse gridName.Trim = "" Then Exit Sub
        Dim sql As String = gridName.Trim
        If Not sql.ToUpper.StartsWith("SELECT ") Then
            Using builder As New System.Data.SqlClient.SqlCommandBuilder()
                sql = "SELECT * FROM " & builder.QuoteIdentifier(sql)
            End Using
        End If
        Dim adapter As System.Data.SqlClient.SqlDataAdapter = Nothing
        Dim table As System.Data.DataTable = Nothing
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(sql, adapter, table) Then
            grid.DataSource = table
        End If
        grid.ColumnHeadersVisible = withTitle
    End Sub

#End Region

#Region "프로그램 종료와 재시작"

    ''' <summary>
    ''' Lets go of what the program holds open outside itself: the MQTT session and the capture
    ''' channels.
    ''' </summary>
    Public Sub fbs_Release_Remove()
        Try
            MqttClientService.MqttSessionManager.RequestStop()
        Catch ex As Exception
        End Try
        Try
            If Monitoring.SessionState.ConnectionManager IsNot Nothing Then
                Monitoring.SessionState.ConnectionManager.CloseAll()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hangs up the session with the server and ends the program (menu exit, MDI close, too many
    ''' failed logins).
    ''' </summary>
    Public Sub DmsHangUp()
        fbs_Release_Remove()
        End
    End Sub

    ''' <summary>
    ''' Restarts the program: a new copy is started and this one ends.
    ''' </summary>
    Public Sub Run()
        fbs_Release_Remove()
        Process.Start(Application.ExecutablePath)
        End
    End Sub

    ''' <summary>
    ''' Closes the Internet Explorer windows that are open on this PC.
    ''' </summary>
    Public Sub IE종료()
        For Each p As Process In Process.GetProcessesByName("iexplore")
            Try
                p.CloseMainWindow()
            Catch ex As InvalidOperationException
            End Try
        Next
    End Sub

#End Region

End Module
End Namespace
