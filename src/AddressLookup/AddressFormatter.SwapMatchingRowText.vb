' Rewrites a phone text in place, putting the consultation date of the first grid row whose agency
' phone appears near its start in front of that phone, and returns through the flag whether it
' did.
Namespace AddressLookup
Partial Module AddressFormatter
    Public Sub SwapMatchingRowText(ByVal cellHP As String, _
                                   ByRef currHP As String, _
                                   ByRef flag_주의요함 As Boolean)
        Dim previously_dispatched_hp As String = ""
        Dim sangjum_senddate As String

        ' Reset first, so the caller sees False when no row qualifies, including an empty grid.
        flag_주의요함 = False

        If My.Forms.frm_E상점주문지도포함_POS.grid_new().RowCount > 0 Then
            previously_dispatched_hp = ""
            sangjum_senddate = ""
            Dim r As Integer
            For r = 0 To My.Forms.frm_E상점주문지도포함_POS.grid_new().RowCount - 1

                previously_dispatched_hp = My.Forms.frm_E상점주문지도포함_POS.grid_new().Rows(r).Cells("대리점폰").Value.ToString().Trim()

                ' Only a match starting at position 0, 1 or 2 counts.
                If currHP.IndexOf(previously_dispatched_hp) >= 0 And currHP.IndexOf(previously_dispatched_hp) < 3 Then

                    sangjum_senddate = My.Forms.frm_E상점주문지도포함_POS.grid_new().Rows(r).Cells("대리점상담날짜").Value.ToString().Trim()

                    ' Rows whose date equals their phone, or whose phone is blank, are skipped.
                    If previously_dispatched_hp.Trim() = sangjum_senddate.Trim() Then
                    Else
                        If previously_dispatched_hp.Trim() <> "" Then
                            If sangjum_senddate <> "" AndAlso currHP.IndexOf(sangjum_senddate) >= 0 Then
                                ' Removes any copy of the date already in the text before it is
                                ' inserted again.
                                currHP = currHP.Replace(sangjum_senddate, "")
                            End If
                            currHP = currHP.Replace(previously_dispatched_hp, sangjum_senddate & " / " & previously_dispatched_hp)

                            currHP = currHP.Replace("/ /", "/")

                            flag_주의요함 = True
                            ' Stops at the first row that qualifies, so later rows never change
                            ' the text.
                            Exit Sub
                        End If
                    End If

                End If
            Next
        End If
    End Sub
End Module
End Namespace
