' Three parsers turn a raw device response string into a keyed record for the caller, using the
' slot number IDX. Each one cuts the response from its stream marker onward and pulls fields out
' between pairs of start and end markers. It cleans each field through the shared
' SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix helpers. It then
' joins the fields as key, IDX, JOINER, value, separator, IDX, JOINER and ends the record with
' ENDSTRING. A failed check returns a fixed constant in place of a record, and only a built record
' sets Monitoring.SessionState.LastResult.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    Private Function ParseFirmwareInfo(ByVal IDX As Integer, ByVal POut As String) As String
        Dim posi As Integer
        Dim nameOut As String = "", bancadaOut As String = "", funzione As String = ""
        Dim streamOut As String = "", idApparato As String = "", addr As String = ""
        posi = 0

        ' The multicast marker is looked for in the whole response, before any cut, so it rejects
        ' the response even when it appears ahead of the stream marker.
        posi = POut.IndexOf(Proteo_Multicast)
        If posi >= 0 Then Return Proteo_NoBlock_KO

        posi = POut.IndexOf(Stream_ON)
        If posi < 0 Then Return Stream_ON_Off

        ' The cut keeps the stream marker itself, and every later search runs only on text from
        ' that marker onward.
        POut = POut.Substring(posi)


        TryExtractBetween(POut, ST_ID, ST_ID_END, nameOut)
        nameOut = SanitizeResponse(nameOut)
        nameOut = TrimUnwantedEdges(nameOut)
        nameOut = CollapseRepeats(nameOut)

        TryExtractBetween(POut, ST_IDSys, ST_IDSys_END, bancadaOut)
        ' The alternate marker pair is tried only when the first pair gave an empty value.
        If bancadaOut.Equals("") Then TryExtractBetween(POut, ST_IDSys_Alt, ST_IDSys_Alt_END, bancadaOut)
        bancadaOut = SanitizeResponse(bancadaOut)
        bancadaOut = CollapseRepeats(bancadaOut)
        bancadaOut = TrimResponsePrefix(bancadaOut)

        TryExtractBetween(POut, ST_IDApparato, ST_IDApparato_END, idApparato)
        idApparato = SanitizeResponse(idApparato)
        idApparato = TrimUnwantedEdges(idApparato)
        idApparato = CollapseRepeats(idApparato).Trim

        If idApparato.Equals(NonModificabile) = True Then
            addr = Loop_Caso1
        End If

        TryExtractBetween(POut, ST_INTERCONNESSIONE, ST_INTERCONNESSIONE_END, streamOut)
        ' The interconnection value is appended to the bancada after a JOINER, and the joined text
        ' is collapsed again so repeats across the join are reduced.
        If Not streamOut.Equals("") Then
            streamOut = SanitizeResponse(streamOut)
            bancadaOut = bancadaOut & JOINER & streamOut
            bancadaOut = CollapseRepeats(bancadaOut)
        End If

        ' When both markers are present the second test runs last, so the function ends up as
        ' TipoApparato_Programmazione.
        If POut.IndexOf(OrdTlcAck) >= 0 Then funzione = TipoApparato_Operativita
        If POut.IndexOf(OrderCancMan) >= 0 Then funzione = TipoApparato_Programmazione
        ' Or evaluates both IndexOf calls, and either marker alone selects Loop_Caso1.
        If POut.IndexOf(OrdRicAck) >= 0 Or POut.IndexOf(ACK_FEEDBACK) >= 0 Then
            addr = Loop_Caso1
        Else
            addr = Loop_Caso2
        End If

        Dim aux As String = ""
        ' Each field is written as key, IDX, JOINER, value, separator, IDX, JOINER. With IDX=3 the
        ' address reads AddrKey3, JOINER, addr, AddrSep3, JOINER.
        aux = aux & AddrKey & IDX & JOINER & addr & AddrSep & IDX & JOINER
        aux = aux & NameKey & IDX & JOINER & nameOut & NameSep & IDX & JOINER
        aux = aux & BancKey & IDX & JOINER & bancadaOut & BancSep & IDX & JOINER
        aux = aux & IdKey & IDX & JOINER & idApparato & IdSep & IDX & JOINER
        aux = aux & FunctKey & IDX & JOINER & funzione & FunctSep & IDX & JOINER
        aux &= ENDSTRING

        ' LastResult is set only here, after the record is complete, so an early return leaves it
        ' unchanged.
        Monitoring.SessionState.LastResult = PROTEO_BLOCK_MESSAGE_N
        Return aux

    End Function


    Private Function ParseDeviceStatus(ByVal IDX As Integer, ByVal POut As String) As String
        Dim posi As Integer
        Dim nameOut As String = "", bancadaOut As String = ""
        Dim idApparato As String = "", addr As String = ""

        posi = 0

        posi = POut.IndexOf(Stream_ON)
        If posi < 0 Then Return Stream_ON_Off

        POut = POut.Substring(posi)

        TryExtractBetween(POut, ST_IDApparato, ST_IDApparato_END, idApparato)
        idApparato = SanitizeResponse(idApparato)
        idApparato = TrimUnwantedEdges(idApparato)
        idApparato = CollapseRepeats(idApparato).Trim

        If idApparato.Equals(NonModificabile) = True Then
            addr = Loop_Caso1
        Else
            addr = Loop_Caso2
        End If

        ' The address rests on this marker alone: if it is present the address is Loop_Caso2,
        ' otherwise Loop_Caso1.
        posi = POut.IndexOf(LanvoLor_Std_fase_nuova)
        If posi >= 0 Then
            addr = Loop_Caso2
        Else
            addr = Loop_Caso1
        End If


        TryExtractBetween(POut, ST_ID, ST_ID_END, nameOut)
        ' The alternate name markers are used only when the standard pair yields nothing.
        If nameOut.Equals("") Then TryExtractBetween(POut, ST_ID_Alt, ST_ID_Alt_END, nameOut)
        nameOut = SanitizeResponse(nameOut)
        nameOut = CollapseRepeats(nameOut)
        nameOut = TrimResponsePrefix(nameOut)

        TryExtractBetween(POut, ST_IDSys, ST_IDSys_END, bancadaOut)
        bancadaOut = SanitizeResponse(bancadaOut)
        bancadaOut = TrimUnwantedEdges(bancadaOut)
        bancadaOut = CollapseRepeats(bancadaOut)

        ' This record puts the bancada before the name and has no function field, unlike the
        ' firmware record.
        Dim aux As String = ""
        aux = aux & AddrKey & IDX & JOINER & addr & AddrSep & IDX & JOINER
        aux = aux & BancKey & IDX & JOINER & bancadaOut & BancSep & IDX & JOINER
        aux = aux & NameKey & IDX & JOINER & nameOut & NameSep & IDX & JOINER
        aux = aux & IdKey & IDX & JOINER & idApparato & IdSep & IDX & JOINER
        aux &= ENDSTRING

        Monitoring.SessionState.LastResult = PROTEO_BLOCK_MESSAGE_N
        Return aux
    End Function

    Private Function ParseModemResponse(ByVal IDX As Integer, ByVal POut As String) As String
        Dim posi As Integer
        Dim nameOut As String = "", bancadaOut As String = ""
        Dim idApparato As String = "", addr As String = ""
        posi = 0

        If POut.IndexOf(proteoSTXT) >= 0 Then Return ID_MULTICAST_NB

        posi = POut.IndexOf(Stream_ON)
        ' The capitalised stream marker is the fallback, and the text is cut at whichever marker
        ' matched.
        If posi < 0 Then
            posi = POut.IndexOf(Stream_ON_Cap)
            If posi < 0 Then Return Stream_ON_Off
        End If

        POut = POut.Substring(posi)

        TryExtractBetween(POut, ST_IDApparato, ST_IDApparato_END, idApparato)
        If idApparato.Equals("") Then TryExtractBetween(POut, ST_IDApparato_Cap, ST_IDApparato_Cap_END, idApparato)
        idApparato = SanitizeResponse(idApparato)
        idApparato = TrimUnwantedEdges(idApparato)
        idApparato = CollapseRepeats(idApparato).Trim

        If idApparato.Equals(NonModificabile) = True Then
            addr = Loop_Caso1
        Else
            addr = Loop_Caso2
        End If

        ' From here the bancada is cut by hand: find the open marker, then the close marker, then
        ' step one character past the start of the close marker.
        posi = POut.IndexOf(ST_IDSys_Cap)
        If posi < 0 Then Return ID_Sistema

        POut = POut.Substring(posi)

        posi = POut.IndexOf(ST_IDSys_Cap_Close)
        If posi < 0 Then Return ID_Sistema

        POut = POut.Substring(posi + 1)

        posi = POut.IndexOf(ST_IDSys_Cap_END)
        ' A result of zero means the end marker directly follows, so an empty bancada is rejected
        ' just like a missing end marker.
        If posi <= 0 Then Return ID_Sistema

        bancadaOut = POut.Substring(0, posi)

        ' Any open and end markers left inside the extracted span become separators, so several
        ' entries survive as one delimited string.
        bancadaOut = bancadaOut.Replace(ST_IDSys_Cap, ST_IDSys_Cap_Sep)
        bancadaOut = bancadaOut.Replace(ST_IDSys_Cap_END, JOINER)
        bancadaOut = SanitizeResponse(bancadaOut)
        bancadaOut = TrimUnwantedEdges(bancadaOut)
        bancadaOut = CollapseRepeats(bancadaOut)

        ' The name search continues in the text that follows the bancada's close marker.
        posi = POut.IndexOf(ST_ID_Cap)
        If posi < 0 Then Return Lunghezza_Bancada_Out

        POut = POut.Substring(posi + 1)

        posi = POut.IndexOf(ST_ID_Cap_END)
        If posi <= 0 Then posi = POut.IndexOf(ST_IDCap)
        If posi <= 0 Then Return Lunghezza_Bancada_Out

        nameOut = POut.Substring(0, posi)
        nameOut = nameOut.Replace(ST_ID_Cap, "").Replace(ST_ID_Cap_END, JOINER).Trim
        nameOut = SanitizeResponse(nameOut)
        nameOut = CollapseRepeats(nameOut).Trim

        ' A name made only of JOINERs and spaces counts as empty.
        If nameOut.Replace(JOINER, "").Trim.Equals("") Then Return Stream_Names_Low

        ' The bancada must reach 8 characters: one of 7, say, or one holding SET_NUM_Only, returns
        ' Nodo.
        If bancadaOut.IndexOf(SET_NUM_Only) >= 0 Or bancadaOut.Length < 8 Then Return Nodo

        If nameOut.IndexOf(Proteo_Frame) >= 0 Or nameOut.IndexOf(Proteo_Frame_C) >= 0 Then Return Proteo_Frame_Title
        If nameOut.IndexOf(Proteo_Frame_Sniffer) >= 0 Or nameOut.IndexOf(Proteo_Frame_Sniffer_C) >= 0 Then Return Proteo_Frame_Title_Sniffer


        ' Only the bancada, name and device id are written, in that order.
        Dim aux As String = ""
        aux = aux & BancKey & IDX & JOINER & bancadaOut & BancSep & IDX & JOINER
        aux = aux & NameKey & IDX & JOINER & nameOut & NameSep & IDX & JOINER
        aux = aux & IdKey & IDX & JOINER & idApparato & IdSep & IDX & JOINER
        aux &= ENDSTRING

        Monitoring.SessionState.LastResult = PROTEO_BLOCK_MESSAGE_N
        Return aux

    End Function

End Class
End Namespace
