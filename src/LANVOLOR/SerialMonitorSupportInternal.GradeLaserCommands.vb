' Turns one raw serial reply into five lines of generated statement text: status, grade text,
' description, layer name and category, each tagged with the machine index. Fixed markers near the
' top end the call early with short labels. Otherwise keyword tests set status and category. The
' reply is then cut down to the part after a quoted "Laser" marker, and repeated substring
' searches pull out the layer, description, grade and tail fragments before they are cleaned and
' joined. When a required marker is missing, a short diagnostic string is returned instead, so
' callers must tell those apart from the multi-line result.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ''' <summary>
    ''' Returns either a short label such as "ignore", "Text Increment" or a "No ..." diagnostic, or
    ''' five CRLF-terminated lines. The local reply is reassigned again and again as each marker is
    ''' consumed, so the order of the searches below matters.
    ''' </summary>
    Private Function ParseSerialReply(machineIndex As Integer, reply As String) As String
        ' Left and right typographic double quotation marks. Chr(34), the plain straight quote,
        ' serves as the fallback or end marker in many searches.
        Const leftQuote As String = ChrW(&H201C)
        Const rightQuote As String = ChrW(&H201D)

        ' afterLaser, validationText and timeText are snapshots of reply taken at different
        ' stages. Later fallbacks search these snapshots again after reply has been cut further.
        Dim gradeText, description, layerName, category, status, extraText, scratch, firstPart, secondPart, tailText, gradeNote, validationText, afterLaser, timeText, result As String
        Dim quoteFirst, midGradeOnly As Boolean
        Dim posA, posB, posC, pos, lastPos As Integer

        ' Every value later tested with Equals("") starts empty, so the "not yet found" checks are
        ' meaningful the first time they run.
        gradeText = ""
        description = ""
        layerName = ""
        category = ""
        status = ""
        extraText = ""
        scratch = ""
        secondPart = ""
        tailText = ""
        gradeNote = ""
        pos = 0
        lastPos = 0
        afterLaser = ""
        midGradeOnly = False

        ' The early exits are checked in order and the first match wins. A reply holding
        ' "header:", "crc:" and "CURRENT" returns the header label.
        If reply.IndexOf("header:") >= 0 And reply.IndexOf("crc:") >= 0 Then
            Return "Increment header format"
        End If
        If reply.IndexOf("CURRENT") >= 0 Then
            Return "Text Increment"
        End If
        If reply.IndexOf("PRESENT") >= 0 Then
            Return "Text Increment"
        End If
        If reply.IndexOf("End-of-File") >= 0 Then
            Return "ignore"
        End If
        ' "From Point" replies are skipped only when the shared _collectedOutput already contains
        ' this text. The result therefore depends on what earlier replies have added to it.
        If _collectedOutput.IndexOf("tathymetry") >= 0 Then
            If reply.IndexOf("From Point") >= 0 Then
                Return "ignore From Point"
            End If
        End If
        If reply.IndexOf("User:") >= 0 Then
            Return "ignore User"
        End If
        If reply.IndexOf("USER:") >= 0 Then
            Return "ignore User"
        End If
        If reply.IndexOf("End of File") >= 0 Then
            Return "ignore"
        End If

        ' When they match, the keyword tests after this call overwrite whatever category and
        ' status hold.
        ClassifyMessage(reply, category, status)
        If reply.IndexOf("Grade Check") >= 0 Then status = "Grade Check"

        ' Set On outranks Complete, which outranks Active. Only when none of them matches do the
        ' remaining tests run, and within that block a later match overwrites an earlier one. A
        ' "System Message" reply also contains "Message", so it ends with category "Message" and
        ' status "ignore".
        If reply.IndexOf("Set On") >= 0 Then
            status = "Set On"
            category = "Status"
        Else

            If reply.IndexOf("Complete") >= 0 Then
                status = "Complete"
                category = "Status"
            Else
                If reply.IndexOf("Active") >= 0 Then
                    status = "Active"
                    category = "Status"
                Else
                    If reply.IndexOf("Sequence") >= 0 Then status = "Sequence"
                    If reply.IndexOf("System Message") >= 0 Then category = "System Message"
                    If reply.IndexOf("Survey Measurement") >= 0 Then category = "Survey Measurement"
                    If reply.IndexOf("Measurement Taken") >= 0 Then category = "Measurement Taken"
                    If reply.IndexOf("Message") >= 0 Then
                        category = "Message"
                        status = "ignore"
                    End If
                    If reply.IndexOf("Auto Zero") >= 0 Then
                        category = "Auto Zero"
                        status = "ignore"
                    End If
                End If
            End If
        End If

        ' These tests run whichever branch was taken above, so they override the category from it.
        ' "Displaying" overrides both values.
        If reply.IndexOf("Rotary Laser") >= 0 Then category = "Rotary Laser"
        If reply.IndexOf("Displaying") >= 0 Then
            category = "Displaying"
            status = "Displaying"
        End If

        If reply.IndexOf("Cut Fill") >= 0 Then
            category = "Cut Fill"
        End If

        ' Text before "Laser" followed by a left quote, or failing that "Laser Depth" followed by
        ' a right quote, is discarded. A reply with neither returns the diagnostic.
        pos = reply.IndexOf("Laser " & leftQuote)
        If pos < 0 Then
            pos = reply.IndexOf("Laser Depth" & rightQuote)
            If pos < 0 Then
                Return "No Laser Typeing"
            End If
        End If

        reply = reply.Substring(pos)

        ' Each pass cuts just after the next right quote, or after a straight quote if no right
        ' quote remains, so up to three quoted items are skipped. For example, 'Laser “A” “B” “C”
        ' rest' becomes ' rest'. The loop stops early when neither quote is found.
        For posA = 0 To 2
            pos = reply.IndexOf(rightQuote)
            If pos < 0 Then
                pos = reply.IndexOf("""")
                If pos < 0 Then
                    Exit For
                End If
            End If
            If reply.Length > 2 Then
                reply = reply.Substring(pos + 1)
            End If
        Next

        ' Saved for the "14-Character Label" fallback, which restarts from this point instead of
        ' from the further-trimmed reply.
        afterLaser = reply

        '*****************************************************************************
        TryExtractBetween(reply, "LAYER ", rightQuote, layerName)

        ' Retried with a straight quote as the end marker when the right-quote form yields
        ' nothing.
        If layerName.Equals("") Then TryExtractBetween(reply, "LAYER ", Chr(34), layerName)
        layerName = SanitizeResponse(layerName)
        ' Removes the marker word in either case before repeated text is collapsed.
        layerName = layerName.Replace("LAYER", "").Replace("layer", "").Trim
        layerName = CollapseRepeats(layerName).Trim

        ' When the "<#.#”#>" marker is absent, posB is -1, so quoteFirst stays False however posA
        ' falls.
        posA = reply.IndexOf(rightQuote)
        posB = reply.IndexOf("<#.#" & rightQuote & "#>")

        quoteFirst = False

        If posA < posB Then
            quoteFirst = True
        End If

        posA = reply.IndexOf("""")
        posB = reply.IndexOf(">")
        posC = reply.IndexOf("#")

        If quoteFirst = False And 0 < posA And posA < posC Then
            If reply.IndexOf("""") = reply.IndexOf(">") Then

                pos = reply.IndexOf("<")
                If pos >= 0 Then
                    ' When the text between "<" and ">" contains no "0", reply is advanced past
                    ' that ">" and then past the next right quote.
                    TryExtractBetween(reply, "<", ">", scratch)
                    If Not scratch.Equals("") Then
                        If scratch.IndexOf("0") < 0 Then
                            reply = reply.Substring(pos)
                            pos = reply.IndexOf(">")
                            If pos >= 0 Then

                                reply = reply.Substring(pos)
                                pos = reply.IndexOf(rightQuote)
                                If pos >= 0 Then
                                    reply = reply.Substring(pos + 1)
                                End If
                            End If

                        End If
                    End If
                End If

            End If

        End If


        '******************************
        'validation string
        validationText = reply
        '*******************************************************************************

        posA = reply.IndexOf(leftQuote & "Monday")
        ' Positions of quoted day and month names, used only as ordering tests. A missing name
        ' gives -1, which fails each "0 <" test.
        posB = reply.IndexOf(leftQuote & "December")
        posC = reply.IndexOf(leftQuote & "Friday")


        description = ""

        ' This path is taken only when a quoted "Monday" lies after the start and before a quoted
        ' "Friday". It then extracts the description from the tagged section that starts at the
        ' first straight quote.
        If 0 < posA And posA < posC Then
            pos = reply.IndexOf("""")
            If pos < 0 Then
                Return "No Tag Line"
            End If
            reply = reply.Substring(pos)

            TryExtractBetween(reply, "<", rightQuote & ">", description)

            If description.IndexOf("<") >= 0 Then
                description = ""
            End If
            If (description.IndexOf("<C") >= 0 Or description.IndexOf("<F") >= 0 Or description.IndexOf("<L") >= 0) And description.IndexOf(leftQuote & "Rotary") < 0 And description.IndexOf(leftQuote & "January") < 0 Then
                pos = description.IndexOf("Cut")
                lastPos = description.LastIndexOf("Cut")
                If Not pos = lastPos Then

                    '*************************************************
                Else
                    pos = reply.IndexOf("#")
                    If pos < 0 Then
                        Return "No Extra #"
                    End If
                    reply = reply.Substring(pos)
                    pos = reply.IndexOf(rightQuote)
                    If pos < 0 Then
                        Return "No near end Tag Name"
                    End If
                    reply = reply.Substring(pos)
                    TryExtractBetween(reply, "<#.#" & rightQuote & "#>", Chr(34), description)

                End If
            End If


        End If


        ' This fallback applies only when no description was found above. A quoted "December"
        ' before "Friday" uses the tag marker. Otherwise the search restarts from afterLaser and
        ' requires "14-Character Label".
        If description.Equals("") Then
            If 0 < posB And posB < posC Then
                pos = reply.IndexOf("""")
                If pos < 0 Then
                    Return "No Tag Start"
                End If
                reply = reply.Substring(pos)
                TryExtractBetween(reply, "<#.#" & rightQuote & "#>", Chr(34), description)
            Else
                reply = afterLaser
                pos = reply.IndexOf("14-Character Label")
                If pos < 0 Then
                    Return "No 3rd Label jump"
                End If

                ' The branch is chosen by which of these two bracket characters comes first. If
                ' only the first is missing, posB < posA holds. If both are missing, -1 < -1 is
                ' false and the Else branch runs.
                posA = reply.IndexOf("﹞")
                posB = reply.IndexOf("﹜")

                If posB < posA Then
                    ' Skipping 10 characters from the start of ". 14-Character" lands inside the
                    ' word, at "cter", so the following markers are searched after it.
                    pos = reply.IndexOf(". 14-Character")
                    reply = reply.Substring(pos + 10)
                    TryExtractBetween(reply, "#" & rightQuote & "#»", Chr(34), description)
                    If description.Equals("") Then
                        TryExtractBetween(reply, "»#»#" & rightQuote & "#»", Chr(34), description)
                    End If
                    ' "4-Characte" is 10 characters, so the cut lands on its final "r".
                    pos = reply.IndexOf("4-Character")
                    reply = reply.Substring(pos + 10)

                    TryExtractBetween(reply, "Label ", Chr(34), gradeText)

                    pos = reply.IndexOf("""")
                    If 0 <= pos Then
                        scratch = reply.Substring(pos)
                        pos = scratch.IndexOf("4-Char")
                        If 0 <= pos Then
                            scratch = scratch.Substring(4)
                            ' Four tail markers are tried in order, and the first non-empty
                            ' extraction wins. The search runs over reply, not scratch.
                            TryExtractBetween(reply, ". " & leftQuote & "Rotary Laser" & rightQuote & "#1#»", Chr(34), tailText)
                            If tailText.Equals("") Then
                                TryExtractBetween(reply, ". " & leftQuote & "Rotary Laser" & rightQuote & "#0#»", Chr(34), tailText)
                            End If
                            If tailText.Equals("") Then
                                TryExtractBetween(reply, "Rotary LaserRange" & rightQuote & "#1#»", Chr(34), tailText)
                            End If
                            If tailText.Equals("") Then
                                TryExtractBetween(reply, "Rotary LaserRange" & rightQuote & "#0#»", Chr(34), tailText)
                            End If
                        End If
                    End If

                Else

                    ' Here pos still holds the position of "14-Character Label" in afterLaser.
                    ' Skipping 10 characters lands at "er Label", so the "<C" and "A NA" searches
                    ' start after the label text.
                    reply = reply.Substring(pos + 10)
                    pos = reply.IndexOf("<C")
                    If pos < 0 Then
                        Return "No 1st <C"
                    End If
                    TryExtractBetween(reply, "A NA #" & rightQuote & "#", Chr(34), description)
                    If description.Equals("") Then
                        Return "No Labels"
                    End If
                    pos = reply.IndexOf("Text Value")
                    ' "Text Value" is 10 characters, so reply starts at the space after it. The
                    ' next search still finds "Text Value " only if that phrase occurs again
                    ' further on.
                    reply = reply.Substring(pos + 10)
                    TryExtractBetween(reply, "Text Value ", Chr(34), gradeText)

                End If
            End If
        End If

        '******************************mid End
        '<M.M”M>
        TryExtractBetween(description, "<M", Chr(34), scratch)
        ' The extracted text, wrapped in angle brackets, is deleted from description. Nothing is
        ' removed unless that exact bracketed form occurs. The same steps follow for the <D and <X
        ' forms.
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If
        TryExtractBetween(description, "<D", Chr(34), scratch)
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If
        TryExtractBetween(description, "<X", Chr(34), scratch)
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If

        description = description.Trim
        ' This is the Mid Grade fallback. If an "Off" grade is found, the grade is cleared and the
        ' description is moved to tailText. That tail is later discarded because midGradeOnly is
        ' set. The description is then looked up again under "Tick Marks:" or after "Graphic
        ' Slope".
        If description.Equals("") Then

            TryExtractBetween(reply, "Mid Grade" & rightQuote, Chr(34), description)
            description = description.Trim
            If Not description.Equals("") And gradeText.Equals("") Then
                TryExtractBetween(reply, "Mid Grede" & rightQuote, Chr(34), gradeText)
                gradeText = gradeText.Trim
                If gradeText.IndexOf("Off" & rightQuote) >= 0 Then
                    gradeText = ""
                    tailText = description
                    midGradeOnly = True
                    reply = reply.Replace("#0#»", "#I#»")

                    TryExtractBetween(reply, "Tick Marks:", Chr(34), description)
                    pos = reply.IndexOf("Graphic Slope" & rightQuote)
                    If pos >= 0 And description.Equals("") Then
                        scratch = reply.Substring(pos)
                        TryExtractBetween(scratch, "<", Chr(34), description)
                    End If

                End If

            End If
            ' Any grade found on this path also sets midGradeOnly, which empties tailText further
            ' down.
            If Not gradeText.Equals("") Then
                midGradeOnly = True


            End If
        End If

        ' Strips further fixed bracketed tokens in the same wrap-and-replace way as above.
        TryExtractBetween(description, "<L'M" & rightQuote & "L>", Chr(34), scratch)
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If
        TryExtractBetween(description, "<C'1" & rightQuote & "C'M-M" & rightQuote & "C>", Chr(34), scratch)
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If
        TryExtractBetween(description, "<SLOPE M.M%>", Chr(34), scratch)
        If Not scratch.Equals("") Then
            scratch = "<" & scratch & ">"
            description = description.Replace(scratch, "")
        End If


        ' After the first "Deviation”#", skipping 4 characters lands inside the word, so the next
        ' IndexOf finds a later "Deviation". The description becomes the text between it and ">".
        If description.IndexOf("Tie Presets") >= 0 Then
            pos = reply.IndexOf("Deviation" & rightQuote & "#")
            If pos < 0 Then
                Return "No 1st Deviation tag missing"
            End If

            reply = reply.Substring(pos + 4)
            pos = reply.IndexOf("Deviation")
            If pos < 0 Then
                Return "No 2nd Deviation tag missing"
            End If

            reply = reply.Substring(pos)
            TryExtractBetween(reply, "Deviation", ">", description)

        End If

        ' Keeps only the text after the first ":" that follows the first "<". For example, "Grade
        ' Slope <SLOPE: 2.5%" becomes " 2.5%". Either marker missing returns the same diagnostic.
        If description.IndexOf("Slope") >= 0 Then
            pos = description.IndexOf("<")
            If pos < 0 Then
                Return "No <SLOPE M.M%>, clone"
            End If
            description = description.Substring(pos)
            pos = description.IndexOf(":")
            If pos < 0 Then
                Return "No <SLOPE M.M%>, clone"
            End If

            description = description.Substring(pos + 1)
        End If

        ' The test is pos > 0, so "Leveling" at the very start does not empty the description.
        pos = description.IndexOf("Leveling")
        If pos > 0 Then
            description = description.Substring(0, pos)
        End If

        firstPart = description

        ' IndexOf differs from LastIndexOf only when "is #" occurs at least twice. The text is
        ' split into three parts only if a quoted "is" precedes both occurrences.
        If Not description.IndexOf("is #") = description.LastIndexOf("is #") Then
            posA = description.IndexOf("is " & leftQuote)
            posB = description.IndexOf("is #")
            posC = description.LastIndexOf("is #")

            If posA < posB And posB < posC Then
                firstPart = description.Substring(0, posB)
                secondPart = description.Substring(posB, posC - posB)
                tailText = description.Substring(posC)
            End If

        End If
        ' Without that split, the text is divided at the last " to #", or else at the right-quote
        ' "#to #" marker. Either cut happens only beyond index 10, so a short leading fragment is
        ' not split off.
        If secondPart.Equals("") Then
            pos = description.LastIndexOf(" to #")
            If pos > 10 Then
                firstPart = description.Substring(0, pos)
                secondPart = description.Substring(pos)
            End If

            If secondPart.Equals("") Then
                pos = description.IndexOf(rightQuote & "#to #" & rightQuote)
                If pos > 10 Then
                    firstPart = description.Substring(0, pos)
                    secondPart = description.Substring(pos)
                End If
            End If

        End If


        firstPart = SanitizeResponse(firstPart)
        secondPart = SanitizeResponse(secondPart)
        ' Keeps the longer sanitized part, and a tie goes to secondPart. With no split, secondPart
        ' is empty, so the whole description is kept.
        If firstPart.Length <= secondPart.Length Then
            description = secondPart
        Else
            description = firstPart
        End If

        description = SanitizeResponse(description)

        ' Removes two fixed placeholder fragments before repeats are collapsed.
        description = description.Replace("#*.*" & rightQuote & "*#", "").Replace("*" & leftQuote & "_#rotary laseer mode=#" & rightQuote & "*", "").Trim
        description = CollapseRepeats(description).Trim

        If description.IndexOf("C);<{") >= 0 Then description = description.Replace("C】}｝円)", "")

        ' Drops a leading left quote only when at least two characters remain, so a lone quote is
        ' left as is.
        If 1 < description.Length Then
            If description.Substring(0, 1).Equals(leftQuote) Then
                description = description.Substring(1).Trim
            End If
        End If

        ' "Time" is required. From here on, reply and the timeText snapshot both begin at it.
        pos = reply.IndexOf("Time")
        If pos < 0 Then
            Return "No Time"
        End If
        reply = reply.Substring(pos)

        timeText = reply

        ' A grade between these markers is taken only when "grade”#" precedes "deviation”#" and no
        ' grade is known yet. The result gets an "X" prefix, so "12.3" becomes "X12.3".
        posA = reply.IndexOf("grade" & rightQuote & "#")
        posB = reply.IndexOf("deviation" & rightQuote & "#")

        If 0 <= posA And 0 <= posB And posA < posB Then
            If gradeText.Equals("") Then

                TryExtractBetween(reply, "Grede" & rightQuote & "#", "deviation" & rightQuote & "#", gradeText)
                If Not gradeText.Equals("") Then
                    If Not gradeText.Substring(0, 1).Equals("X") Then

                        gradeText = "X" & gradeText.Trim
                    End If
                End If
            End If
        End If

        ' When a note is found, reply skips 7 characters past the first "Grade ", which is one
        ' past its end. It then restarts at the next "Grade ", with that word prefixed back on.
        TryExtractBetween(reply, "Grade ", "Grade.," & rightQuote & "#", gradeNote)

        If Not gradeNote.Equals("") Then
            pos = reply.IndexOf("Grade ")
            reply = reply.Substring(pos + 7)
            '****************
            pos = reply.IndexOf("Grade ")
            If pos >= 0 Then
                reply = "Grade " & reply.Substring(pos + 6)
            End If
            gradeNote = SanitizeResponse(gradeNote)
            gradeNote = CollapseRepeats(gradeNote)
        End If

        ' Fallback grade searches run in order, each only while gradeText is still empty. The Fill
        ' variant searches timeText rather than the trimmed reply.
        If gradeText.Equals("") Then
            If reply.IndexOf("Max X") >= 0 Then
                TryExtractBetween(reply, "Grade " & leftQuote & rightQuote, " / Max X", gradeText)
            Else
                TryExtractBetween(reply, "Grade " & leftQuote & "AUT#" & rightQuote & "#", Chr(34), gradeText)
            End If
        End If

        If gradeText.Equals("") Then TryExtractBetween(reply, "Grade (Cut)" & rightQuote, Chr(34), gradeText)

        If gradeText.Equals("") Then TryExtractBetween(timeText, "Grade (Fill)" & rightQuote, Chr(34), gradeText)

        ' A grade containing "A1 ", "B1 ", "C1 " or "D1 " is re-extracted after "Grade (#" and
        ' given the AUT prefix. The original is kept if that extraction is empty.
        If gradeText.IndexOf("A1 ") >= 0 Or gradeText.IndexOf("B1 ") >= 0 Or gradeText.IndexOf("C1 ") >= 0 Or gradeText.IndexOf("D1 ") >= 0 Then
            scratch = gradeText
            TryExtractBetween(scratch, "Grade (#", Chr(34), gradeText)
            If gradeText.Equals("") Then
                gradeText = scratch
            Else
                gradeText = "Grade " & leftQuote & "AUT#" & rightQuote & "#" & gradeText.Trim
            End If

        End If





        ' The length test works on a cleaned copy: a grade of six characters or fewer triggers a
        ' re-search, first in timeText and then in validationText. The AUT prefix is added only
        ' when the new value has no leading whitespace.
        scratch = SanitizeResponse(gradeText)
        scratch = TrimUnwantedEdges(scratch)

        If scratch.Length <= 6 Then
            TryExtractBetween(timeText, rightQuote & "#Grade " & leftQuote & "AUT" & rightQuote & "#" & rightQuote & "#", Chr(34), gradeText)

            If gradeText.Equals("") Then TryExtractBetween(validationText, "Grade " & leftQuote & "AUT" & rightQuote & "#" & rightQuote & "#", Chr(34), gradeText)
            If Not gradeText.Equals("") Then
                If gradeText.TrimStart.Equals(gradeText) Then
                    gradeText = "Grade " & leftQuote & "AUT" & rightQuote & "#" & rightQuote & "#" & gradeText
                End If
            End If
        End If

        ' When the AUT prefix appears twice in a row, the text is split at "#»Gr". If the part
        ' before already holds the prefix, the value continues from "»Gr". Otherwise only the part
        ' before is kept.
        If gradeText.IndexOf("Grade " & leftQuote & "AUT#" & rightQuote & "#»Grade " & leftQuote & "AUT#" & rightQuote & "#" & rightQuote & "#»Gr") >= 0 Then
            pos = gradeText.IndexOf("#»Gr")
            If 0 <= pos Then
                scratch = gradeText.Substring(0, pos)
                If 0 <= scratch.IndexOf("Grade " & leftQuote & "AUT#" & rightQuote & "#") Then
                    gradeText = gradeText.Substring(pos + 1)
                Else
                    gradeText = scratch
                End If
            End If

        End If
        ' Everything from the first right-quote "#»" onward is cut off.
        pos = gradeText.IndexOf(rightQuote & "#»")
        If 0 <= pos Then gradeText = gradeText.Substring(0, pos)

        ' Handles the duplicate-prefix form ending in "Cut" the same way, split at "#»Cut".
        If gradeText.IndexOf("Grade " & leftQuote & "AUT#" & rightQuote & "#»Cut.," & rightQuote & "#»") >= 0 Then
            pos = gradeText.IndexOf("#»Cut")
            If 0 <= pos Then
                scratch = gradeText.Substring(0, pos)
                If 0 <= scratch.IndexOf("Grade " & leftQuote & "AUT#" & rightQuote & "#") Then
                    gradeText = gradeText.Substring(pos + 1)
                Else
                    gradeText = scratch
                End If
            End If
        End If

        gradeText = gradeText.Replace("Grade " & leftQuote & "XX Grade XX" & rightQuote, "")

        '*********Closure
        pos = gradeText.IndexOf("Fill Tip" & rightQuote & "#")
        ' The cut is made only when the marker lies past index 5, so a grade that starts with it
        ' is not emptied.
        If pos > 5 Then gradeText = gradeText.Substring(0, pos)
        '********************************************
        gradeText = SanitizeResponse(gradeText)
        ' The same placeholder removal as for the description, with the mode text in capitalized
        ' form.
        gradeText = gradeText.Replace("#*.*" & rightQuote & "*#", "").Replace("*" & leftQuote & "_#Rotary Laser Mode=#" & rightQuote & "*", "").Trim

        pos = gradeText.IndexOf("Both Same")
        ' Cut at "Both Same" only when it is not at the start.
        If pos > 0 Then gradeText = gradeText.Substring(0, pos)
        gradeText = TrimUnwantedEdges(gradeText)
        gradeText = CollapseRepeats(gradeText).Trim


        pos = reply.IndexOf(">)>)" & rightQuote & "﹞")
        ' Each marker found moves reply forward. The "+ 1" steps past the first character of the
        ' closing marker, so a later search for it finds the next occurrence.
        If 0 <= pos Then reply = reply.Substring(pos)

        pos = reply.IndexOf("Mode=#" & rightQuote & "* * D/I :")
        If 0 <= pos Then
            reply = reply.Substring(pos)
            pos = reply.IndexOf(">)>)" & rightQuote & "﹞")
            If 0 <= pos Then reply = reply.Substring(pos + 1)

        End If
        pos = reply.IndexOf("Depth (Fill Up)" & rightQuote & "#")
        If 0 <= pos Then
            reply = reply.Substring(pos)
            pos = reply.IndexOf(">)>)" & rightQuote & "﹞")
            If 0 <= pos Then reply = reply.Substring(pos + 1)
        End If


        ' Four tail markers are tried in order, each only while tailText is still empty.
        If tailText.Equals("") Then TryExtractBetween(reply, ".…-16(M)*C>" & rightQuote & "*", Chr(34), tailText)
        If tailText.Equals("") Then TryExtractBetween(reply, "<…-20(M)*C>" & rightQuote, Chr(34), tailText)
        If tailText.Equals("") Then TryExtractBetween(reply, ".…-20(M)*C>" & rightQuote, Chr(34), tailText)
        If tailText.Equals("") Then TryExtractBetween(reply, ".…-20(L)*C>" & rightQuote, Chr(34), tailText)

        ' Each pass drops everything before a "…-20(" found past index 0, and then everything up
        ' to the ")" of the next ")*". For example, "a…-20(M)*b…-20(L)*c" becomes "*b…-20(L)*c"
        ' and then "*c". The loop ends when the marker is absent or sits at index 0.
        Do
            pos = tailText.IndexOf("…-20(")
            If 0 < pos Then
                tailText = tailText.Substring(pos)
                pos = tailText.IndexOf(")*")
                If pos > 0 Then
                    tailText = tailText.Substring(pos + 1)
                End If
            Else
                Exit Do
            End If
        Loop

        ' The Mid Grade path above discards any tail, including one it stored itself.
        If midGradeOnly = True Then

            tailText = ""
        End If

        'x  <0 -20(M) LUYAV-15.81(MF)*CD-4.07(MF)*...>)>)”﹞

        pos = tailText.IndexOf("4-Character Label" & rightQuote & "#")
        ' Splits at this label marker: the text before it is kept in scratch as the fallback tail.
        ' If "Label point" follows, the tail resumes after the next "*" followed by a right quote.
        If 0 <= pos Then
            scratch = tailText.Substring(0, pos)
            tailText = tailText.Substring(pos)
            If 0 <= tailText.IndexOf("Label point") Then
                pos = tailText.IndexOf("*" & rightQuote)
                If 0 < pos Then
                    tailText = tailText.Substring(pos + 1)
                End If
            End If
            scratch = SanitizeResponse(scratch)
            scratch = CollapseRepeats(scratch)
            tailText = SanitizeResponse(tailText)
            tailText = CollapseRepeats(tailText)
            If tailText.Equals("") Then tailText = scratch
        End If

        pos = tailText.IndexOf("""")
        ' Cuts at the first straight quote only when the text before it is non-empty after
        ' sanitizing.
        If pos >= 0 Then
            scratch = tailText.Substring(0, pos)
            scratch = SanitizeResponse(scratch)
            If Not scratch.Equals("") Then
                tailText = tailText.Substring(0, pos)
            End If
        End If
        tailText = SanitizeResponse(tailText)
        tailText = CollapseRepeats(tailText)

        ' A "Close..." or "Override..." tail is cut at "Off" followed by a right quote when that
        ' lies past index 7. Otherwise the tail is dropped.
        If tailText.IndexOf("Close...") >= 0 Or tailText.IndexOf("Override...") >= 0 Then
            pos = tailText.IndexOf("Off" & rightQuote)
            If pos > 7 Then
                tailText = tailText.Substring(0, pos)
            Else
                tailText = ""
            End If
        End If

        ' Each cut works on the result of the one before, so the note ends at the earliest of the
        ' three markers before it is appended to the description.
        If Not gradeNote.Equals("") Then
            pos = gradeNote.IndexOf("Ave Depth")
            If pos >= 0 Then gradeNote = gradeNote.Substring(0, pos)

            pos = gradeNote.IndexOf("Depth Offset")
            If pos >= 0 Then gradeNote = gradeNote.Substring(0, pos)
            pos = gradeNote.IndexOf("Offset:")
            If pos >= 0 Then gradeNote = gradeNote.Substring(0, pos)

            description = description & " " & gradeNote
            description = CollapseRepeats(description)

        End If
        ' The tail ends at the first of these markers, each applied in turn to the
        ' already-shortened text.
        pos = tailText.IndexOf("is too high" & rightQuote & "#»")
        If pos >= 0 Then tailText = tailText.Substring(0, pos)
        pos = tailText.IndexOf("Common:")
        If pos >= 0 Then tailText = tailText.Substring(0, pos)
        pos = tailText.IndexOf("Cross Reference Listing")
        If pos >= 0 Then tailText = tailText.Substring(0, pos)
        pos = tailText.IndexOf("Control Cls read" & rightQuote & "#")
        If pos >= 0 Then tailText = tailText.Substring(0, pos)
        If Not tailText.Equals("") Then
            tailText = tailText.Replace("I not needed" & rightQuote & "#" & rightQuote & "#", "")
            pos = tailText.Length
            ' A tail of 100 or more characters is discarded, but the description still gets a
            ' trailing space appended.
            If 100 <= pos Then tailText = ""
            pos = tailText.IndexOf("Receiver ›" & rightQuote & "#" & rightQuote)
            If 0 <= pos Then tailText = tailText.Substring(0, pos).Trim
            description = description & " " & tailText
            description = CollapseRepeats(description)
        End If
        ' These description contents return fixed labels instead of the generated lines.
        If description.IndexOf("OFF" & rightQuote & "#" & rightQuote & "#) Off (100M)") >= 0 Then
            Return "Close? before bye"
        End If
        If description.IndexOf("Mid Grade BA") >= 0 Then
            Return "Mid Grade BA"
        End If
        result = ""

        ' Each line is statement text, not an executed call. The five lines carry status, grade,
        ' description, layer and category in that order, each followed by " | " and the index.
        ' With index 2 and status "Active", the first line ends Add("Active | 2");.
        result = result & "MachineControl.Instance.GetMachine(" & machineIndex & ").LaserThread.textBody.Add(""" & status & " | " & machineIndex & """);" & vbCrLf
        result = result & "MachineControl.Instance.GetMachine(" & machineIndex & ").LaserThread.textBody.Add(""" & gradeText & " | " & machineIndex & """);" & vbCrLf
        result = result & "MachineControl.Instance.GetMachine(" & machineIndex & ").LaserThread.textBody.Add(""" & description & " | " & machineIndex & """);" & vbCrLf
        result = result & "MachineControl.Instance.GetMachine(" & machineIndex & ").LaserThread.textBody.Add(""" & layerName & " | " & machineIndex & """);" & vbCrLf
        result = result & "MachineControl.Instance.GetMachine(" & machineIndex & ").LaserThread.textBody.Add(""" & category & " | " & machineIndex & """);" & vbCrLf
        result = result & ""

        ' This marker is set only on this success path. Every earlier Return leaves LastResult
        ' unchanged.
        Monitoring.SessionState.LastResult = "OtherTypeComma"

        Return result
    End Function

End Class
End Namespace
