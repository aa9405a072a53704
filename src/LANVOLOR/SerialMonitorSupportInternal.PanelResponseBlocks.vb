' Turns raw captured text in two layouts into one tagged message keyed by a numeric id. Each
' function cuts fields out of the input with TryExtractBetween, cleans them through
' SanitizeResponse and CollapseRepeats, derives a state value from the status field or from
' markers in the raw input, and joins everything into one string in which each field sits between
' an opening and a closing piece that both carry the id. Both functions set
' Monitoring.SessionState.LastResult only when they reach their end, so ParseResponseBlock's early
' returns leave it unchanged. Literal text comes only from StringTable lookups by number.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Text

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
#Region "parsers"



#Region "Momentum"
    ''' <summary>
    ''' Fixed failure strings are returned as soon as a required section is missing, and those
    ''' returns skip the LastResult update at the end.
    ''' </summary>
    Private Function ParseResponseBlock(ByVal id As Integer, ByVal input As String) As String
        Dim header, body, state As String
        Dim note, detail, spare As String
        Dim block As String
        Dim status As String
        Dim index As Integer

        Dim parts() As String
        Dim message As String

        'initialize variables
        header = ""
        body = ""
        status = ""
        note = ""
        state = ""
        detail = ""
        block = ""
        spare = ""

        index = 0

        ' The first marker is tried before the second, so when both occur the first marker's
        ' position decides where parsing starts.
        index = input.IndexOf(StringTable.StringTable.GetString(74492))
        If index < 0 Then
            index = input.IndexOf(StringTable.StringTable.GetString(74510))
            If index < 0 Then
                Return StringTable.StringTable.GetString(74530)
            End If
        End If

        ' Everything before the found marker is dropped, so later searches cannot match text that
        ' comes before it.
        input = input.Substring(index)

        index = input.IndexOf(StringTable.StringTable.GetString(74574))
        If index >= 0 Then
            ' When the optional marker is present, parsing continues ten characters past the
            ' position where it starts.
            input = input.Substring(index + 10)
        End If

        ' The fields below are cut from block, while the status search further down works on
        ' input.
        TryExtractBetween(input, StringTable.StringTable.GetString(74594), StringTable.StringTable.GetString(74600), block)

        index = block.IndexOf(StringTable.StringTable.GetString(74610))
        If index < 0 Then
            Return StringTable.StringTable.GetString(74616)
        End If

        ' The separator itself stays at the start of body, and header gets everything before it.
        header = block.Substring(0, index)
        body = block.Substring(index)

        ' A header holding the checked marker is cut at the first position of the lookup string
        ' and trimmed.
        If header.IndexOf(StringTable.StringTable.GetString(74660)) >= 0 Then
            header = header.Substring(0, header.IndexOf(StringTable.StringTable.GetString(74668))).Trim
        End If

        ' Removal and replacement happen before sanitizing, so SanitizeResponse and
        ' CollapseRepeats only see text that is already stripped.
        body = body.Replace(StringTable.StringTable.GetString(74676), "").Replace(StringTable.StringTable.GetString(74696), "").Replace(StringTable.StringTable.GetString(74716), "")
        body = body.Replace(StringTable.StringTable.GetString(74730), "").Replace(StringTable.StringTable.GetString(74736), StringTable.StringTable.GetString(74742)).Trim
        body = SanitizeResponse(body)
        body = CollapseRepeats(body).Trim

        header = SanitizeResponse(header)
        header = CollapseRepeats(header).Trim

        ' The status section is searched in the trimmed input rather than in block, and a missing
        ' section ends the call with a fixed failure string.
        index = input.IndexOf(StringTable.StringTable.GetString(74748))
        If index < 0 Then
            Return StringTable.StringTable.GetString(74758)
        End If

        input = input.Substring(index)

        TryExtractBetween(input, StringTable.StringTable.GetString(74802), StringTable.StringTable.GetString(74814), status)
        status = SanitizeResponse(status)
        status = status.Replace(StringTable.StringTable.GetString(74820), "").Replace(StringTable.StringTable.GetString(74826), "").Trim
        status = CollapseRepeats(status).Trim

        ' String.Equals is an exact, case-sensitive comparison, made on the value after trimming,
        ' so any other status text falls through to the second state value.
        If status.Equals(StringTable.StringTable.GetString(74832)) Then
            state = StringTable.StringTable.GetString(74838)
        Else
            state = StringTable.StringTable.GetString(74844)
        End If

        ' Each group of eight parts adds one field: the message so far, an opening piece, the id,
        ' a separator, the value, a closing piece, the id again and a terminator. With Option
        ' Strict Off the Integer id is turned into text when stored; for id 3, "3" appears twice
        ' in every group.
        message = ""
        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(74850)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(74868)
        parts(4) = state
        parts(5) = StringTable.StringTable.GetString(74874)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(74894)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(74900)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(74912)
        parts(4) = header
        parts(5) = StringTable.StringTable.GetString(74918)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(74932)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(74938)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(74952)
        parts(4) = body
        parts(5) = StringTable.StringTable.GetString(74958)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(74974)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(74980)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(74996)
        parts(4) = status
        parts(5) = StringTable.StringTable.GetString(75002)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75020)
        message = String.Concat(parts)

        ' A fixed tail ends the message after the four fields: state, header, body and status.
        message += StringTable.StringTable.GetString(75026)

        ' This shared session value is written only here, on the successful path.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(75076)
        Return message
    End Function
#End Region

#Region "CT9100"
    ''' <summary>
    ''' Unlike ParseResponseBlock, this function never returns early: missing fields stay empty and
    ''' are still written into the message.
    ''' </summary>
    Private Function BuildStatusReport4(ByVal id As Integer, ByVal input As String) As String
        Dim address, detail, location, status, state, notice, message As String
        Dim size, result, extra As String
        Dim index As Integer
        Dim isFound As Boolean
        Dim parts() As String

        'initialize variables
        address = ""
        detail = ""
        status = ""
        notice = ""
        state = ""
        size = ""
        result = ""
        extra = ""
        location = ""
        index = 0

        TryExtractBetween(input, StringTable.StringTable.GetString(75086), StringTable.StringTable.GetString(75102), address)
        address = SanitizeResponse(address)
        address = CollapseRepeats(address)

        ' detail is extracted from the whole input, not from a narrowed part, so the search for
        ' each field is independent of the others.
        TryExtractBetween(input, StringTable.StringTable.GetString(75108), StringTable.StringTable.GetString(75128), detail)

        ' Each loop repeats its replacement while its lookup string is still found, because one
        ' Replace pass can leave new matches formed by the replacement itself.
        Do
            index = detail.IndexOf(StringTable.StringTable.GetString(75138))
            isFound = index >= 0
            If isFound Then
                detail = detail.Replace(StringTable.StringTable.GetString(75150), StringTable.StringTable.GetString(75162))
            Else
                ' The extra removal runs once, only after the loop finds no more matches.
                detail = detail.Replace(StringTable.StringTable.GetString(75172), "")
                Exit Do
            End If
        Loop
        Do
            index = detail.IndexOf(StringTable.StringTable.GetString(75182))
            isFound = index >= 0
            If isFound Then
                detail = detail.Replace(StringTable.StringTable.GetString(75194), StringTable.StringTable.GetString(75206))
            Else
                Exit Do
            End If
        Loop
        Do
            index = detail.IndexOf(StringTable.StringTable.GetString(75216))
            isFound = index >= 0
            If isFound Then
                detail = detail.Replace(StringTable.StringTable.GetString(75226), "")
            Else
                Exit Do
            End If
        Loop
        Do
            index = detail.IndexOf(StringTable.StringTable.GetString(75236))
            isFound = index >= 0
            If isFound Then
                detail = detail.Replace(StringTable.StringTable.GetString(75248), StringTable.StringTable.GetString(75260))
            Else
                ' As in the first loop, a further removal runs once when the loop ends.
                detail = detail.Replace(StringTable.StringTable.GetString(75270), "")
                Exit Do
            End If
        Loop
        detail = detail.Replace(StringTable.StringTable.GetString(75280), "").Replace(StringTable.StringTable.GetString(75286), "").Trim
        detail = detail.Replace(StringTable.StringTable.GetString(75292), "")

        detail = SanitizeResponse(detail)
        detail = CollapseRepeats(detail)

        ' Three delimiter pairs are tried in order, and a later pair is used only when every
        ' earlier one left location empty.
        TryExtractBetween(input, StringTable.StringTable.GetString(75300), StringTable.StringTable.GetString(75314), location)

        If location.Equals("") Then
            TryExtractBetween(input, StringTable.StringTable.GetString(75328), StringTable.StringTable.GetString(75342), location)
        End If
        If location.Equals("") Then
            TryExtractBetween(input, StringTable.StringTable.GetString(75352), StringTable.StringTable.GetString(75366), location)
        End If

        ' The removals happen before SanitizeResponse, and the final replacement runs after
        ' CollapseRepeats, so its output is not collapsed again.
        location = location.Replace(StringTable.StringTable.GetString(75382), "")
        location = location.Replace(StringTable.StringTable.GetString(75390), "")
        location = SanitizeResponse(location)
        location = CollapseRepeats(location)
        location = location.Replace(StringTable.StringTable.GetString(75396), StringTable.StringTable.GetString(75416))

        ' location is appended to detail behind a separator only when it has content, and the
        ' joined text is collapsed again because the join can create new repeats.
        If Not location.Equals("") Then
            detail = detail & StringTable.StringTable.GetString(75430) & location
            detail = CollapseRepeats(detail)
        End If

        ' status uses the same first-non-empty fallback over three delimiter pairs as location.
        TryExtractBetween(input, StringTable.StringTable.GetString(75436), StringTable.StringTable.GetString(75452), status)
        If status.Equals("") Then
            TryExtractBetween(input, StringTable.StringTable.GetString(75458), StringTable.StringTable.GetString(75480), status)
        End If
        If status.Equals("") Then
            TryExtractBetween(input, StringTable.StringTable.GetString(75486), StringTable.StringTable.GetString(75494), status)
        End If
        status = SanitizeResponse(status)
        status = CollapseRepeats(status).Trim
        ' TrimUnwantedEdges runs only on this function's status, after trimming, so the equality
        ' test below compares the edge-trimmed value.
        status = TrimUnwantedEdges(status)

        ' The state set here can be overridden below. The checks run in order and the last match
        ' wins, so the last marker check takes precedence over the one before it.
        If status.Equals(StringTable.StringTable.GetString(75500)) Then
            state = StringTable.StringTable.GetString(75506)
        Else
            state = StringTable.StringTable.GetString(75512)
        End If

        ' notice stays empty unless its marker occurs in the raw input, and then the empty field
        ' is still written out.
        If input.IndexOf(StringTable.StringTable.GetString(75518)) >= 0 Then
            notice = StringTable.StringTable.GetString(75526)
        End If
        ' These checks look at the raw input, not the extracted status, so a marker anywhere in
        ' the capture can replace the state chosen from status.
        If input.IndexOf(StringTable.StringTable.GetString(75532)) >= 0 Or input.IndexOf(StringTable.StringTable.GetString(75540)) >= 0 Then
            state = StringTable.StringTable.GetString(75552)
        End If
        index = input.IndexOf(StringTable.StringTable.GetString(75558))
        If index >= 0 Then
            state = StringTable.StringTable.GetString(75576)
        End If

        ' The same eight-part pattern as in ParseResponseBlock builds five fields here: state,
        ' address, detail, status and notice.
        message = ""
        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(75582)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(75600)
        parts(4) = state
        parts(5) = StringTable.StringTable.GetString(75606)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75626)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(75632)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(75644)
        parts(4) = address
        parts(5) = StringTable.StringTable.GetString(75650)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75664)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(75670)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(75684)
        parts(4) = detail
        parts(5) = StringTable.StringTable.GetString(75690)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75706)
        message = String.Concat(parts)

        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(75712)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(75728)
        parts(4) = status
        parts(5) = StringTable.StringTable.GetString(75734)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75752)
        message = String.Concat(parts)

        ' notice is the extra field this layout adds after status.
        ReDim parts(7)
        parts(0) = message
        parts(1) = StringTable.StringTable.GetString(75758)
        parts(2) = id
        parts(3) = StringTable.StringTable.GetString(75772)
        parts(4) = notice
        parts(5) = StringTable.StringTable.GetString(75778)
        parts(6) = id
        parts(7) = StringTable.StringTable.GetString(75794)
        message = String.Concat(parts)

        ' The fixed tail closes the message after all five fields.
        message += StringTable.StringTable.GetString(75800)

        ' LastResult gets a different fixed value than in ParseResponseBlock, so it records which
        ' of the two parsers ran last.
        Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(75854)

        Return message
    End Function

#End Region


#End Region
End Class
End Namespace
