' Turns one raw device reply into a block of five tagged output fields for a given device number.
' The reply is cut at a start marker, a bus field is pulled from between two markers, and then
' delimited segments are peeled off one after another. Where a marker appears decides which
' segment is the cell value and which earlier segments join into the remaining text. Both results
' are cleaned with SanitizeResponse and CollapseRepeats. Each missing marker returns its own fixed
' string, and only a full success writes Monitoring.SessionState.LastResult.
Option Strict Off
Option Explicit On
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
	''' <summary>
	''' strInput is consumed as it is read: each Substring drops the part already parsed, so every
	''' later IndexOf searches only the unread text. intDevices is used only as a number written
	''' into the output tags.
	''' </summary>
	Private Function ParseAdcHealthResponse(ByVal intDevices As Integer, ByVal strInput As String) As String
        Dim strAdc0 As String
        Dim StrItem As String
		Dim intInd As Integer
		Dim strStat As String
		Dim StrOutput As String = ""
		Dim strSens As String
		Dim strAdc As String = ""
		Dim strLm As String = ""
		Dim strBus As String = ""
		Dim strLm0 As String = ""
		Dim strCel1 As String = ""
		Dim strCel As String = ""
		Dim strOrder As String = ""
		
		strStat = ""
		
		intInd = 0
		' strOrder is not assigned anywhere else in this method, so the last output field carries
		' whatever this call leaves in it. strStat is overwritten by the bus check below in every
		' case.
		ClassifyMessage(strInput, strOrder, strStat)
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70058))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70072)
		End If
		strInput = strInput.Substring(intInd)
		
		TryExtractBetween(strInput, StringTable.StringTable.GetString(70116), StringTable.StringTable.GetString(70132), strBus)
        strBus = SanitizeResponse(strBus)
        strBus = TrimUnwantedEdges(strBus)
        strBus = strBus.Replace(StringTable.StringTable.GetString(70138), "").Replace(StringTable.StringTable.GetString(70144), "").Trim
        strBus = CollapseRepeats(strBus).Trim
        ' The status depends on an exact match with the cleaned bus text. This check has no early
        ' return.
        If strBus.Equals(StringTable.StringTable.GetString(70150)) Then
            strStat = StringTable.StringTable.GetString(70156)
        Else
            strStat = StringTable.StringTable.GetString(70162)
		End If
		
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70168))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70174)
		End If
		' Substring(intInd + 1) skips exactly one character, so each delimiter found here is
		' consumed as a single character.
		strInput = strInput.Substring(intInd + 1)
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70218))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70224)
		End If
		strSens = strInput.Substring(0, intInd)
		strInput = strInput.Substring(intInd + 1)
		
		' This loop skips segments that are blank or contain the given marker, taking the next
		' delimited piece each time. It always ends, because strInput shrinks on every pass or the
		' method returns once the delimiter runs out.
		While (strSens.Trim.Equals("") Or strSens.IndexOf(StringTable.StringTable.GetString(70268)) >= 0)
			intInd = strInput.IndexOf(StringTable.StringTable.GetString(70274))
			If intInd < 0 Then
				Return StringTable.StringTable.GetString(70280)
			End If
			strSens = strInput.Substring(0, intInd)
			strInput = strInput.Substring(intInd + 1)
		End While
		
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70324))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70330)
		End If
		' Four more segments are read in a fixed order, and each missing delimiter returns a
		' different string.
		strAdc0 = strInput.Substring(0, intInd)
		strInput = strInput.Substring(intInd + 1)
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70374))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70380)
		End If
		strAdc = strInput.Substring(0, intInd)
		strInput = strInput.Substring(intInd + 1)
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70424))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70430)
		End If
		strLm0 = strInput.Substring(0, intInd)
		strInput = strInput.Substring(intInd + 1)
		intInd = strInput.IndexOf(StringTable.StringTable.GetString(70474))
		If intInd < 0 Then
			Return StringTable.StringTable.GetString(70480)
		End If
		strCel = strInput.Substring(0, intInd)
		strInput = strInput.Substring(intInd + 1)
		strSens = SanitizeResponse(strSens)
		strAdc0 = SanitizeResponse(strAdc0)
		strAdc = SanitizeResponse(strAdc)
		strLm0 = SanitizeResponse(strLm0)
		strCel = SanitizeResponse(strCel)
		strSens = strSens.Trim
		strAdc0 = strAdc0.Trim
		strAdc = strAdc.Trim
		strLm0 = strLm0.Trim
		strCel = strCel.Trim
		' IndexOf > 0 means the marker must be found past position 0. The branches are tested in
		' order and the first match wins. For example, if the second branch's markers match, strLm
		' becomes strSens + strAdc0 and strCel1 becomes strAdc. If no branch matches, both strings
		' stay empty.
		If ((strAdc0.IndexOf(StringTable.StringTable.GetString(70524)) > 0) And (strAdc.IndexOf(StringTable.StringTable.GetString(70530)) > 0)) Then
			strLm = strSens
			strCel1 = strAdc0
		ElseIf ((strAdc.IndexOf(StringTable.StringTable.GetString(70536)) > 0) And (strLm0.IndexOf(StringTable.StringTable.GetString(70542)) > 0)) Then
			strLm = strSens + strAdc0
			strCel1 = strAdc
		ElseIf ((strLm0.IndexOf(StringTable.StringTable.GetString(70548)) > 0) And (strCel.IndexOf(StringTable.StringTable.GetString(70554)) > 0)) Then
			strLm = strSens + strAdc0 + strAdc
			strCel1 = strLm0
		ElseIf (strCel.IndexOf(StringTable.StringTable.GetString(70560)) > 0) Then
			strLm = strSens + strAdc0 + strAdc + strLm0
			strCel1 = strCel
		End If
		If strCel1.IndexOf(StringTable.StringTable.GetString(70566)) >= 0 Then
			strCel1 = strCel1.Substring(0, strCel1.IndexOf(StringTable.StringTable.GetString(70574))).Trim
		End If
		
		' If the first marker is absent, strLm is kept whole. Otherwise it is cut at that marker
		' and then trimmed to the text after a second marker.
		intInd = strLm.IndexOf(StringTable.StringTable.GetString(70582))
		If intInd >= 0 Then
			strLm = strLm.Substring(intInd)
			intInd = strLm.IndexOf(StringTable.StringTable.GetString(70590))
			If intInd >= 0 Then
				strLm = strLm.Substring(intInd + 1).Trim
			End If
		End If
		
		strLm = strLm.Replace(StringTable.StringTable.GetString(70596), "").Replace(StringTable.StringTable.GetString(70616), "").Replace(StringTable.StringTable.GetString(70636), "")
		strLm = strLm.Replace(StringTable.StringTable.GetString(70650), "").Replace(StringTable.StringTable.GetString(70656), StringTable.StringTable.GetString(70662)).Trim
		
		strLm = SanitizeResponse(strLm)
		strLm = CollapseRepeats(strLm).Trim
		strCel1 = SanitizeResponse(strCel1)
		strCel1 = CollapseRepeats(strCel1).Trim
		' Only results shorter than 5 characters are rejected here, so a longer strLm containing
		' the same marker passes through.
		If (strLm.IndexOf(StringTable.StringTable.GetString(70668)) >= 0 And strLm.Length < 5) Then
			Return StringTable.StringTable.GetString(70676)
		End If
		If (strLm.IndexOf(StringTable.StringTable.GetString(70722)) >= 0 And strLm.Length < 5) Then
			Return StringTable.StringTable.GetString(70730)
		End If
		
		StrOutput = ""
        ' The fields are written in this order: status, cell, remaining text, bus, order. Each
        ' field's opening and closing pieces both include the device number, so intDevices = 3
        ' puts "3" into both.
        StrOutput &= StringTable.StringTable.GetString(70776) & CStr(intDevices) & StringTable.StringTable.GetString(70794) & strStat & StringTable.StringTable.GetString(70800) & CStr(intDevices) & StringTable.StringTable.GetString(70820)
        StrOutput &= StringTable.StringTable.GetString(70826) & CStr(intDevices) & StringTable.StringTable.GetString(70838) & strCel1 & StringTable.StringTable.GetString(70844) & CStr(intDevices) & StringTable.StringTable.GetString(70858)
        StrOutput &= StringTable.StringTable.GetString(70864) & CStr(intDevices) & StringTable.StringTable.GetString(70878) & strLm & StringTable.StringTable.GetString(70884) & CStr(intDevices) & StringTable.StringTable.GetString(70900)
        StrOutput &= StringTable.StringTable.GetString(70906) & CStr(intDevices) & StringTable.StringTable.GetString(70922) & strBus & StringTable.StringTable.GetString(70928) & CStr(intDevices) & StringTable.StringTable.GetString(70946)
        StrOutput &= StringTable.StringTable.GetString(70952) & CStr(intDevices) & StringTable.StringTable.GetString(70966) & strOrder & StringTable.StringTable.GetString(70972) & CStr(intDevices) & StringTable.StringTable.GetString(70988)
		StrOutput += StringTable.StringTable.GetString(70994)
		' Every early return above leaves LastResult unchanged.
		Monitoring.SessionState.LastResult = StringTable.StringTable.GetString(71066)
		Return StrOutput
		
	End Function
	
End Class
End Namespace
