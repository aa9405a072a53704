' Finds which dong name in the first column of the grid from GetProductGrid appears in an address
' string, and splits the address into the form's DongName and ApartmentName fields. Each row's
' name is normalised first. A direct substring hit is tried, then the 1-dong/1-ga search helper,
' then a match of the name's stem at the start of the address. A hit stops the scan and passes the
' remainder to the new/old address classifier. The lookup method shares RawAddress, ExtraNote,
' RemainingAddress and MatchStatus with the rest of the form. A second routine loads a per-session
' address table into a grid.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Text

Imports Excel = Microsoft.Office.Interop.Excel
Imports leadcalls2

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Unaltered address text; copied back into ExtraNote on a match and consulted by the
    ''' session-specific checks below.
    ''' </summary>
    Dim RawAddress As String

    ''' <summary>
    ''' S_비교문자 is ByVal, but the edits made to it inside the loop persist into later rows. S_해당동이름
    ''' receives the dong that was found, and I_구분종류 chooses how that value is reported.
    ''' </summary>
    Sub POS_동명_기존_등록된_동명존재여부_확인(ByVal S_비교문자 As String, ByRef S_1동존재 As String, ByRef S_해당동이름 As String, ByVal I_구분종류 As Integer)

        ' A dong already set while AddressType is 1 is kept, and the whole lookup, including the
        ' result output at the end, is skipped.
        If Me.AddressType = 1 And Me.DongName <> "" Then

        Else
            ' With no combo items or a blank address the scan is skipped, but the result output
            ' after the loop still runs with the current DongName.
            If Me.GetCustomerComboBox().Items.Count > 0 And S_비교문자.Trim.Length > 0 Then

                Dim S_동명 As String
                Dim S_동명To As String
                Dim S_동위치 As Integer

                ' Rows are tried in grid order and the first qualifying row wins, so earlier rows
                ' take priority.
                For i As Integer = 0 To Me.GetProductGrid().RowCount - 1


                    S_동명To = Me.GetProductGrid().Rows(i).Cells(0).Value.ToString.Trim '비교되는 동
                    ' S_동명To keeps the name as displayed, while S_동명 is the form searched for in
                    ' the address.
                    S_동명 = S_동명To.Replace(StringTable.GetString(425096), "").Trim '비교되는 동   '20210811


                    If S_동명.IndexOf(StringTable.GetString(425102)) >= 0 Then
                        S_동명 = S_동명.Replace(StringTable.GetString(425108), "").Trim
                        S_동명 = S_동명.Replace(StringTable.GetString(425114), "").Trim
                    End If
                    ' Fixed overrides pair specific display names with specific search forms.
                    If S_동명To = StringTable.GetString(425120) Then S_동명 = StringTable.GetString(425134)
                    If S_동명To = StringTable.GetString(425148) Then
                        S_동명To = StringTable.GetString(425164)
                        S_동명 = StringTable.GetString(425182)
                    End If
                    If S_동명To = StringTable.GetString(425200) Then
                        S_동명To = StringTable.GetString(425216)
                        S_동명 = StringTable.GetString(425234)
                    End If
                    If S_동명To = StringTable.GetString(425252) Then
                        S_동명To = StringTable.GetString(425268)
                        S_동명 = StringTable.GetString(425286)
                    End If
                    If S_동명To = StringTable.GetString(425304) Then
                        S_동명To = StringTable.GetString(425322)
                        S_동명 = StringTable.GetString(425340)
                    End If
                    If S_동명To = StringTable.GetString(425358) Then
                        S_동명To = StringTable.GetString(425370)
                        S_동명 = StringTable.GetString(425388)
                    End If


                    ' Collapses a wrapped form of the display name in the address to the bare name
                    ' so later IndexOf and prefix checks see it.
                    S_비교문자 = S_비교문자.Replace(StringTable.GetString(425406) + S_동명To + StringTable.GetString(425412), S_동명To)


                    S_동위치 = -1

                    S_동위치 = S_비교문자.IndexOf(S_동명)

                    ' For this one name, a substring hit is discarded whenever the address also
                    ' contains a second table string.
                    If S_동위치 >= 0 And S_동명 = StringTable.GetString(425418) Then
                        For i54 As Integer = 1 To 20

                            If S_비교문자.IndexOf(StringTable.GetString(425444)) >= 0 Then
                                S_동위치 = -1
                                Exit For

                            End If

                        Next

                    End If
                    ' Rejects the hit when, after a table string is removed, the display name is
                    ' directly followed by a given suffix.
                    If S_동위치 >= 0 Then
                        Dim S_절반문자 As String = S_비교문자.Replace(StringTable.GetString(425458), "")

                        If S_절반문자.IndexOf(S_동명To + StringTable.GetString(425464)) >= 0 Then
                            S_동위치 = -1
                        End If

                    End If


                    ' On a direct hit, the position helper receives the name and position before
                    ' the Select Case remaps a few names.
                    If S_동위치 >= 0 Then
                        Dim I_동차이경우 As Integer = -1
                        POS_선택동이_제일뒤에123동으로_존재하는경우_동이름반환_20191115(S_동명, I_동차이경우, S_동위치)

                        Dim S_동변환 As String = S_동명

                        Select Case S_동변환
                            Case StringTable.GetString(425470)
                                If S_비교문자.IndexOf(StringTable.GetString(425478)) >= 0 Then
                                    S_동명 = StringTable.GetString(425488)
                                End If
                            Case StringTable.GetString(425498)
                                If S_비교문자.IndexOf(StringTable.GetString(425506)) >= 0 Then
                                    S_동명 = StringTable.GetString(425516)
                                End If
                            Case StringTable.GetString(425526)
                                S_동명 = StringTable.GetString(425536)

                        End Select


                    Else
                        Dim S_임시동명 As String = ""

                        ' Fallback search; a non-empty S_임시동명 is an alternative spelling found in
                        ' the address.
                        Call POS_1동2동_1가2가_검색하기(S_비교문자, S_1동존재, S_동명, S_임시동명)

                        ' Rewrites that spelling to the canonical name in both the address and
                        ' ExtraNote, then re-finds the position.
                        If S_임시동명 <> "" Then
                            S_동위치 = 0
                            S_비교문자 = S_비교문자.Replace(S_임시동명, S_동명).Trim
                            Me.ExtraNote = Me.ExtraNote.Replace(S_임시동명, S_동명).Trim
                            S_동위치 = S_비교문자.IndexOf(S_동명)
                        End If
                    End If




                    If S_동위치 >= 0 Then

                        Me.DongName = S_동명
                        ' Mid is 1-based and clamps an over-long length, so this takes everything
                        ' from the match to the end, e.g. position 2 in "ABCDE" gives "CDE".
                        Me.ApartmentName = Mid(S_비교문자, S_동위치 + 1, S_비교문자.Length - S_동위치 + 2)
                        Me.ExtraNote = Me.RawAddress

                        If Me.AddressType <> 1 Then Call POS_연동_목적지로_신주소인가_구주소인가_구분하기_20170825(Me.ApartmentName)

                        ' Only when RawAddress holds both marker strings and this dong matched
                        ' does the scan continue, letting a later row overwrite the result.
                        If Me.RawAddress.IndexOf(StringTable.GetString(425554)) >= 0 And Me.RawAddress.IndexOf(StringTable.GetString(425562)) >= 0 And Me.DongName = StringTable.GetString(425576) Then

                        Else
                            Exit For
                        End If

                    Else
                        ' No substring hit: derive a stem to test as a prefix of the address.
                        Dim S_길거리 As String = ""

                        Select Case S_동명
                            Case StringTable.GetString(425584)
                                S_길거리 = S_동명

                            Case Else
                                ' When the name ends in one of five suffix characters, the last
                                ' character is dropped unless a special-case name is involved or
                                ' the name is under 3 characters, e.g. a 4-character name yields a
                                ' 3-character stem.
                                If Mid(S_동명, S_동명.Length, 1) = StringTable.GetString(425594) Or Mid(S_동명, S_동명.Length, 1) = StringTable.GetString(425600) Or _
                                Mid(S_동명, S_동명.Length, 1) = StringTable.GetString(425606) Or Mid(S_동명, S_동명.Length, 1) = StringTable.GetString(425612) Or Mid(S_동명, S_동명.Length, 1) = StringTable.GetString(425618) Then
                                    If S_동명.Replace(StringTable.GetString(425624), "").Trim = StringTable.GetString(425630) Then
                                        S_길거리 = S_동명
                                    Else
                                        If S_동명.Trim.Length < 3 Then
                                            S_길거리 = S_동명
                                        Else
                                            S_길거리 = Mid(S_동명, 1, S_동명.Length - 1)
                                        End If

                                    End If
                                Else
                                    S_길거리 = S_동명
                                End If
                        End Select

                        ' The address must start with the stem, and the next character must not be
                        ' one of three excluded strings.
                        If Mid(S_비교문자, 1, S_길거리.Length) = S_길거리 And Mid(S_비교문자, 1, S_길거리.Length + 1) <> S_길거리 & StringTable.GetString(425638) And Mid(S_비교문자, 1, S_길거리.Length + 1) <> S_길거리 & StringTable.GetString(425644) And Mid(S_비교문자, 1, S_길거리.Length + 1) <> S_길거리 & StringTable.GetString(425650) Then

                            ' Every digit is mapped to one placeholder so the check below can look
                            ' for a digit pattern regardless of the actual numbers.
                            Dim S_길거리제거숫자 As String = S_비교문자
                            For i1 As Integer = 0 To 9
                                S_길거리제거숫자 = S_길거리제거숫자.Replace("" & i1, StringTable.GetString(425656))
                            Next

                            S_길거리제거숫자 = S_길거리제거숫자.Replace(StringTable.GetString(425662), "")

                            ' When the pattern is found, the whole address is kept as
                            ' ApartmentName with MatchStatus 2. Exit Sub also skips the S_해당동이름
                            ' output.
                            If S_길거리제거숫자.IndexOf(StringTable.GetString(425668)) >= 0 Then
                                Me.ApartmentName = S_비교문자
                                Me.MatchStatus = 2
                                Exit Sub
                            End If

                            ' Text after the stem becomes ApartmentName, and the display form, not
                            ' the stem, becomes DongName.
                            Me.ApartmentName = Mid(S_비교문자, S_길거리.Length + 1, S_비교문자.Length - S_길거리.Length).Trim
                            Me.DongName = S_동명To

                            POS_연동_목적지로_신주소인가_구주소인가_구분하기_20170825(Me.ApartmentName)


                            ' For one session title with a particular unmatched value, an address
                            ' holding the second marker but not the first is also passed through
                            ' whole with MatchStatus 2.
                            If Monitoring.SessionState.Title = StringTable.GetString(425678) And Me.UnmatchedAddress = StringTable.GetString(425698) Then


                                Dim S_동 As Integer = Me.RawAddress.IndexOf(StringTable.GetString(425708))
                                Dim S_동B As Integer = Me.RawAddress.IndexOf(StringTable.GetString(425718))

                                If S_동 < 0 And S_동B >= 0 Then
                                    Me.ApartmentName = Me.RawAddress
                                    Me.MatchStatus = 2
                                End If

                            End If

                            Exit For

                        End If
                    End If
                Next
            End If


            ' Mode 0 reports the dong only when RemainingAddress starts with it. Replace then
            ' removes every occurrence, not just the leading one.
            If I_구분종류 = 0 Then
                If Me.RemainingAddress.IndexOf(Me.DongName) = 0 And Me.DongName <> "" Then
                    S_해당동이름 = Me.DongName
                    Me.RemainingAddress = Me.RemainingAddress.Replace(Me.DongName, "").Trim
                End If
            Else
                ' Other modes report DongName as is, which may be empty when nothing matched.
                S_해당동이름 = Me.DongName
            End If
        End If



    End Sub


    ''' <summary>
    ''' Loads address rows filtered by the current session title into _addressTable and binds them
    ''' to the grid.
    ''' </summary>
    Sub 주소직접검색_2019_읽어오기()
        Dim S_SQL As String = ""
        dbg_주소직접검색2019_2020 = Me.GetDataGridView1()

        S_SQL = StringTable.GetString(425728)
        S_SQL = S_SQL & StringTable.GetString(425858)
        ' The session title is joined straight into the query text between the fixed fragments.
        S_SQL = S_SQL + StringTable.GetString(425928) & Monitoring.SessionState.Title & StringTable.GetString(425978)
        S_SQL = S_SQL & StringTable.GetString(426024)

        ' When loading fails, the grid's existing data source is left unchanged.
        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(S_SQL, Me._addressAdapter, Me._addressTable) = False Then
            Exit Sub
        End If

        Me.GetDataGridView1().DataSource = Me._addressTable
    End Sub

    ''' <summary>
    ''' Address text still left after the dong is stripped in mode 0.
    ''' </summary>
    Dim RemainingAddress As String

    ''' <summary>
    ''' Although named for a charge button, this runs the card charge routine when OrderDateLabel is
    ''' clicked.
    ''' </summary>
    Private Sub OnChargeButtonClick(sender As Object, e As EventArgs) Handles OrderDateLabel.Click
        카드충전_202501()
    End Sub

End Class

End Namespace
