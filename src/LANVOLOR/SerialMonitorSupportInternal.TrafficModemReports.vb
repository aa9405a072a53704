' Turns a raw modem report received for one I/O channel into a formatted monitor record string.
' Each builder first scans the report for known keywords to choose two label strings, road and
' direction, with later matches overriding earlier ones. It then extracts several fields and
' cleans them through SanitizeResponse, CollapseRepeats and the trimming helpers. Labels and
' fields are joined into five framed blocks that each repeat the channel number, and the shared
' Monitoring.SessionState.LastResult is set before the record is returned. BuildMonitorRecord
' extracts by delimiter pairs, while BuildMonitorRecordFromMarker walks the report marker by
' marker and returns a fixed string as soon as one is missing.
Imports System.Drawing.Color
Imports System.IO.Ports
Imports System.Text
Imports System.Debug
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Threading.Thread

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
#Region "Parsing support for modem report data"
	''' <summary>
	''' Tolerant builder: no field lookup ends the build early, so a report lacking a section still
	''' yields a full record, with that field holding its empty initial value unless
	''' TryExtractBetween fills it.
	''' </summary>
	Private Function BuildMonitorRecord(ByVal io_number As Integer, ByVal report As String) As String
		Dim start_pos As Integer
		Dim state, base, road, answer, rx_phase, direction, point, str As String
		Dim temp As String = ""
		state = ""
		point = ""
		road = ""
		direction = ""
		answer = ""
		Dim rx_srsp As String = ""
		base = ""
		rx_phase = ""
		start_pos = 0
		Dim parts() As String
		' The three controller spellings are mutually exclusive, and the final Else makes
		' "CONTROLLER:" the default, so road is never empty.
		If report.IndexOf("CONTROLLER ADDRESS:") >= 0 Then
			road = "CONTROLLER ADDRESS:"
		ElseIf report.IndexOf("CONTROLLER ADDR:") >= 0 Then
			road = "CONTROLLER ADDR:"
		Else
			road = "CONTROLLER:"
		End If
		' Direction starts as "IP ADDR:" when present, is replaced by "SLAVE ADDR:" if either
		' slave spelling appears, and falls back to "SLAVE DEVICE ADDR:" only when neither IP nor
		' slave text exists; a report with only "IP ADDR:" keeps "IP ADDR:".
		If report.IndexOf("IP ADDR:") >= 0 Then
			direction = "IP ADDR:"
		End If
		If report.IndexOf("SLAVE DEVICE ADDR:") >= 0 Or report.IndexOf("SLAVE ADDR:") >= 0 Then
			direction = "SLAVE ADDR:"
		ElseIf direction = "" Then
			direction = "SLAVE DEVICE ADDR:"
		End If
		' From here on each check overwrites road or direction, so the last matching keyword wins;
		' a report holding both "LOOP STATUS:" and "MODEM RECEIVE PHASE:" ends with road "MODEM
		' RECEIVE PHASE:".
		If report.IndexOf("DET/PED/BUT/CLEARANCE STATUS:") >= 0 Then
			road = "DET/PED/BUT/CLEARANCE STATUS:"
		End If
		' Finding "CMU C1" stores the shorter label "CMU C", not the matched text.
		If report.IndexOf("CMU C1") >= 0 Then
			direction = "CMU C"
		End If
		If report.IndexOf("DET MODE CMU") >= 0 Then
			direction = "DET MODE CMU"
		End If
		If report.IndexOf("DET PROTECT CMU") >= 0 Then
			road = "DET PROTECT CMU"
		End If
		If report.IndexOf("LOOP STATUS:") >= 0 Then
			road = "LOOP STATUS:"
		End If
		If report.IndexOf("CMU VEHICLE PHASE:") >= 0 Then
			road = "CMU VEHICLE PHASE:"
		End If
		If report.IndexOf("MODEM RECEIVE PHASE:") >= 0 Then
			road = "MODEM RECEIVE PHASE:"
		End If
		If report.IndexOf("MODEM STATUS:") >= 0 Then
			direction = "MODEM STATUS:"
		End If
		If report.IndexOf("TRANSMIT_SUCCESSFUL_RESPONSES:") >= 0 Then
			direction = "TRANSMIT_SUCCESSFUL_RESPONSES:"
		End If
		If report.IndexOf("RECEPTION_STATUS:") >= 0 Then
			direction = "RECEPTION_STATUS:"
		End If
		If report.IndexOf("MODEM RESPONSE PHASE:") >= 0 Then
			road = "MODEM RESPONSE PHASE:"
		End If
		' look for first entry of description
		TryExtractBetween(report, StringTable.GetString(154672), vbCrLf, point)
		point = SanitizeResponse(point)
		point = TrimUnwantedEdges(point).Replace(StringTable.GetString(154686), "")
		point = CollapseRepeats(point).Trim()
		' look for entry of condition
		TryExtractBetween(report, StringTable.GetString(154692), vbCrLf, temp)
		temp = SanitizeResponse(temp)
		temp = CollapseRepeats(temp)
		temp = TrimUnwantedEdges(temp)
		' look for entry of condition
		TryExtractBetween(report, StringTable.GetString(154712), vbCrLf, state)
		state = SanitizeResponse(state)
		state = CollapseRepeats(state).Trim()
		state = TrimResponsePrefix(state).Trim()
		rx_phase = ""
		' The phase text is built from the receive-phase section (up to a table delimiter)
		' followed by the response-phase section (up to the next space); rx_srsp holds each
		' extraction in turn, and the joined text is cleaned again after each step.
		TryExtractBetween(report, "MODEM RECEIVE PHASE:", StringTable.GetString(154758), rx_srsp)
		rx_phase = rx_phase & "" & rx_srsp
		rx_phase = SanitizeResponse(rx_phase)
		rx_phase = CollapseRepeats(rx_phase)
		TryExtractBetween(report, "MODEM RESPONSE PHASE:", " ", rx_srsp)
		rx_phase = rx_phase & " " & rx_srsp
		rx_phase = SanitizeResponse(rx_phase)
		rx_phase = CollapseRepeats(rx_phase)
		' Phase text is appended to state with a space; the closing Trim drops that space when
		' either side is empty, so state "" and phase " X" give "X".
		state = state & " " & rx_phase
		state = CollapseRepeats(state).Trim()
		str = ""
		' Each eight-slot array is previous text, literal, channel, literal, value, literal,
		' channel, literal, so every value is framed by two copies of io_number; the blocks carry
		' direction, temp, state, point and road in that order.
		parts = New String(7) {}
		parts(0) = str
		parts(1) = StringTable.GetString(154818)
		parts(2) = CStr(io_number)
		parts(3) = StringTable.GetString(154836)
		parts(4) = direction
		parts(5) = StringTable.GetString(154842)
		parts(6) = CStr(io_number)
		parts(7) = StringTable.GetString(154862)
		str = String.Concat(parts)
		parts = New String(7) {}
		parts(0) = str
		parts(1) = StringTable.GetString(154868)
		parts(2) = CStr(io_number)
		parts(3) = StringTable.GetString(154880)
		parts(4) = temp
		parts(5) = StringTable.GetString(154886)
		parts(6) = CStr(io_number)
		parts(7) = StringTable.GetString(154900)
		str = String.Concat(parts)
		parts = New String(7) {}
		parts(0) = str
		parts(1) = StringTable.GetString(154906)
		parts(2) = CStr(io_number)
		parts(3) = StringTable.GetString(154920)
		parts(4) = state
		parts(5) = StringTable.GetString(154926)
		parts(6) = CStr(io_number)
		parts(7) = StringTable.GetString(154942)
		str = String.Concat(parts)
		parts = New String(7) {}
		parts(0) = str
		parts(1) = StringTable.GetString(154948)
		parts(2) = CStr(io_number)
		parts(3) = StringTable.GetString(154964)
		parts(4) = point
		parts(5) = StringTable.GetString(154970)
		parts(6) = CStr(io_number)
		parts(7) = StringTable.GetString(154988)
		str = String.Concat(parts)
		parts = New String(7) {}
		parts(0) = str
		parts(1) = StringTable.GetString(154994)
		parts(2) = CStr(io_number)
		parts(3) = StringTable.GetString(155008)
		parts(4) = road
		parts(5) = StringTable.GetString(155014)
		parts(6) = CStr(io_number)
		parts(7) = StringTable.GetString(155030)
		str = String.Concat(parts)
		' A closing literal ends the record, and LastResult is set just before the result is
		' returned.
		str = str & StringTable.GetString(155036)
		Monitoring.SessionState.LastResult = StringTable.GetString(155108)
		Return str
	End Function

	''' <summary>
	''' Strict builder: each required marker must be found in sequence, and the first missing one
	''' ends the build with a fixed table string, leaving LastResult unchanged.
	''' </summary>
	Private Function BuildMonitorRecordFromMarker(ByVal io_number As Integer, ByVal report As String) As String
		Dim start_pos As Integer
		Dim state, base, road, answer, rx_phase, direction, point, str As String
		Dim temp As String = ""
		state = ""
		point = ""
		road = ""
		direction = ""
		answer = ""
		Dim rx_srsp As String = ""
		base = ""
		rx_phase = ""
		start_pos = 0
		Dim parts() As String
		If report.IndexOf("CONTROLLER ADDRESS:") >= 0 Then
			road = "CONTROLLER ADDRESS:"
		ElseIf report.IndexOf("CONTROLLER ADDR:") >= 0 Then
			road = "CONTROLLER ADDR:"
		Else
			road = "CONTROLLER:"
		End If
		If report.IndexOf("IP ADDR:") >= 0 Then
			direction = "IP ADDR:"
		End If
		' The slave labels come from the string table here, and there are no RECEPTION_STATUS or
		' MODEM RESPONSE PHASE checks, so those never become labels in this builder.
		If report.IndexOf(StringTable.GetString(155166)) >= 0 Or report.IndexOf(StringTable.GetString(155174)) >= 0 Then
			direction = StringTable.GetString(155182)
		ElseIf direction = "" Then
			direction = StringTable.GetString(155188)
		End If
		If report.IndexOf("DET/PED/BUT/CLEARANCE STATUS:") >= 0 Then
			road = "DET/PED/BUT/CLEARANCE STATUS:"
		End If
		If report.IndexOf("CMU C1") >= 0 Then
			direction = "CMU C"
		End If
		If report.IndexOf("DET MODE CMU") >= 0 Then
			direction = "DET MODE CMU"
		End If
		If report.IndexOf("DET PROTECT CMU") >= 0 Then
			road = "DET PROTECT CMU"
		End If
		If report.IndexOf("LOOP STATUS:") >= 0 Then
			road = "LOOP STATUS:"
		End If
		If report.IndexOf("CMU VEHICLE PHASE:") >= 0 Then
			road = "CMU VEHICLE PHASE:"
		End If
		If report.IndexOf("MODEM RECEIVE PHASE:") >= 0 Then
			road = "MODEM RECEIVE PHASE:"
		End If
		If report.IndexOf("MODEM STATUS:") >= 0 Then
			direction = "MODEM STATUS:"
		End If
		If report.IndexOf("TRANSMIT_SUCCESSFUL_RESPONSES:") >= 0 Then
			direction = "TRANSMIT_SUCCESSFUL_RESPONSES:"
		End If
		' Each found marker cuts report so that it starts at that marker, which means every later
		' search only sees text from that marker onward.
		start_pos = report.IndexOf(StringTable.GetString(155356))
		If start_pos < 0 Then
			Return StringTable.GetString(155376)
		Else
			report = report.Substring(start_pos)
			' look for first entry of description
			TryExtractBetween(report, StringTable.GetString(155420), StringTable.GetString(155440), point)
			point = SanitizeResponse(point)
			point = TrimUnwantedEdges(point).Replace(StringTable.GetString(155446), "")
			point = CollapseRepeats(point).Trim()
			' The second marker is searched from the first marker's position, not from after the
			' extracted point.
			start_pos = report.IndexOf(StringTable.GetString(155452))
			If start_pos < 0 Then
				Return StringTable.GetString(155464)
			Else
				report = report.Substring(start_pos)
				' look for entry of condition
				start_pos = report.IndexOf(StringTable.GetString(155508))
				If start_pos < 0 Then
					Return StringTable.GetString(155514)
				Else
					' Because report now begins at the second marker, temp is that marker's text
					' plus everything up to the third marker.
					temp = report.Substring(0, start_pos)
					temp = SanitizeResponse(temp)
					temp = CollapseRepeats(temp)
					temp = TrimUnwantedEdges(temp)
					' Skipping start_pos + 1 drops only the first character of the third marker,
					' so the remaining text, and therefore state, begins at that marker's second
					' character.
					report = report.Substring(start_pos + 1)
					' look for entry of condition
					start_pos = report.IndexOf(StringTable.GetString(155558))
					If start_pos < 0 Then
						Return StringTable.GetString(155574)
					Else
						state = report.Substring(0, start_pos)
						state = SanitizeResponse(state)
						state = CollapseRepeats(state).Trim()
						state = TrimResponsePrefix(state).Trim()
						' Direction is replaced by a table string whenever ParseIntegerOrZero
						' returns zero or less for point; a positive result keeps the
						' keyword-derived label.
						If ParseIntegerOrZero(point) <= 0 Then
							direction = StringTable.GetString(155618)
						End If
						' Assembly from here matches BuildMonitorRecord, with the same five blocks
						' and channel framing but its own literals.
						str = ""
						parts = New String(7) {}
						parts(0) = str
						parts(1) = StringTable.GetString(155624)
						parts(2) = CStr(io_number)
						parts(3) = StringTable.GetString(155642)
						parts(4) = direction
						parts(5) = StringTable.GetString(155648)
						parts(6) = CStr(io_number)
						parts(7) = StringTable.GetString(155668)
						str = String.Concat(parts)
						parts = New String(7) {}
						parts(0) = str
						parts(1) = StringTable.GetString(155674)
						parts(2) = CStr(io_number)
						parts(3) = StringTable.GetString(155686)
						parts(4) = temp
						parts(5) = StringTable.GetString(155692)
						parts(6) = CStr(io_number)
						parts(7) = StringTable.GetString(155706)
						str = String.Concat(parts)
						parts = New String(7) {}
						parts(0) = str
						parts(1) = StringTable.GetString(155712)
						parts(2) = CStr(io_number)
						parts(3) = StringTable.GetString(155726)
						parts(4) = state
						parts(5) = StringTable.GetString(155732)
						parts(6) = CStr(io_number)
						parts(7) = StringTable.GetString(155748)
						str = String.Concat(parts)
						parts = New String(7) {}
						parts(0) = str
						parts(1) = StringTable.GetString(155754)
						parts(2) = CStr(io_number)
						parts(3) = StringTable.GetString(155770)
						parts(4) = point
						parts(5) = StringTable.GetString(155776)
						parts(6) = CStr(io_number)
						parts(7) = StringTable.GetString(155794)
						str = String.Concat(parts)
						parts = New String(7) {}
						parts(0) = str
						parts(1) = StringTable.GetString(155800)
						parts(2) = CStr(io_number)
						parts(3) = StringTable.GetString(155814)
						parts(4) = road
						parts(5) = StringTable.GetString(155820)
						parts(6) = CStr(io_number)
						parts(7) = StringTable.GetString(155836)
						str = String.Concat(parts)
						' The closing literal and the LastResult update happen only on this path,
						' after all four markers were found.
						str = str & StringTable.GetString(155842)
						Monitoring.SessionState.LastResult = StringTable.GetString(155914)
						Return str
					End If
				End If
			End If
		End If
	End Function
#End Region
End Class
End Namespace
