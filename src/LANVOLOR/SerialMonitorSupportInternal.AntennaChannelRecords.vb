' Turns a raw device reply for one channel into a formatted text record, using three builders of
' increasing detail. Each builder cuts fields out of the reply between table-string delimiters. It
' cleans each field in a fixed order: SanitizeResponse, token stripping and Trim, then
' CollapseRepeats. It then wraps each field in table strings tagged with the channel number and
' concatenates them. Each builder that reaches its end also writes a fixed table string into
' Monitoring.SessionState.LastResult, so callers reading that shared state see which builder last
' completed.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal


        ''' <summary>
        ''' Builds the six-field record: state text, Valor2, Valor1, raw state, antenna and Valor3.
        ''' The value variables start as empty strings, so the cleanup chains never call methods on
        ''' Nothing even if an extraction leaves them unassigned.
        ''' </summary>
        Private Function BuildStatusRecord(ByVal canal As Integer, ByVal result As String) As String
            Dim Resposta As String
            Dim Valor2 As String = ""
            Dim Valor1 As String = ""
            Dim Estado As String = ""
            Dim Antena As String = ""
            Dim EstadoTexto As String = ""
            Dim Valor3 As String = ""
            Dim inicio As Integer = 0

            ' If the reply contains this marker, a fixed table string is returned at once, with no
            ' field parsing and no update to SessionState.LastResult.
            inicio = result.IndexOf(StringTable.StringTable.GetString(79570))
            If inicio >= 0 Then
                Return StringTable.StringTable.GetString(79592)
            End If

            ' The antenna field is one of two fixed strings, chosen only by whether this marker
            ' appears anywhere in the reply.
            inicio = result.IndexOf(StringTable.StringTable.GetString(79636))
            If inicio >= 0 Then
                Antena = StringTable.StringTable.GetString(79656)
            Else
                Antena = StringTable.StringTable.GetString(79662)
            End If

            'leitura do estado
            TryExtractBetween(result, StringTable.StringTable.GetString(79668), StringTable.StringTable.GetString(79682), Estado)
            ' Sanitizing comes before token stripping, and Trim runs both before and after
            ' CollapseRepeats, so the comparison below sees no edge whitespace.
            Estado = SanitizeResponse(Estado)
            Estado = Estado.Replace(StringTable.StringTable.GetString(79690), "").Replace(StringTable.StringTable.GetString(79696), "").Trim
            Estado = CollapseRepeats(Estado).Trim
            ' Equals is an exact ordinal match, so any other value, including an empty one when
            ' extraction found nothing, falls to the else text.
            If Estado.Equals(StringTable.StringTable.GetString(79702)) Then
                EstadoTexto = StringTable.StringTable.GetString(79708)
            Else
                EstadoTexto = StringTable.StringTable.GetString(79714)
            End If

            TryExtractBetween(result, StringTable.StringTable.GetString(79720), StringTable.StringTable.GetString(79734), Valor1)
            Valor1 = SanitizeResponse(Valor1)
            Valor1 = Valor1.Replace(StringTable.StringTable.GetString(79742), "").Replace(StringTable.StringTable.GetString(79748), "").Trim
            Valor1 = CollapseRepeats(Valor1)

            TryExtractBetween(result, StringTable.StringTable.GetString(79754), StringTable.StringTable.GetString(79768), Valor2)
            Valor2 = SanitizeResponse(Valor2)
            Valor2 = Valor2.Replace(StringTable.StringTable.GetString(79776), "").Replace(StringTable.StringTable.GetString(79782), "").Trim
            Valor2 = CollapseRepeats(Valor2)

            TryExtractBetween(result, StringTable.StringTable.GetString(79788), StringTable.StringTable.GetString(79804), Valor3)
            Valor3 = SanitizeResponse(Valor3)
            Valor3 = Valor3.Replace(StringTable.StringTable.GetString(79812), "").Replace(StringTable.StringTable.GetString(79818), "").Trim
            Valor3 = CollapseRepeats(Valor3)
            ' A value equal to this table string is treated as absent and emitted as an empty
            ' field.
            If Valor3 = StringTable.StringTable.GetString(79824) Then Valor3 = ""

            Resposta = ""
            ' Each line is prefix, channel, value, suffix, channel, closing piece; with canal = 3
            ' both channel slots read "3". The field order here defines the record layout
            ' consumers see.
            Resposta &= StringTable.StringTable.GetString(79842) & CStr(canal) & StringTable.StringTable.GetString(79860) & EstadoTexto & StringTable.StringTable.GetString(79866) & CStr(canal) & StringTable.StringTable.GetString(79886)
            Resposta &= StringTable.StringTable.GetString(79892) & CStr(canal) & StringTable.StringTable.GetString(79904) & Valor2 & StringTable.StringTable.GetString(79910) & CStr(canal) & StringTable.StringTable.GetString(79924)
            Resposta &= StringTable.StringTable.GetString(79930) & CStr(canal) & StringTable.StringTable.GetString(79944) & Valor1 & StringTable.StringTable.GetString(79950) & CStr(canal) & StringTable.StringTable.GetString(79966)
            Resposta &= StringTable.StringTable.GetString(79972) & CStr(canal) & StringTable.StringTable.GetString(79988) & Estado & StringTable.StringTable.GetString(79994) & CStr(canal) & StringTable.StringTable.GetString(80012)
            Resposta &= StringTable.StringTable.GetString(80018) & CStr(canal) & StringTable.StringTable.GetString(80032) & Antena & StringTable.StringTable.GetString(80038) & CStr(canal) & StringTable.StringTable.GetString(80054)
            Resposta &= StringTable.StringTable.GetString(80060) & CStr(canal) & StringTable.StringTable.GetString(80082) & Valor3 & StringTable.StringTable.GetString(80088) & CStr(canal) & StringTable.StringTable.GetString(80112)
            ' A single trailer closes the record after all six fields.
            Resposta &= StringTable.StringTable.GetString(80118)

            ' Set only after the record is fully built, so the early-return path above leaves the
            ' previous LastResult in place.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(80170)

            Return Resposta

        End Function

        ''' <summary>
        ''' Four-field variant with state text, Valor2, Valor1 and raw state; it has no antenna, no
        ''' Valor3 and no early-exit marker check.
        ''' </summary>
        Private Function BuildCompactRecord2(ByVal canal As Integer, ByVal result As String) As String
            Dim Resposta As String
            Dim Valor2 As String = ""
            Dim Valor1 As String = ""
            Dim Estado As String = ""
            Dim EstadoTexto As String = ""

            'leitura do estado
            TryExtractBetween(result, StringTable.StringTable.GetString(80180), StringTable.StringTable.GetString(80196), Estado)
            Estado = SanitizeResponse(Estado)
            Estado = Estado.Replace(StringTable.StringTable.GetString(80202), "").Replace(StringTable.StringTable.GetString(80208), "").Trim
            Estado = CollapseRepeats(Estado).Trim
            ' Fixed comparison as in BuildStatusRecord, but against this builder's own table
            ' strings.
            If Estado.Equals(StringTable.StringTable.GetString(80214)) Then
                EstadoTexto = StringTable.StringTable.GetString(80220)
            Else
                EstadoTexto = StringTable.StringTable.GetString(80226)
            End If

            TryExtractBetween(result, StringTable.StringTable.GetString(80232), StringTable.StringTable.GetString(80254), Valor1)
            Valor1 = SanitizeResponse(Valor1)
            ' The second Replace substitutes another table string instead of deleting, so that
            ' token survives in altered form.
            Valor1 = Valor1.Replace(StringTable.StringTable.GetString(80276), "").Replace(StringTable.StringTable.GetString(80282), StringTable.StringTable.GetString(80288)).Trim
            Valor1 = CollapseRepeats(Valor1)

            TryExtractBetween(result, StringTable.StringTable.GetString(80294), StringTable.StringTable.GetString(80312), Valor2)
            Valor2 = SanitizeResponse(Valor2)
            ' Unlike BuildStatusRecord, Valor2 passes through TrimUnwantedEdges before token
            ' stripping here.
            Valor2 = TrimUnwantedEdges(Valor2)
            Valor2 = Valor2.Replace(StringTable.StringTable.GetString(80334), "").Replace(StringTable.StringTable.GetString(80340), "").Trim
            Valor2 = CollapseRepeats(Valor2)

            Resposta = ""
            Resposta &= StringTable.StringTable.GetString(80346) & CStr(canal) & StringTable.StringTable.GetString(80364) & EstadoTexto & StringTable.StringTable.GetString(80370) & CStr(canal) & StringTable.StringTable.GetString(80390)
            Resposta &= StringTable.StringTable.GetString(80396) & CStr(canal) & StringTable.StringTable.GetString(80408) & Valor2 & StringTable.StringTable.GetString(80414) & CStr(canal) & StringTable.StringTable.GetString(80428)
            Resposta &= StringTable.StringTable.GetString(80434) & CStr(canal) & StringTable.StringTable.GetString(80448) & Valor1 & StringTable.StringTable.GetString(80454) & CStr(canal) & StringTable.StringTable.GetString(80470)
            Resposta &= StringTable.StringTable.GetString(80476) & CStr(canal) & StringTable.StringTable.GetString(80492) & Estado & StringTable.StringTable.GetString(80498) & CStr(canal) & StringTable.StringTable.GetString(80516)
            ' Trailer closing the four-field record.
            Resposta &= StringTable.StringTable.GetString(80522)

            ' Marks this builder as the last to complete in shared session state.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(80580)

            Return Resposta

        End Function

        ''' <summary>
        ''' Four-field variant whose state is judged against an expected state read from the same
        ''' reply, not against a fixed value.
        ''' </summary>
        Private Function BuildExtendedRecord(ByVal canal As Integer, ByVal result As String) As String
            Dim Resposta As String
            Dim EstadoEsperado As String
            Dim Valor2 As String = ""
            Dim Valor1 As String = ""
            Dim Estado As String = ""
            Dim EstadoTexto As String = ""

            'leitura do estado
            TryExtractBetween(result, StringTable.StringTable.GetString(80590), StringTable.StringTable.GetString(80606), Estado)
            Estado = SanitizeResponse(Estado)
            Estado = Estado.Replace(StringTable.StringTable.GetString(80612), "").Replace(StringTable.StringTable.GetString(80618), "").Trim
            Estado = CollapseRepeats(Estado).Trim

            ' Reset before extraction, so a reply lacking the expected-state delimiters leaves it
            ' empty rather than Nothing.
            EstadoEsperado = ""
            ' The expected value gets the same cleanup chain as Estado, so both compare in the
            ' same normalized form.
            TryExtractBetween(result, StringTable.StringTable.GetString(80624), StringTable.StringTable.GetString(80638), EstadoEsperado)
            EstadoEsperado = SanitizeResponse(EstadoEsperado)
            EstadoEsperado = EstadoEsperado.Replace(StringTable.StringTable.GetString(80644), "").Replace(StringTable.StringTable.GetString(80650), "").Trim
            EstadoEsperado = CollapseRepeats(EstadoEsperado).Trim

            ' The match against the expected state is tested first. If both cleaned values are
            ' empty, they are equal and take this branch. The fixed-value branch applies only when
            ' they differ.
            If Estado.Equals(EstadoEsperado) Then
                EstadoTexto = StringTable.StringTable.GetString(80656)
            ElseIf Estado.Equals(StringTable.StringTable.GetString(80662)) Then
                EstadoTexto = StringTable.StringTable.GetString(80668)
            Else
                EstadoTexto = StringTable.StringTable.GetString(80674)
            End If

            TryExtractBetween(result, StringTable.StringTable.GetString(80680), StringTable.StringTable.GetString(80708), Valor1)
            ' Fallback extraction: if the first cut still contains this marker, Valor1 is re-read
            ' with other delimiters.
            If Valor1.IndexOf(StringTable.StringTable.GetString(80718)) >= 0 Then TryExtractBetween(result, StringTable.StringTable.GetString(80726), StringTable.StringTable.GetString(80754), Valor1)
            ' This test runs on the output of the previous fallback, so both re-reads can happen
            ' in turn, with the last one winning.
            If Valor1.IndexOf(StringTable.StringTable.GetString(80762)) >= 0 Then TryExtractBetween(result, StringTable.StringTable.GetString(80768), StringTable.StringTable.GetString(80796), Valor1)
            Valor1 = SanitizeResponse(Valor1)
            ' As in BuildCompactRecord2, one token is deleted and another is replaced by a table
            ' string.
            Valor1 = Valor1.Replace(StringTable.StringTable.GetString(80802), "").Replace(StringTable.StringTable.GetString(80808), StringTable.StringTable.GetString(80814)).Trim
            Valor1 = CollapseRepeats(Valor1)

            TryExtractBetween(result, StringTable.StringTable.GetString(80820), StringTable.StringTable.GetString(80844), Valor2)
            Valor2 = SanitizeResponse(Valor2)
            ' Edge trimming precedes token stripping, matching BuildCompactRecord2.
            Valor2 = TrimUnwantedEdges(Valor2)
            Valor2 = Valor2.Replace(StringTable.StringTable.GetString(80872), "").Replace(StringTable.StringTable.GetString(80878), "").Trim
            Valor2 = CollapseRepeats(Valor2)

            Resposta = ""
            ' Same field order as BuildCompactRecord2, but EstadoTexto here can take any of three
            ' texts.
            Resposta &= StringTable.StringTable.GetString(80884) & CStr(canal) & StringTable.StringTable.GetString(80902) & EstadoTexto & StringTable.StringTable.GetString(80908) & CStr(canal) & StringTable.StringTable.GetString(80928)
            Resposta &= StringTable.StringTable.GetString(80934) & CStr(canal) & StringTable.StringTable.GetString(80946) & Valor2 & StringTable.StringTable.GetString(80952) & CStr(canal) & StringTable.StringTable.GetString(80966)
            Resposta &= StringTable.StringTable.GetString(80972) & CStr(canal) & StringTable.StringTable.GetString(80986) & Valor1 & StringTable.StringTable.GetString(80992) & CStr(canal) & StringTable.StringTable.GetString(81008)
            Resposta &= StringTable.StringTable.GetString(81014) & CStr(canal) & StringTable.StringTable.GetString(81030) & Estado & StringTable.StringTable.GetString(81036) & CStr(canal) & StringTable.StringTable.GetString(81054)
            Resposta &= StringTable.StringTable.GetString(81060)

            ' Recorded only after a full build, as in the other builders.
            Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(81118)

            Return Resposta

        End Function

    End Class
End Namespace
