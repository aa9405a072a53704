' Recomputes, for every row of the dgrdList5 order grid, how long the order has spent in each
' stage and writes the results back as display text and cell colours. Each row's stage timestamps
' are read and pushed forward so that no stage comes before the one before it. They are then
' turned into whole-hour counts chosen by the status code in cell 14. Rows whose cell 11 text
' holds the "저장: " marker get a combined hours and minutes text in cell 0 and a highlight on cell
' 18, while other rows get time stamps with elapsed counts in cells 28 to 31. Layout is suspended
' for the whole pass and resumed at the end, so the grid lays out once.
Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are handled one at a time. A row whose saved-time text cannot be parsed jumps to the 다음
    ''' label and keeps its other cell values, apart from the defaults, clamps and status 6 clears
    ''' already applied earlier in the loop.
    ''' </summary>
    Public Sub 전표_주문_4_접수내역_경과시간_주문수정_배달대행접수하기_전표_시간표시하기()

        ' Declared outside the loop, so when cell 16 or 17 holds something other than 1, 2 or 3,
        ' the colour set for an earlier row carries over. Before any assignment it holds the
        ' default Color value.
        Dim 구분색깔 As System.Drawing.Color
        dgrdList5.SuspendLayout()
        Dim k As Integer

        If dgrdList5.RowCount > 0 Then
            For k = 0 To dgrdList5.RowCount - 1

                ' Empty cells get placeholders so later reads on this row do not meet Nothing.
                If dgrdList5.Rows(k).Cells(2).Value Is Nothing Then
                    dgrdList5.Rows(k).Cells(2).Value = "0"
                End If

                Dim 현재시간, 조리시간 As Date
                Dim Temp경과시간 As Integer
                Dim 임시문자열 As String
                현재시간 = Now()
                임시문자열 = ""
                Dim 예상경과시간 As Integer = 0
                Dim 주문후경과시간 As Integer = 0
                Dim 조리경과시간 As Integer = 0
                Dim 배달경과시간 As Integer = 0
                Dim 배달시작시간 As Date
                Dim 완료시간 As Date
                Dim 배달완료시간 As Date
                Dim 배달전경과시간 As Integer = 0
                Dim 상태 As Integer
                ' Cell 13 is seeded from cell 7 when it has never been set.
                If dgrdList5.Rows(k).Cells(13).Value Is Nothing Then
                    dgrdList5.Rows(k).Cells(13).Value = dgrdList5.Rows(k).Cells(7).Value
                End If
                임시문자열 = ""

                상태 = dgrdList5.Rows(k).Cells(14).Value
                조리시간 = dgrdList5.Rows(k).Cells(27).Value


                ' Concatenating with "" turns a missing value into an empty string, so a blank
                ' stage cell becomes the STR_NULL_DATE marker.
                If "" & dgrdList5.Rows(k).Cells(30).Value = "" Then
                    배달시작시간 = STR_NULL_DATE
                Else
                    배달시작시간 = dgrdList5.Rows(k).Cells(30).Value
                End If

                ' Each stage time is raised to at least the one before it, so the DateDiff calls
                ' below measure spans in stage order. For example, a start of 10:05 against a
                ' cooking time of 10:20 becomes 10:20 and gives 0 elapsed. A blank time raised
                ' this way no longer equals STR_NULL_DATE, so the null checks below only skip when
                ' the marker survives the clamp.
                If 배달시작시간 < 조리시간 Then 배달시작시간 = 조리시간

                If "" & dgrdList5.Rows(k).Cells(31).Value = "" Then
                    완료시간 = STR_NULL_DATE
                Else
                    완료시간 = dgrdList5.Rows(k).Cells(31).Value
                End If
                If 완료시간 < 배달시작시간 Then 완료시간 = 배달시작시간

                If "" & dgrdList5.Rows(k).Cells(32).Value = "" Then
                    배달완료시간 = STR_NULL_DATE
                Else
                    배달완료시간 = dgrdList5.Rows(k).Cells(32).Value
                End If

                If 배달완료시간 < 완료시간 Then 배달완료시간 = 완료시간
                If 배달완료시간 < 조리시간 Then 배달완료시간 = 조리시간

                If dgrdList5.Rows(k).Cells(33).Value Is Nothing Then dgrdList5.Rows(k).Cells(33).Value = ""
                ' Cell 33 holds an expected delivery time. Its gap to the cooking time plus one
                ' minute becomes whole hours plus one. For example, expected 10:00 and cooking
                ' 10:30 give 31 minutes, Int(31/60) = 0, so 예상경과시간 is 1.
                If dgrdList5.Rows(k).Cells(33).Value.ToString.Trim <> "" Then
                    Dim 예상배달시간 As Date
                    예상배달시간 = dgrdList5.Rows(k).Cells(33).Value.ToString()
                    If 현재시간 = STR_NULL_DATE Then
                        Temp경과시간 = 0
                    Else
                        Temp경과시간 = DateDiff(DateInterval.Minute, 예상배달시간, 조리시간) + 1
                    End If
                    예상경과시간 = CInt(Int(Temp경과시간 / 60) + 1)
                End If
                ' The status picks which spans are measured. Select Case takes the first match, so
                ' 6 goes with 0 and 1, and the Is > 4 branch only catches 5 and values above 6,
                ' leaving every span at 0. Int(minutes / 60) gives whole hours, so 125 minutes
                ' becomes 2. This first branch adds 1, so 0 to 59 minutes shows as 1.
                Select Case 상태
                    Case 0, 1, 6
                        If 현재시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 현재시간)
                        End If
                        배달경과시간 = CInt(Int(Temp경과시간 / 60) + 1)
                        ' Status 6 rows lose stage columns 29 to 31 here and again when the
                        ' display text is built.
                        If 상태 = 6 Then
                            dgrdList5.Rows(k).Cells(29).Value = ""
                            dgrdList5.Rows(k).Cells(30).Value = ""
                            dgrdList5.Rows(k).Cells(31).Value = ""
                        End If
                    ' Measures hours from cooking time to now and from cooking time to delivery
                    ' start.
                    Case 2 '조리완료, 배달대행 업체에 전달

                        If 현재시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 현재시간)
                        End If
                        배달경과시간 = CInt(Int(Temp경과시간 / 60))

                        If 배달시작시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 배달시작시간)
                        End If
                        주문후경과시간 = CInt(Int(Temp경과시간 / 60))

                    ' Also measures the span from delivery start to finish into 배달전경과시간, which
                    ' feeds cell 30's text below.
                    Case 3
                        If 현재시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 현재시간)
                        End If
                        배달경과시간 = CInt(Int(Temp경과시간 / 60))

                        If 배달시작시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 배달시작시간)
                        End If
                        주문후경과시간 = CInt(Int(Temp경과시간 / 60))
                        If 완료시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 배달시작시간, 완료시간)
                        End If
                        배달전경과시간 = CInt(Int(Temp경과시간 / 60))

                    ' Total time runs to the delivered stamp instead of to now. With ColorMode 1
                    ' the last span starts at the finish time when that is set and otherwise at
                    ' the delivery start; the result lands in 조리경과시간.
                    Case 4
                        If 현재시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 배달완료시간)
                        End If
                        배달경과시간 = CInt(Int(Temp경과시간 / 60))

                        If 배달시작시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            If Monitoring.SessionState.ColorMode = 1 Then
                                Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 배달시작시간)
                            Else
                                Temp경과시간 = DateDiff(DateInterval.Minute, 조리시간, 배달시작시간)
                            End If
                        End If
                        주문후경과시간 = CInt(Int(Temp경과시간 / 60))
                        If 완료시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            Temp경과시간 = DateDiff(DateInterval.Minute, 배달시작시간, 완료시간)
                        End If
                        배달전경과시간 = CInt(Int(Temp경과시간 / 60))

                        If 배달완료시간 = STR_NULL_DATE Then
                            Temp경과시간 = 0
                        Else
                            If Monitoring.SessionState.ColorMode = 1 Then
                                If 완료시간 = STR_NULL_DATE Then
                                    Temp경과시간 = DateDiff(DateInterval.Minute, 배달시작시간, 배달완료시간)
                                Else
                                    Temp경과시간 = DateDiff(DateInterval.Minute, 완료시간, 배달완료시간)
                                End If
                            Else
                                Temp경과시간 = DateDiff(DateInterval.Minute, 배달시작시간, 배달완료시간)
                            End If

                        End If
                        조리경과시간 = CInt(Int(Temp경과시간 / 60))

                    Case Is > 4
                End Select
                Dim i As Integer
                Dim Temp조리중시간 As Integer

                Dim Temp배달중시간 As Integer = 0

                ' The DBNull test looks at cell 21, but the minutes are taken from cell 15. 배달예정시간
                ' adds those minutes to the cooking time, so 30 minutes after 11:00 gives 11:30.
                If IsDBNull(dgrdList5.Rows(k).Cells(21).Value) Then
                    Temp배달중시간 = 0
                Else
                    Temp배달중시간 = dgrdList5.Rows(k).Cells(15).Value
                End If

                Dim 배달예정시간 As Date
                배달예정시간 = DateAdd(DateInterval.Minute, Temp배달중시간, 조리시간)

                ' "저장: " is four characters, so Substring(i + 4) starts right after it, and
                ' LastIndexOf picks the latest marker when there are several. Fewer than 19
                ' characters after it, or text that does not convert to a Date, sends the row to
                ' 다음 with no display changes.
                i = dgrdList5.Rows(k).Cells(11).Value.ToString.Trim.LastIndexOf("저장: ")

                Dim 로그인시간1 As String
                로그인시간1 = ""
                If i >= 0 Then
                    로그인시간1 = dgrdList5.Rows(k).Cells(11).Value.ToString.Trim.Substring(i + 4)

                    Try
                        로그인시간1 = 로그인시간1.Substring(0, 19)
                    Catch ex As Exception
                        GoTo 다음
                    End Try

                    Dim 로그인시간 As Date
                    Try
                        로그인시간 = 로그인시간1
                    Catch ex As Exception
                        GoTo 다음
                    End Try


                    '진행 색깔 바꾸기
                    If dgrdList5.Rows(k).Cells(16).Value < 4 Then

                        ' Only rows whose cell 16 is below 4 get cells 0 and 18 updated. This
                        ' branch takes its base colour from cell 17, while the other branch uses
                        ' cell 16.
                        Select Case dgrdList5.Rows(k).Cells(17).Value
                            Case 1
                                구분색깔 = System.Drawing.Color.White
                            Case 2
                                구분색깔 = System.Drawing.Color.LightYellow
                            Case 3
                                구분색깔 = System.Drawing.Color.FromArgb(255, 192, BlueLevel)
                        End Select

                        Dim 배달출발후경과시간, 조리시작후경과시간 As Long
                        Dim 조리시작시간 As Date

                        배달출발후경과시간 = 0
                        조리시작시간 = dgrdList5.Rows(k).Cells(27).Value
                        ' Both spans fall back to 0 if DateDiff fails. 배달출발후경과시간 counts from cell
                        ' 27, the same cooking time used above, and 조리시작후경과시간 counts from the
                        ' parsed saved time.
                        Try
                            배달출발후경과시간 = DateDiff(DateInterval.Minute, 조리시작시간, 현재시간)
                        Catch ex As Exception
                            배달출발후경과시간 = 0
                        End Try
                        조리시작후경과시간 = 0
                        Try
                            조리시작후경과시간 = DateDiff(DateInterval.Minute, 로그인시간, 현재시간)
                        Catch ex As Exception
                            조리시작후경과시간 = 0
                        End Try
                        ' Minutes are split into whole hours and the remainder, so 130 minutes
                        ' gives Temp조리중시간 2 and Temp경과시간 10.
                        Temp조리중시간 = CInt(Int(배달출발후경과시간 / 60))
                        Temp경과시간 = 배달출발후경과시간 Mod 60
                        상태 = dgrdList5.Rows(k).Cells(14).Value
                        Dim temp조리경과시간, 조리후배달경과시간 As Integer
                        temp조리경과시간 = 0
                        조리후배달경과시간 = 0
                        Temp배달중시간 = dgrdList5.Rows(k).Cells(15).Value
                        ' 고객전화시간 is the cell 34 time plus cell 15's minutes, so 12:00 plus 30
                        ' gives 12:30. It is shown as HH:mm in cell 0 only when DelayThreshold is
                        ' positive.
                        Dim 배달영역시간, 고객전화시간 As Date
                        배달영역시간 = dgrdList5.Rows(k).Cells(34).Value '배송영역
                        고객전화시간 = DateAdd(DateInterval.Minute, Temp배달중시간, 배달영역시간)


                        ' Rows at 6 or more whole hours since cooking time, and status 6 rows,
                        ' leave cells 0 and 18 unchanged.
                        If Temp조리중시간 > 5 Or 상태 = 6 Then

                        Else
                            ' A positive DelayThreshold sets a 15-minute limit since the saved
                            ' time: cell 18 turns yellow once the limit is passed and pink below
                            ' it. Otherwise the limit is 10 minutes, and the base colour is used
                            ' below it.
                            If Monitoring.SessionState.DelayThreshold > 0 Then
                                If 조리시작후경과시간 > 15 Then
                                    dgrdList5.Rows(k).Cells(18).Style.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)
                                Else
                                    dgrdList5.Rows(k).Cells(18).Style.BackColor = System.Drawing.Color.FromArgb(240, 127, 189)
                                End If

                                ' ProcessedCount 1 shows cell 15's minutes minus the whole hours;
                                ' otherwise it shows hours then minutes. With 2 hours, 30 minutes
                                ' and a 12:30 call time, that gives "28 12:30" or "02:30 12:30".
                                If DataAccess.SettingsLoader.ProcessedCount = 1 Then
                                    dgrdList5.Rows(k).Cells(0).Value = Format(Temp배달중시간 - Temp조리중시간, "00") + " " + Format(고객전화시간, "HH:mm") + ""
                                Else

                                    dgrdList5.Rows(k).Cells(0).Value = Format(Temp조리중시간, "00") + ":" + Format(Temp배달중시간, "00") + " " + Format(고객전화시간, "HH:mm") + ""
                                End If
                            Else

                                If 조리시작후경과시간 > 10 Then
                                    dgrdList5.Rows(k).Cells(18).Style.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)
                                Else
                                    dgrdList5.Rows(k).Cells(18).Style.BackColor = 구분색깔
                                End If

                                If DataAccess.SettingsLoader.ProcessedCount = 1 Then
                                    dgrdList5.Rows(k).Cells(0).Value = Format(Temp배달중시간 - Temp조리중시간, "00") + ":"
                                Else
                                    dgrdList5.Rows(k).Cells(0).Value = Format(Temp조리중시간, "00") + ":" + Format(Temp배달중시간, "00") + ""
                                End If

                            End If
                        End If
                    End If

                Else
                    Dim 배달전표시 As String
                    배달전표시 = ""
                    ' "배" plus the expected-delivery hour count from cell 33, only when that count
                    ' is positive.
                    If 예상경과시간 > 0 Then
                        배달전표시 = "배" + CStr(예상경과시간) + ""
                    Else
                        배달전표시 = ""
                    End If

                    Select Case dgrdList5.Rows(k).Cells(16).Value
                        Case 1
                            구분색깔 = System.Drawing.Color.White
                        Case 2
                            구분색깔 = System.Drawing.Color.LightYellow
                        Case 3
                            구분색깔 = System.Drawing.Color.FromArgb(255, 192, BlueLevel)
                    End Select

                    ' For statuses 0 to 3 and 6, cell 28 starts with cell 7 as HH:mm. Status 2
                    ' adds cell 9 with 주문후경과시간, and status 3 also rewrites cell 30 from its own
                    ' time with 배달전경과시간. Status 4 and any other value leave cells 28 to 31
                    ' unchanged.
                    Select Case 상태
                        Case 6
                            dgrdList5.Rows(k).Cells(28).Value = Format(dgrdList5.Rows(k).Cells(7).Value, "HH:mm") + " " + Format(배달경과시간, "00")
                            dgrdList5.Rows(k).Cells(29).Value = ""
                            dgrdList5.Rows(k).Cells(30).Value = ""
                            dgrdList5.Rows(k).Cells(31).Value = ""
                        Case 0, 1
                            dgrdList5.Rows(k).Cells(28).Value = Format(dgrdList5.Rows(k).Cells(7).Value, "HH:mm") + 배달전표시
                            dgrdList5.Rows(k).Cells(29).Value = ""
                            dgrdList5.Rows(k).Cells(30).Value = ""
                            dgrdList5.Rows(k).Cells(31).Value = ""
                        Case 2 '배달접수
                            dgrdList5.Rows(k).Cells(28).Value = Format(dgrdList5.Rows(k).Cells(7).Value, "HH:mm") + 배달전표시
                            dgrdList5.Rows(k).Cells(29).Value = Format(dgrdList5.Rows(k).Cells(9).Value, "HH:mm") + " " + Format(주문후경과시간, "00")
                            dgrdList5.Rows(k).Cells(30).Value = ""
                            dgrdList5.Rows(k).Cells(31).Value = ""
                        Case 3 '배달출발

                            dgrdList5.Rows(k).Cells(28).Value = Format(dgrdList5.Rows(k).Cells(7).Value, "HH:mm") + 배달전표시
                            dgrdList5.Rows(k).Cells(29).Value = Format(dgrdList5.Rows(k).Cells(9).Value, "HH:mm") + " " + Format(주문후경과시간, "00")
                            dgrdList5.Rows(k).Cells(30).Value = Format(dgrdList5.Rows(k).Cells(30).Value, "HH:mm") + " " + Format(배달전경과시간, "00")
                            dgrdList5.Rows(k).Cells(31).Value = ""
                        Case 4 '배달완료
                    End Select
                End If
다음:
            Next k
        End If
        ' The 다음 label sits before Next, so rows that jump there still reach this call, which
        ' pairs with the SuspendLayout at the start.
        dgrdList5.ResumeLayout()
    End Sub

End Class
End Namespace
