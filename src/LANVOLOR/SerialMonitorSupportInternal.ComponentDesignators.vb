' Turns one text line that holds a component record into a snippet of tagged fields, using one of
' four parsers, one per block layout. Each parser finds its start marker, drops the text before
' it, and pulls fields out with TryExtractBetween. It cleans those fields with SanitizeResponse,
' CollapseRepeats, TrimResponsePrefix and TrimUnwantedEdges. It then joins them with fixed
' StringTable pieces, and the caller's line number is written twice around each field. Every
' successful parse also writes a fixed value into Global.Monitoring.SessionState.LastResult, so
' callers that read it after a call see which outcome happened last.
Imports System.Text
Imports System.Management
Imports System.Management.ManagementObject

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


  ''' <summary>
  ''' Handles the layout that gives designator, type and description. A missing start marker or a
  ''' missing type makes it return a fixed StringTable string instead of a snippet, so callers must
  ''' tell that string apart from a real snippet.
  ''' </summary>
  Private Function ParseComponentBlock(ByVal iLine As Integer, ByVal sLine As String) As String

    Dim sDesignator As String = ""
    Dim sType As String = ""
    Dim sDescription As String = ""
    Dim sStatus As String = ""
    Dim sMarkings As String = ""
    Dim sDatasheet As String = ""
    Dim sManufacturerX As String = ""
    Dim sComponentURL As String = ""
    Dim sSnippet As String
    Dim iPos As Integer = 0

    ' The text before the marker is cut away below, so the later TryExtractBetween calls search
    ' only inside this block and cannot match an earlier record on the same line.
    iPos = sLine.IndexOf(StringTable.StringTable.GetString(185398))

    If iPos < 0 Then
      Return StringTable.StringTable.GetString(185414)
    End If

    sLine = sLine.Substring(iPos)

    ' TryExtractBetween writes into the variable passed last. The variables start as "" so a miss
    ' can be found by comparing with "".
    TryExtractBetween(sLine, StringTable.StringTable.GetString(185458), StringTable.StringTable.GetString(185474), sDesignator)
    sDesignator = SanitizeResponse(sDesignator)
    ' The designator is sanitized first and then has two separate replacements applied, so the
    ' second replacement sees the output of the first.
    sDesignator = sDesignator.Replace(StringTable.StringTable.GetString(185480), StringTable.StringTable.GetString(185488)).Trim


    sDesignator = sDesignator.Replace(StringTable.StringTable.GetString(185494), StringTable.StringTable.GetString(185500))

    TryExtractBetween(sLine, StringTable.StringTable.GetString(185508), StringTable.StringTable.GetString(185526), sType)
    ' A second pair of delimiters is tried only when the first pair gave nothing. If both give
    ' nothing, the block is rejected on the next line.
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(185534), StringTable.StringTable.GetString(185552), sType)
    If sType.Equals("") Then Return StringTable.StringTable.GetString(185560)
    ' The type is cut off at this marker when the marker is present, so any trailing text after it
    ' is dropped before cleaning.
    iPos = sType.IndexOf(StringTable.StringTable.GetString(185604))
    If iPos >= 0 Then
      sType = sType.Substring(0, iPos)
    End If
    sType = SanitizeResponse(sType)
    sType = CollapseRepeats(sType).Trim
    sType = TrimResponsePrefix(sType).Trim

    TryExtractBetween(sLine, StringTable.StringTable.GetString(185612), StringTable.StringTable.GetString(185620), sDescription)
    sDescription = SanitizeResponse(sDescription)
    ' Edges are trimmed before one substring is removed, and repeats are collapsed last, so gaps
    ' left by the removal are collapsed too.
    sDescription = TrimUnwantedEdges(sDescription).Replace(StringTable.StringTable.GetString(185626), "")
    sDescription = CollapseRepeats(sDescription).Trim

    sSnippet = ""

    ' The snippet is built as one group per field, each with the same shape: prefix, line number,
    ' separator, value, separator, line number, suffix. For iLine = 12, both number slots in every
    ' group read "12".
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(185632) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185644) & _
    sDesignator & _
    StringTable.StringTable.GetString(185650) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185664)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(185670) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185684) & _
    sType & _
    StringTable.StringTable.GetString(185690) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185706)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(185712) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185728) & _
    sDescription & _
    StringTable.StringTable.GetString(185734) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(185752)
    sSnippet = sSnippet & StringTable.StringTable.GetString(185758)
    ' Set only on this success path. The early returns above leave LastResult as it was.
    Global.Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(185830)
    Return sSnippet


  End Function

  ''' <summary>
  ''' Handles a layout where the type comes before a second section that holds the designator and
  ''' description. There are three separate early returns, one for each marker that can be missing,
  ''' and each returns its own fixed string.
  ''' </summary>
  Private Function ParseStatusBlockWithRange(ByVal iLine As Integer, ByVal sLine As String) As String

    Dim sDesignator As String = ""
    Dim sType As String = ""
    Dim sDescription As String = ""
    Dim sStatus As String = ""
    Dim sMarkings As String = ""
    Dim sDatasheet As String = ""
    Dim sManufacturerX As String = ""
    Dim sComponentURL As String = ""
    Dim sSnippet As String
    Dim iPos As Integer = 0

    iPos = sLine.IndexOf(StringTable.StringTable.GetString(185840))

    If iPos < 0 Then
      Return StringTable.StringTable.GetString(185860)
    End If

    sLine = sLine.Substring(iPos)

    ' This layout has a single pair of type delimiters and no fallback, unlike the other parsers.
    TryExtractBetween(sLine, StringTable.StringTable.GetString(185904), StringTable.StringTable.GetString(185924), sType)

    If sType.Equals("") Then
      Return StringTable.StringTable.GetString(185944)
    End If

    sType = SanitizeResponse(sType)
    sType = CollapseRepeats(sType).Trim
    sType = TrimResponsePrefix(sType).Trim

    ' The type is taken from the start of the block, and the designator and description are then
    ' searched only after this later marker. The order matters, because sLine is cut again here
    ' and the type region is no longer searchable afterwards.
    iPos = sLine.IndexOf(StringTable.StringTable.GetString(185988))
    If iPos < 0 Then
      Return StringTable.StringTable.GetString(186002)
    End If

    sLine = sLine.Substring(iPos)
    iPos = sLine.IndexOf(StringTable.StringTable.GetString(186046))
    If iPos < 0 Then
      Return StringTable.StringTable.GetString(186052)
    End If

    ' Keeps the text starting one character after where the marker begins. For a one-character
    ' marker at index 4, the text from index 5 on is kept, which drops the marker itself.
    sLine = sLine.Substring(iPos + 1)

    ' Here the designator gets TrimUnwantedEdges instead of the Replace and Trim steps used by
    ' ParseComponentBlock.
    TryExtractBetween(sLine, StringTable.StringTable.GetString(186096), StringTable.StringTable.GetString(186112), sDesignator)
    sDesignator = SanitizeResponse(sDesignator)
    sDesignator = TrimUnwantedEdges(sDesignator)

    TryExtractBetween(sLine, StringTable.StringTable.GetString(186118), StringTable.StringTable.GetString(186138), sDescription)
    sDescription = SanitizeResponse(sDescription)
    sDescription = TrimUnwantedEdges(sDescription).Replace(StringTable.StringTable.GetString(186144), "")
    sDescription = CollapseRepeats(sDescription).Trim

    sSnippet = ""

    ' Same three-group snippet shape as ParseComponentBlock, with its own table pieces.
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186150) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186162) & _
    sDesignator & _
    StringTable.StringTable.GetString(186168) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186182)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186188) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186202) & _
    sType & _
    StringTable.StringTable.GetString(186208) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186224)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186230) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186246) & _
    sDescription & _
    StringTable.StringTable.GetString(186252) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186270)
    sSnippet = sSnippet & StringTable.StringTable.GetString(186276)
    Global.Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(186348)
    Return sSnippet


  End Function


  ''' <summary>
  ''' Handles a layout whose designator field may hold two candidates. Unlike the other parsers, it
  ''' does not return early when the type is empty, so an empty type still ends up in the snippet.
  ''' </summary>
  Private Function ParseAlternateStatusBlock(ByVal iLine As Integer, ByVal sLine As String) As String

    Dim sDesignator As String = ""
    Dim sType As String = ""
    Dim sDescription As String = ""
    Dim sStatus As String = ""
    Dim sMarkings As String = ""
    Dim sDatasheet As String = ""
    Dim sManufacturerX As String = ""
    Dim sComponentURL As String = ""
    Dim sSnippet As String
    Dim iPos As Integer = 0

    Dim sParts() As String
    Dim sFirst As String
    Dim sSecond As String

    iPos = sLine.IndexOf(StringTable.StringTable.GetString(186358))

    If iPos < 0 Then
      Return StringTable.StringTable.GetString(186374)
    End If

    sLine = sLine.Substring(iPos)

    TryExtractBetween(sLine, StringTable.StringTable.GetString(186418), StringTable.StringTable.GetString(186434), sDesignator)
    sDesignator = SanitizeResponse(sDesignator)
    sDesignator = CollapseRepeats(sDesignator)

    ' The check uses one table string and the split uses another. Only the first two parts are
    ' looked at, and with fewer than two parts the designator is left as it was.
    If sDesignator.IndexOf(StringTable.StringTable.GetString(186440)) >= 0 Then
      sParts = Split(sDesignator, StringTable.StringTable.GetString(186446))
      If sParts.Length >= 2 Then
        sFirst = sParts(0)
        sSecond = sParts(1)
        ' Picks one candidate. A first part under 7 characters gives way to the second part. A
        ' first part of 7 or more is kept if its first 3 characters match a table prefix.
        ' Otherwise a second part under 7 keeps the first part, a second part with a matching
        ' prefix wins, and anything else keeps the first part. For example, lengths 5 and 9 give
        ' the second part, and lengths 9 and 4 give the first. Each Substring(0, 3) runs only
        ' after a length check of at least 7, so it cannot go past the end.
        If sFirst.Length < 7 Then
          sDesignator = sSecond
        ElseIf sFirst.Substring(0, 3).Equals(StringTable.StringTable.GetString(186452)) Then
          sDesignator = sFirst
        ElseIf sSecond.Length < 7 Then
          sDesignator = sFirst
        ElseIf sSecond.Substring(0, 3).Equals(StringTable.StringTable.GetString(186462)) Then
          sDesignator = sSecond
        Else
          sDesignator = sFirst
        End If
      End If
    End If
    ' Edges are trimmed after the choice, so whichever candidate was picked gets the same cleanup.
    sDesignator = TrimUnwantedEdges(sDesignator)

    ' Three delimiter pairs are tried in order, and each later one runs only when the ones before
    ' it gave nothing.
    TryExtractBetween(sLine, StringTable.StringTable.GetString(186472), StringTable.StringTable.GetString(186488), sType)
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(186500), StringTable.StringTable.GetString(186516), sType)
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(186532), StringTable.StringTable.GetString(186548), sType)
    sType = SanitizeResponse(sType)
    sType = CollapseRepeats(sType).Trim
    sType = TrimResponsePrefix(sType).Trim

    TryExtractBetween(sLine, StringTable.StringTable.GetString(186554), StringTable.StringTable.GetString(186568), sDescription)
    sDescription = SanitizeResponse(sDescription)
    sDescription = TrimUnwantedEdges(sDescription).Replace(StringTable.StringTable.GetString(186574), "")
    sDescription = CollapseRepeats(sDescription).Trim

    sSnippet = ""

    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186580) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186592) & _
    sDesignator & _
    StringTable.StringTable.GetString(186598) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186612)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186618) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186632) & _
    sType & _
    StringTable.StringTable.GetString(186638) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186654)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(186660) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186676) & _
    sDescription & _
    StringTable.StringTable.GetString(186682) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(186700)
    sSnippet = sSnippet & StringTable.StringTable.GetString(186706)
    Global.Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(186778)
    Return sSnippet


  End Function

  ''' <summary>
  ''' Handles a summary layout that adds a fourth field, a status. The status is one of two fixed
  ''' strings, chosen by whether a marker appears anywhere in the block.
  ''' </summary>
  Private Function ParseSummaryBlock(ByVal iLine As Integer, ByVal sLine As String) As String

    Dim sDesignator As String = ""
    Dim sType As String = ""
    Dim sDescription As String = ""
    Dim sStatus As String = ""
    Dim sMarkings As String = ""
    Dim sDatasheet As String = ""
    Dim sManufacturerX As String = ""
    Dim sComponentURL As String = ""
    Dim sSnippet As String
    Dim iPos As Integer = 0

    iPos = sLine.IndexOf(StringTable.StringTable.GetString(186788))

    If iPos < 0 Then
      Return StringTable.StringTable.GetString(186804)
    End If

    sLine = sLine.Substring(iPos)

    ' The status is decided from the whole block after the start marker, before any fields are
    ' taken out, so field cleanup cannot affect it.
    If sLine.IndexOf(StringTable.StringTable.GetString(186848)) >= 0 Then
      sStatus = StringTable.StringTable.GetString(186868)
    Else
      sStatus = StringTable.StringTable.GetString(186874)
    End If

    TryExtractBetween(sLine, StringTable.StringTable.GetString(186880), StringTable.StringTable.GetString(186894), sDesignator)
    sDesignator = SanitizeResponse(sDesignator)
    sDesignator = TrimUnwantedEdges(sDesignator)

    ' Up to four delimiter pairs are tried for the type, in order, stopping at the first one that
    ' gives text.
    TryExtractBetween(sLine, StringTable.StringTable.GetString(186900), StringTable.StringTable.GetString(186912), sType)
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(186928), StringTable.StringTable.GetString(186940), sType)
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(186954), StringTable.StringTable.GetString(186966), sType)
    If sType.Equals("") Then TryExtractBetween(sLine, StringTable.StringTable.GetString(186980), StringTable.StringTable.GetString(186992), sType)
    ' Each of these two lines keeps only the text before a terminator found by the second IndexOf
    ' on that line. The first line applies its cut before the second line checks.
    If sType.IndexOf(StringTable.StringTable.GetString(187000)) >= 0 Then sType = sType.Substring(0, sType.IndexOf(StringTable.StringTable.GetString(187012)))
    If sType.IndexOf(StringTable.StringTable.GetString(187024)) >= 0 Then sType = sType.Substring(0, sType.IndexOf(StringTable.StringTable.GetString(187038)))
    sType = SanitizeResponse(sType)
    ' This replacement runs after sanitizing and before repeats are collapsed, so any runs it
    ' creates are collapsed.
    sType = sType.Replace(StringTable.StringTable.GetString(187052), StringTable.StringTable.GetString(187058))
    sType = CollapseRepeats(sType).Trim
    sType = TrimResponsePrefix(sType).Trim

    TryExtractBetween(sLine, StringTable.StringTable.GetString(187064), StringTable.StringTable.GetString(187076), sDescription)
    sDescription = SanitizeResponse(sDescription)
    sDescription = TrimUnwantedEdges(sDescription).Replace(StringTable.StringTable.GetString(187082), "")
    sDescription = CollapseRepeats(sDescription).Trim

    ' And evaluates both sides. The block is rejected with a fixed string only when the marker is
    ' in the block and the description is empty once one substring is removed. A description made
    ' up only of that substring counts as empty.
    If sLine.IndexOf(StringTable.StringTable.GetString(187088)) >= 0 And sDescription.Replace(StringTable.StringTable.GetString(187112), "").Equals("") Then
      Return StringTable.StringTable.GetString(187118)
    End If

    sSnippet = ""

    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(187176) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187188) & _
    sDesignator & _
    StringTable.StringTable.GetString(187194) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187208)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(187214) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187228) & _
    sType & _
    StringTable.StringTable.GetString(187234) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187250)
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(187256) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187272) & _
    sDescription & _
    StringTable.StringTable.GetString(187278) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187296)
    ' The fourth group carries the status chosen above, using the same shape as the other three
    ' groups.
    sSnippet = sSnippet & _
    StringTable.StringTable.GetString(187302) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187316) & _
    sStatus & _
    StringTable.StringTable.GetString(187322) & _
    CStr(iLine) & _
    StringTable.StringTable.GetString(187338)
    sSnippet = sSnippet & StringTable.StringTable.GetString(187344)
    ' Written only when all four groups have been built, just before the snippet is returned.
    Global.Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(187416)
    Return sSnippet


  End Function


End Class
End Namespace
