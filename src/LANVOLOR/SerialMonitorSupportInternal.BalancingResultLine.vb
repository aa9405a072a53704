' Turns one raw monitor line into a tagged result string for the record numbered idx, and stores
' an outcome marker in Monitoring.SessionState.LastResult. A_Dang cuts several fields out of the
' line using delimiter pairs from StringTable, trying other pairs when a field comes out empty,
' and passes each field through SanitizeResponse, CollapseRepeats and trimming.
' pGetTrailDuplicatePart finds the trailing segments that the main text and its tail section
' share. pRemoveTrailPart then strips those segments from both, so they are added back only once.
' The cleaned fields are finally joined with idx into the returned string.
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Web
Imports System.Management
Imports LANVOLOR
Imports System.Math
Imports System.Threading.Thread
Imports Microsoft.Office.Interop

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns the concatenated field string and, as a side effect, overwrites
    ''' Monitoring.SessionState.LastResult, so the last call wins.
    ''' </summary>
    Private Function A_Dang(ByVal idx As Integer, ByVal svLine As String) As String
        Dim strHang As String = ""
        Dim strRes1 As String = ""
        Dim strDem As String = ""
        Dim strGCSX As String = ""
        Dim strType As String = ""
        Dim strPrecent As String = ""
        Dim strRes2 As String = ""

        Dim idStart As Integer = 0

        Dim idNext As Integer = 0

        Dim strBalancingRes As String = ""

        Dim value As String = ""

        Dim strDuplicate As String
        Dim res_Packed As String
        Dim strResult As String

        ' value was just set to "", so this block always runs, and it runs on svLine before the
        ' replacement further down.
        If value.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(122598), StringTable.StringTable.GetString(122612), value)
            value = value.Trim()

            value = CollapseRepeats(value)
            ' Makes up to six passes. Each pass cuts value at the first marker, keeps the part
            ' from the marker on as the tail, and stops once the cleaned tail is non-empty or no
            ' marker is found.
            For idNext = 0 To 5
                idStart = value.IndexOf(StringTable.StringTable.GetString(122624))

                If idStart >= 0 Then
                    strBalancingRes = value.Substring(idStart)
                    value = value.Substring(0, idStart)
                Else
                    Exit For
                End If

                strBalancingRes = SanitizeResponse(strBalancingRes)
                strBalancingRes = CollapseRepeats(strBalancingRes).Trim

                If (strBalancingRes <> "") Then
                    Exit For
                End If
            Next
        End If

        ' The replacement happens before ClassifyMessage and every later extraction, so all of
        ' them see the rewritten line.
        svLine = svLine.Replace(StringTable.StringTable.GetString(122632), StringTable.StringTable.GetString(122644))
        ClassifyMessage(svLine, strGCSX, strType)
        TryExtractBetween(svLine, StringTable.StringTable.GetString(122652), StringTable.StringTable.GetString(122668), strDem)
        strDem = strDem.Trim()
        ' Only the part from the last occurrence of the marker is kept. If the marker is absent,
        ' the whole extracted text is used.
        idStart = strDem.LastIndexOf(StringTable.StringTable.GetString(122674))
        If 0 <= idStart Then
            strDem = strDem.Substring(idStart).Trim()
        End If
        strDem = SanitizeResponse(strDem)
        strDem = TrimUnwantedEdges(strDem).Replace(StringTable.StringTable.GetString(122680), "")
        strDem = CollapseRepeats(strDem).Trim()
        ' A count that parses to zero, including an empty or non-numeric one, replaces the type
        ' from ClassifyMessage. The marker check below runs afterwards, so when both apply, its
        ' type wins.
        If ParseIntegerOrZero(strDem) = 0 Then
            strType = StringTable.StringTable.GetString(122686)
        End If
        If svLine.IndexOf(StringTable.StringTable.GetString(122692)) >= 0 Then
            strType = StringTable.StringTable.GetString(122704)
        End If

        ' These are three fallback delimiter pairs, each tried only while value is still empty.
        ' Only the last pair also splits off a tail.
        If value.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(122710), StringTable.StringTable.GetString(122724), value)
            value = value.Trim()
        End If
        If value.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(122740), StringTable.StringTable.GetString(122754), value)
        End If
        value = value.Trim()
        If value.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(122760), StringTable.StringTable.GetString(122774), value)
            value = value.Trim()
            value = CollapseRepeats(value)
            ' The marker search skips the first seven characters. For a 10-character value, a
            ' marker at index 3 is ignored and a marker at index 8 is used. Shorter values go
            ' straight to the second marker, which is searched from the start.
            If value.Length >= 7 Then
                idStart = value.IndexOf(StringTable.StringTable.GetString(122786), 7)
            Else
                idStart = -1
            End If
            If idStart >= 0 Then
                strBalancingRes = value.Substring(idStart)
                value = value.Substring(0, idStart)
            Else
                idStart = value.IndexOf(StringTable.StringTable.GetString(122794))
                If idStart >= 0 Then
                    strBalancingRes = value.Substring(idStart)
                    value = value.Substring(0, idStart)
                End If
            End If
        End If

        value = value.Replace(StringTable.StringTable.GetString(122802), "").Replace(StringTable.StringTable.GetString(122808), "").Trim()
        value = value.Replace(StringTable.StringTable.GetString(122814), "")
        value = SanitizeResponse(value)
        value = CollapseRepeats(value).Trim()

        strBalancingRes = strBalancingRes.Replace(StringTable.StringTable.GetString(122822), "").Replace(StringTable.StringTable.GetString(122828), "").Trim()
        strBalancingRes = strBalancingRes.Replace(StringTable.StringTable.GetString(122834), "")
        strBalancingRes = SanitizeResponse(strBalancingRes)
        strBalancingRes = CollapseRepeats(strBalancingRes).Trim()

        ' Trailing segments that value and the tail share are removed from both and added back
        ' once, in strDuplicate. Only the trailing occurrence is removed.
        strDuplicate = pGetTrailDuplicatePart(value, strBalancingRes).Trim()
        If Not strDuplicate.Equals("") Then
            value = pRemoveTrailPart(value, strDuplicate)
            strBalancingRes = pRemoveTrailPart(strBalancingRes, strDuplicate)
        End If

        ' Both inputs have already lost their shared trailing segments, and strDuplicate is
        ' appended to strRes1 later, so the shared part appears once.
        strRes1 = MergeUniqueLines(value, strBalancingRes)
        strRes1 = strRes1.Replace(StringTable.StringTable.GetString(122842), "").Replace(StringTable.StringTable.GetString(122848), "").Trim()
        strRes1 = strRes1.Replace(StringTable.StringTable.GetString(122854), "")
        strRes1 = SanitizeResponse(strRes1)
        strRes1 = CollapseRepeats(strRes1).Trim()
        strRes1 = TrimResponsePrefix(strRes1).Trim()

        ' The packed form uses value and tail after the duplicate removal, and unlike strRes1 it
        ' never gets strDuplicate back.
        res_Packed = ""
        If value.Equals("") Then
            res_Packed = strBalancingRes
        Else
            res_Packed = value & StringTable.StringTable.GetString(122862) & strBalancingRes & StringTable.StringTable.GetString(122870)
        End If
        res_Packed = res_Packed.Replace(StringTable.StringTable.GetString(122876), "").Trim()
        res_Packed = res_Packed.Replace(StringTable.StringTable.GetString(122884), "").Replace(StringTable.StringTable.GetString(122890), "").Trim()
        res_Packed = res_Packed.Replace(StringTable.StringTable.GetString(122896), "")
        res_Packed = SanitizeResponse(res_Packed)

        TryExtractBetween(svLine, StringTable.StringTable.GetString(122904), StringTable.StringTable.GetString(122916), strHang)
        strHang = strHang.Trim()
        ' The second delimiter pair is tried only when the first yields nothing after trimming.
        If strHang.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(122922), StringTable.StringTable.GetString(122934), strHang)
        End If
        strHang = SanitizeResponse(strHang)
        strHang = CollapseRepeats(strHang)
        strHang = TrimUnwantedEdges(strHang)

        TryExtractBetween(svLine, StringTable.StringTable.GetString(122950), StringTable.StringTable.GetString(122962), strRes2)
        TryExtractBetween(svLine, StringTable.StringTable.GetString(122974), StringTable.StringTable.GetString(122986), strPrecent)
        strRes2 = strRes2.Trim()
        strPrecent = strPrecent.Trim()
        ' The fallback pairs are used only when both the result and the percentage are empty. If
        ' either one was found, the other may stay empty.
        If strRes2.Equals("") And strPrecent.Equals("") Then
            TryExtractBetween(svLine, StringTable.StringTable.GetString(123002), StringTable.StringTable.GetString(123020), strRes2)
            TryExtractBetween(svLine, StringTable.StringTable.GetString(123042), StringTable.StringTable.GetString(123064), strPrecent)
            strRes2 = strRes2.Trim()
            strPrecent = strPrecent.Trim()
        End If
        strRes2 = strRes2 & StringTable.StringTable.GetString(123080) & strPrecent
        strRes2 = SanitizeResponse(strRes2)
        strRes2 = CollapseRepeats(strRes2)
        strRes2 = strRes2.Replace(StringTable.StringTable.GetString(123086), "")

        ' The order is merged text, then shared trailing segments, then the result and percentage.
        ' A final CollapseRepeats runs over the whole joined string.
        strRes1 = strRes1 & StringTable.StringTable.GetString(123104) & strDuplicate & StringTable.StringTable.GetString(123110) & strRes2
        strRes1 = CollapseRepeats(strRes1)

        strResult = ""
        ' Every field is wrapped in an opening and a closing piece that both contain idx, so idx =
        ' 3 puts 3 twice around each of the six fields.
        strResult = strResult & StringTable.StringTable.GetString(123116) & idx & StringTable.StringTable.GetString(123134) & strType & StringTable.StringTable.GetString(123140) & idx & StringTable.StringTable.GetString(123160)
        strResult = strResult & StringTable.StringTable.GetString(123166) & idx & StringTable.StringTable.GetString(123178) & strHang & StringTable.StringTable.GetString(123184) & idx & StringTable.StringTable.GetString(123198)
        strResult = strResult & StringTable.StringTable.GetString(123204) & idx & StringTable.StringTable.GetString(123218) & strRes1 & StringTable.StringTable.GetString(123224) & idx & StringTable.StringTable.GetString(123240)
        strResult = strResult & StringTable.StringTable.GetString(123246) & idx & StringTable.StringTable.GetString(123268) & res_Packed & StringTable.StringTable.GetString(123274) & idx & StringTable.StringTable.GetString(123298)
        strResult = strResult & StringTable.StringTable.GetString(123304) & idx & StringTable.StringTable.GetString(123320) & strDem & StringTable.StringTable.GetString(123326) & idx & StringTable.StringTable.GetString(123344)
        strResult = strResult & StringTable.StringTable.GetString(123350) & idx & StringTable.StringTable.GetString(123364) & strGCSX & StringTable.StringTable.GetString(123370) & idx & StringTable.StringTable.GetString(123386)

        ' Either of the two markers anywhere in the line picks the first closing text and status;
        ' otherwise the second pair is used.
        If svLine.IndexOf(StringTable.StringTable.GetString(123392)) >= 0 Or svLine.IndexOf(StringTable.StringTable.GetString(123404)) >= 0 Then
            strResult &= StringTable.StringTable.GetString(123418)
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(123470)
        Else
            strResult &= StringTable.StringTable.GetString(123484)
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(123556)
        End If

        Return strResult
    End Function
    ''' <summary>
    ''' Walks both split arrays from their last element while the elements match, collecting the
    ''' equal ones from the end. With A = [x, y, z] and B = [w, y, z], it collects z and then y and
    ''' stops at x versus w. Returns "" when the last elements differ.
    ''' </summary>
    Public Function pGetTrailDuplicatePart(strA As String, strB As String) As String
        Dim arrStrA() As String = Split(strA, StringTable.StringTable.GetString(123566))
        Dim arrStrB() As String = Split(strB, StringTable.StringTable.GetString(123572))
        Dim idA, idB As Integer
        idA = UBound(arrStrA)
        idB = UBound(arrStrB)
        Dim colDuplicate As New Collection
        ' Stops when either array runs out, so an A that is wholly a suffix of B gives back all of
        ' A.
        While (idA >= 0 And idB >= 0)
            If (arrStrA(idA) = arrStrB(idB)) Then
                colDuplicate.Add(arrStrA(idA))
            Else
                Exit While
            End If
            idA = idA - 1
            idB = idB - 1
        End While
        If (colDuplicate.Count = 0) Then
            Return ""
        End If
        Dim result As String = ""
        ' The Collection is 1-based and filled from the end, so counting down restores the
        ' original order. Each segment is prefixed with the separator, so the result begins with
        ' it, and callers trim that.
        For i As Integer = colDuplicate.Count To 1 Step -1
            result = result & StringTable.StringTable.GetString(123578) & colDuplicate(i)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Removes strPart from the end of strText using an ordinal match and trims the rest. Otherwise
    ''' strText comes back trimmed and unchanged.
    ''' </summary>
    Private Function pRemoveTrailPart(strText As String, strPart As String) As String
        Dim strSep As String = StringTable.StringTable.GetString(123578).TrimStart()
        If strText.EndsWith(strPart, StringComparison.Ordinal) Then
            Return strText.Substring(0, strText.Length - strPart.Length).Trim()
        End If
        ' This covers a strText made only of the shared segment. For a text of "z" and a part of
        ' separator plus "z", EndsWith fails because the part is longer. Once the trimmed
        ' separator is dropped from the part, the two match, so "" is returned.
        If strPart.StartsWith(strSep, StringComparison.Ordinal) AndAlso strText.Trim() = strPart.Substring(strSep.Length).Trim() Then
            Return ""
        End If
        Return strText.Trim()
    End Function

End Class
End Namespace
