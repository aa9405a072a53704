' Splits a position text into a leading number and the text that follows it, and provides two word
' helpers for comparing texts. ParseCommand first strips the group text and several marker
' prefixes from the position text. DetectFormat may then pull out a match number. A character scan
' collects the number into txt and the remainder into txtRest, and the outcome is recorded in the
' module-level MatchStage. TrimSharedPrefix uses GetWordAt to grow the longest run of leading
' words of one text that also occurs in another, and then removes that run. Every literal that is
' compared, removed or inserted comes by index from the imported HvPHXslaSw0 table.
Imports StringTable.StringTable

Namespace AddressLookup
    Partial Module AddressFormatter

        ''' <summary>
        ''' Results come back through three ByRef outputs: txt gets the number, sometimes with a
        ''' prefix; txtRest gets the text after it; sStunden gets a value from the marker check
        ''' below. txtRest is never cleared at the start, so when the position text reduces to
        ''' nothing, the caller's previous value is kept. MatchStage is reset to 0 here. It becomes
        ''' 1 when a number and its remainder were taken, and 2 when a stop rule ended the scan.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Public Sub ParseCommand(ByVal sPosition As String, ByVal sGruppeberechnung As String, ByRef txt As String, ByRef txtRest As String, ByRef sStunden As String)
            'Extrahiert aus einem Text die Positionsnummer und liefert den Resttext zurück.

            Dim lngStunden As Long
            Dim sMatchNumber As String = ""
            sStunden = ""
            MatchStage = 0
            Dim iPositionInText As Integer
            ' Any active error handler is switched off, so a failure such as the CLng overflow
            ' below goes straight to the caller.
            On Error GoTo 0

            If Not sGruppeberechnung = "" Then
                ' The group is cleaned of one entry before it is compared and before it is cut out
                ' of the position text.
                sGruppeberechnung = sGruppeberechnung.Replace(HvPHXslaSw0(709226), "")
            End If

            If sGruppeberechnung = HvPHXslaSw0(709232) Or sGruppeberechnung = HvPHXslaSw0(709250) Then
                ResolveCategory(sGruppeberechnung, sPosition, sGruppeberechnung)
            End If

            ' The group is removed wherever it occurs in the position text. An empty group leaves
            ' the text unchanged, because Replace with an empty search string returns its input.
            Dim sPosition_2 As String = Replace(sPosition, sGruppeberechnung, "").Trim
            txt = ""
            ' Each check looks at the first two characters and, on a hit, removes a marker from
            ' the whole text, not just its start. The checks run in sequence, so removing one
            ' marker can expose the next.
            If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(709268) Then sPosition_2 = Replace(sPosition_2, HvPHXslaSw0(709276), "").Trim
            If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(709284) Then sPosition_2 = Replace(sPosition_2, HvPHXslaSw0(709292), "").Trim
            If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(709298) Then sPosition_2 = Replace(sPosition_2, HvPHXslaSw0(709306), "").Trim
            ' This marker also matches a one-character form and stores a value in sStunden, which
            ' decides at the end whether txt gets a prefix.
            If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(709312) Or Mid(sPosition_2, 1, 1) = HvPHXslaSw0(709320) Then sPosition_2 = Replace(sPosition_2, HvPHXslaSw0(709326), "").Trim : sStunden = HvPHXslaSw0(709332)
            If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(709338) Then sPosition_2 = Replace(sPosition_2, HvPHXslaSw0(709346), "").Trim

            Dim bTrainYes As Boolean = False
            ' Both values were just initialised, so this guard holds and DetectFormat runs on
            ' every call. When it sets bTrainYes, the match number it found is cut out here and
            ' later put in front of txt.
            If sMatchNumber = "" And bTrainYes = False Then DetectFormat(sPosition_2, sMatchNumber, bTrainYes, sGruppeberechnung)
            If bTrainYes Then sPosition_2 = sPosition_2.Replace(sMatchNumber, "").Trim
            Dim bNum As Boolean = False

            If sPosition_2.Length > 0 Then
                sPosition_2 = sPosition_2.Replace(HvPHXslaSw0(709354), "").Trim
                If sPosition_2.Length > 2 Then
                    ' Removes a digit from 1 to 9 followed by a marker when that pair starts the
                    ' text. Only the first matching digit is used, and every occurrence of that
                    ' pair is removed.
                    For i As Integer = 1 To 9

                        If Mid(sPosition_2, 1, 2) = i & HvPHXslaSw0(709362) Then
                            sPosition_2 = sPosition_2.Replace(i & HvPHXslaSw0(709368), "").Trim
                            Exit For
                        End If
                    Next

                End If

                txt = ""
                ' The scan starts at the first character and appends only accepted characters. A
                ' number must therefore begin at position 1, and the loop ends at the first
                ' character outside the accepted set.
                For i As Integer = 1 To sPosition_2.Length
                    ' The padding keeps the one-, two- and three-character windows filled at the
                    ' last positions, and Trim removes blanks from each window.
                    Dim sBuchstabe As String = Mid(sPosition_2 & HvPHXslaSw0(709374), i, 1).Trim
                    Dim sNachfolgendesZeichenSequenztitel As String = Mid(sPosition_2 & HvPHXslaSw0(709390), i, 3).Trim
                    Dim sNachfolgendesZeichen_2 As String = Mid(sPosition_2 & HvPHXslaSw0(709406), i, 2).Trim
                    Dim sNachfolgendesZeichenSequenz As String = Mid(sPosition_2 & HvPHXslaSw0(709422), i, 3).Trim

                    ' The stop lists from here on compare the two characters that start at the
                    ' current position. A hit ends the scan with bNum False, which discards
                    ' anything already collected, because txt is only used while bNum is True.
                    If sNachfolgendesZeichen_2 = HvPHXslaSw0(709430) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709438) Or
                         sNachfolgendesZeichen_2 = HvPHXslaSw0(709446) Or
                          sNachfolgendesZeichen_2 = HvPHXslaSw0(709454) Or
                           sNachfolgendesZeichen_2 = HvPHXslaSw0(709462) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709470) Or
                             sNachfolgendesZeichen_2 = HvPHXslaSw0(709478) Or
                              sNachfolgendesZeichen_2 = HvPHXslaSw0(709486) Or
                               sNachfolgendesZeichen_2 = HvPHXslaSw0(709494) Then

                        bNum = False
                        Exit For

                    End If

                    If sNachfolgendesZeichen_2 = HvPHXslaSw0(709502) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709510) Or
                         sNachfolgendesZeichen_2 = HvPHXslaSw0(709518) Or
                          sNachfolgendesZeichen_2 = HvPHXslaSw0(709526) Or
                           sNachfolgendesZeichen_2 = HvPHXslaSw0(709534) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709542) Or
                             sNachfolgendesZeichen_2 = HvPHXslaSw0(709550) Or
                              sNachfolgendesZeichen_2 = HvPHXslaSw0(709558) Or
                               sNachfolgendesZeichen_2 = HvPHXslaSw0(709566) Then

                        bNum = False
                        Exit For

                    End If

                    If sNachfolgendesZeichen_2 = HvPHXslaSw0(709574) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709582) Or
                         sNachfolgendesZeichen_2 = HvPHXslaSw0(709590) Or
                          sNachfolgendesZeichen_2 = HvPHXslaSw0(709598) Or
                           sNachfolgendesZeichen_2 = HvPHXslaSw0(709606) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709614) Or
                             sNachfolgendesZeichen_2 = HvPHXslaSw0(709622) Or
                              sNachfolgendesZeichen_2 = HvPHXslaSw0(709630) Or
                               sNachfolgendesZeichen_2 = HvPHXslaSw0(709638) Or
                                sNachfolgendesZeichen_2 = HvPHXslaSw0(709646) Then

                        bNum = False
                        Exit For

                    End If

                    ' These two extra stop pairs apply only when the group equals one particular
                    ' entry.
                    If sGruppeberechnung = HvPHXslaSw0(709654) Then

                        If sNachfolgendesZeichen_2 = HvPHXslaSw0(709664) Or
                                                  sNachfolgendesZeichen_2 = HvPHXslaSw0(709672) Then

                            bNum = False
                            Exit For

                        End If
                    End If

                    If sNachfolgendesZeichen_2 = HvPHXslaSw0(709680) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709688) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709696) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709704) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709712) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709720) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709728) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709736) Or
                        sNachfolgendesZeichen_2 = HvPHXslaSw0(709744) Then

                        bNum = False
                        Exit For

                    End If

                    ' An accepted character is appended and marks a number in progress. If the
                    ' pair starting here is on the following list, the scan ends with MatchStage 2
                    ' and bNum False, so the characters gathered so far are not returned as a
                    ' number.
                    If sBuchstabe >= HvPHXslaSw0(709752) _
                    And sBuchstabe <= HvPHXslaSw0(709758) _
                        Or sBuchstabe = HvPHXslaSw0(709764) Then
                        txt = txt & sBuchstabe
                        bNum = True
                        If sNachfolgendesZeichen_2 = HvPHXslaSw0(709770) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709778) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709786) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709794) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709802) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709810) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709818) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709826) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709834) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709842) Or
                            sNachfolgendesZeichen_2 = HvPHXslaSw0(709850) Then
                            bNum = False
                            MatchStage = 2
                            Exit For
                        End If
                    Else
                        ' Reached at the first character outside the accepted set. If a number was
                        ' collected and a three-character window matches one of these sequences,
                        ' other than the one excluded sequence, the number is rejected with
                        ' MatchStage 2.
                        If bNum And (sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709858) _
                               Or sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709864) _
                               Or sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709870) _
                               Or sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709876) _
                               Or sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709882) _
                               Or sNachfolgendesZeichenSequenz = HvPHXslaSw0(709888) _
                               Or sNachfolgendesZeichenSequenz = HvPHXslaSw0(709894) _
                               Or sNachfolgendesZeichenSequenz = HvPHXslaSw0(709900) _
                               Or sNachfolgendesZeichenSequenz = HvPHXslaSw0(709906) _
                               Or sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709912)) And
                               Not sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709920) Then
                            bNum = False
                            MatchStage = 2
                            Exit For
                        End If

                        If sBuchstabe = HvPHXslaSw0(709928) Then
                            bNum = False
                            MatchStage = 2
                            Exit For
                        End If

                        If (sBuchstabe = HvPHXslaSw0(709934) Or
                            sBuchstabe = HvPHXslaSw0(709940) Or
                            sBuchstabe = HvPHXslaSw0(709946) Or
                            sBuchstabe = HvPHXslaSw0(709952) Or
                            sNachfolgendesZeichenSequenz = HvPHXslaSw0(709958) Or
                            sNachfolgendesZeichenSequenz = HvPHXslaSw0(709964) Or
                            sNachfolgendesZeichenSequenz = HvPHXslaSw0(709970) Or
                            sNachfolgendesZeichenSequenz = HvPHXslaSw0(709976)) And
                           Not sNachfolgendesZeichenSequenztitel = HvPHXslaSw0(709982) Then
                            bNum = False
                            sGruppeberechnung = ""
                            MatchStage = 2
                            Exit For
                        End If

                        ' Any other non-accepted character simply ends the scan and leaves bNum as
                        ' it is. Accepted characters followed by an ordinary one therefore still
                        ' count as a number.
                        Exit For
                    End If
                Next
                ' After the scan, one entry in txt is swapped for another, and a txt equal to one
                ' specific entry counts as no number.
                txt = txt.Replace(HvPHXslaSw0(709990), HvPHXslaSw0(709998))
                If txt.Trim = HvPHXslaSw0(710004) Then
                    bNum = False
                    txt = ""
                End If

                If bNum Then
                    ' Val reads only the leading numeric part of txt. For example, 120 passes,
                    ' while 12345 exceeds 9999, so the position becomes DefaultAddress with no
                    ' number. A digit run too large for a Long makes CLng raise an overflow error.
                    lngStunden = CLng(Val(txt))
                    If lngStunden > 9999 Then
                        txt = ""

                        bNum = False
                        sPosition_2 = DefaultAddress
                        sGruppeberechnung = ""
                    End If
                End If
                If txt.Length > 0 And bNum Then
                    ' The remainder starts right after the first occurrence of txt. If txt no
                    ' longer occurs, for instance after the replacement above changed it, the text
                    ' is kept whole.
                    iPositionInText = sPosition_2.IndexOf(txt)
                    If iPositionInText >= 0 Then

                        sPosition_2 = sPosition_2.Substring(iPositionInText + txt.Length)
                    End If
                    sPosition_2 = sPosition_2.Trim

                    ' A marker right after the number is stripped from the remainder. Otherwise,
                    ' for one group value, a specific first character gives MatchStage 2 without
                    ' setting txtRest here, and every other case takes the remainder as it is.
                    If Mid(sPosition_2, 1, 2) = HvPHXslaSw0(710010) Then

                        txtRest = Replace(sPosition_2, HvPHXslaSw0(710018), "").Trim
                        MatchStage = 1

                    Else

                        Select Case sGruppeberechnung

                            Case HvPHXslaSw0(710026)

                                If Mid(sPosition_2, 1, 1) = HvPHXslaSw0(710036) Then
                                    MatchStage = 2
                                Else
                                    txtRest = sPosition_2.Trim
                                    MatchStage = 1
                                End If

                            Case Else
                                txtRest = sPosition_2.Trim
                                MatchStage = 1
                        End Select

                    End If

                    If txt.Length > 0 And Not sMatchNumber.Trim = "" Then
                        ' A match number from DetectFormat is joined in front of the number with a
                        ' separator entry.
                        txt = sMatchNumber.Trim & HvPHXslaSw0(710042) & txt
                    End If


                    ' A non-empty remainder overwrites txtRest, replacing the value set in the
                    ' branch above, including the marker-stripped one.
                    If Not sPosition_2 = "" Then
                        txtRest = sPosition_2
                    End If

                    If Mid(txtRest & HvPHXslaSw0(710048), 1, 2) = HvPHXslaSw0(710058) Then
                        ' Mid from position 3 drops the first two characters. The padding keeps
                        ' the two-character test valid when txtRest is shorter than two
                        ' characters.
                        txtRest = Mid(txtRest & HvPHXslaSw0(710066), 3, txtRest.Length).Trim
                    End If
                Else

                    ' With no usable number, txt is emptied and the whole cleaned text becomes the
                    ' remainder.
                    txt = ""
                    txtRest = sPosition_2
                End If
            Else
            End If

            ' This runs on every path, including an empty position, so txt can hold only this
            ' prefix when no number was found.
            If sStunden = HvPHXslaSw0(710078) Then
                txt = HvPHXslaSw0(710084) & txt
            End If
        End Sub

        ''' <summary>
        ''' Returns the word at a 1-based index after splitting the trimmed text on single spaces.
        ''' An index past the end gives an empty string. An index of 0 or below, or a null text,
        ''' throws, and the Catch turns that into an empty string as well. Double spaces yield empty
        ''' words: for "A  B", index 2 gives an empty string.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Private Function GetWordAt(ByVal text As String, ByVal index As Integer) As String
            Try
                text = text.Trim
                Dim str() As String = text.Split(" "c)
                If str.Length < index Then
                    Return ""
                End If
                Return str(index - 1)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Finds how many leading words of sOriginal, joined one by one with a separator, still
        ''' occur in sEinzulesen, and removes that joined run. For example, take words w1 w2 w3,
        ''' where sEinzulesen contains w1 and the join of w1 and w2 but not the join with w3. The
        ''' count reaches 2 and the first two words are removed. With no shared first word, the
        ''' normalised original is returned.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Private Function TrimSharedPrefix(ByVal sOriginal As String, ByVal sEinzulesen As String) As String
            Dim sTakenOut As String = ""
            Dim iZaehlerWordsDuplicated As Integer = 0
            Dim i As Integer = 0
            Dim sTestText As String = ""

            ' Both texts get the same replacement first, so the containment test compares like
            ' with like.
            Dim sOrigZ As String = sOriginal.Replace(HvPHXslaSw0(710090), HvPHXslaSw0(710098)).Trim
            Dim sEiZe As String = sEinzulesen.Replace(HvPHXslaSw0(710104), HvPHXslaSw0(710112)).Trim


            ' At most 100 words are tried. An empty word, whether past the end or from a double
            ' space, ends the search.
            For i = 1 To 100
                sTestText = GetWordAt(sOrigZ, i)
                If sTestText.Equals("") Then Exit For

                sTestText = (sTakenOut & HvPHXslaSw0(710118) & sTestText).Trim

                ' The run may occur anywhere in the other text, not only at its start.
                If sEiZe.IndexOf(sTestText) >= 0 Then

                    sTakenOut = sTestText
                    iZaehlerWordsDuplicated = iZaehlerWordsDuplicated + 1

                Else
                    Exit For
                End If
            Next

            If iZaehlerWordsDuplicated >= 1 Then
                ' Replace removes every occurrence of the run, not just the leading one. One more
                ' entry is then replaced and the result is trimmed.
                sOrigZ = sOrigZ.Replace(sTakenOut, "").Replace(HvPHXslaSw0(710124), HvPHXslaSw0(710132)).Trim
                Return sOrigZ
            Else
                Return sOrigZ
            End If

        End Function

    End Module
End Namespace
