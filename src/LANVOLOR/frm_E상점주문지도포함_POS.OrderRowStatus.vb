' Refreshes one order row of the 전표 grid. It reads the row's status code and timestamps, turns the
' gaps between them and a reference time into whole-hour counts, then rewrites and recolors the
' status cells 배달대행비3 and 배달순번3 to 배달순번5. The work runs as fixed passes over one row: timestamp
' clamping, hour counts per status, a label pass, a color and payment-label pass, color spreading
' keyed on 순서5, and a remaining-time and call pass. Later passes read and overwrite what earlier
' ones wrote, so their order matters. Settings come from Monitoring.SessionState and
' DataAccess.SettingsLoader, and the form fields I_포장콜기준, _autoSelectPending and _currentRowIndex
' are written.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' I_전표LINE is the grid row index; it is passed ByRef but only read here. 기준시간 is the time
    ''' elapsed counts run to, and passing the sentinel 9999-12-31 makes each reference-time gap
    ''' count as zero minutes, so statuses 0 and 1 then show hour count 1.
    ''' </summary>
    Public Sub 전표_주문_2_접수내역_경과시간_주문수정_배달대행접수하기_현재라인_표시하기_공통_20230512(ByVal 기준시간 As DateTime, ByRef I_전표LINE As Integer)
        ' Stays 0 unless the 메뉴모음4/배달순번3 check below succeeds; only a value above 0 produces the
        ' 최대N건 suffix added to the status labels.
        Dim 최대주문건수 As Integer = 0
        Dim 배달순번숫자 As Integer
        Dim 배달순번 As DateTime

        Dim Str_주문구분 As String = ""
        Dim 접수후경과시간 As Integer
        Dim 주문후경과시간 As Integer
        Dim 표시상태값 As Integer
        ' Hour counts filled per status by the first Select Case; a status not handled there
        ' leaves them at 0, which then feeds the padded texts and the remaining-minutes
        ' subtraction.
        Dim 접수후경과시간_실시간_distance As Integer = 0
        Dim 주문후경과시간_실시간_distance As Integer = 0
        Dim 주문후경과시간_실시간_distance_후 As Integer = 0
        Dim 접수후경과시간_실시간_RestaurantToRider As Integer = 0
        Dim Str_주문구분new As String
        Dim I_값 As Integer
        Dim I_값2 As Integer
        Dim dt_접수시간 As DateTime
        Dim Dt_주문시간 As DateTime
        Dim dt_픽업시간 As DateTime
        Dim dt_배달중시간 As DateTime
        Dim dt_배달완료시간 As DateTime
        ' Row color chosen per status in the color pass; its final value, not any Cyan set earlier
        ' inside an arm, is what the closing pass spreads onto 순서5 and the other status cells.
        Dim 색상값_짝수 As Color
        Dim 음식분류formatstring As String
        Dim 음식혼수, 음식온도1, 음식혼수2, 음식온도2, 음식혼수3, 음식온도3, 음식혼수4, 음식온도4 As String

        ' Status code that drives every Select Case below; the cell value is converted implicitly
        ' to Integer, so a value that does not convert throws here before anything is drawn.
        I_값 = dgv_전표.Rows(I_전표LINE).Cells(LL_주문상태).Value
        dt_접수시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_주문일시).Value

        ' An empty pickup cell becomes the far-future sentinel 9999-12-31, meaning the step is not
        ' reached yet; the "" & prefix turns both Nothing and DBNull into an empty string so
        ' either counts as empty.
        If "" & dgv_전표.Rows(I_전표LINE).Cells(LL_픽업일시).Value = "" Then
            dt_픽업시간 = "9999-12-31"
        Else
            dt_픽업시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_픽업일시).Value
        End If
        ' Clamping keeps the timestamps non-decreasing: a pickup recorded before acceptance is
        ' treated as happening at acceptance, giving a zero-minute gap instead of a negative one.
        If dt_픽업시간 < dt_접수시간 Then
            dt_픽업시간 = dt_접수시간
        End If

        If "" & dgv_전표.Rows(I_전표LINE).Cells(LL_배달중일시2).Value = "" Then
            dt_배달중시간 = "9999-12-31"
        Else
            dt_배달중시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달중일시2).Value
        End If
        ' Because a missing pickup is the sentinel, this clamp also lifts any real 배달중 time up to
        ' 9999-12-31, so delivering counts as not reached until a pickup is recorded; for example
        ' an empty pickup with 배달중 at 13:10 leaves 배달중 at the sentinel.
        If dt_배달중시간 < dt_픽업시간 Then
            dt_배달중시간 = dt_픽업시간
        End If

        If "" & dgv_전표.Rows(I_전표LINE).Cells(LL_배달완료일시2).Value = "" Then
            dt_배달완료시간 = "9999-12-31"
        Else
            dt_배달완료시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달완료일시2).Value
        End If
        ' Completion is clamped first to 배달중 and then to acceptance, so when 배달중 is the sentinel,
        ' completion becomes the sentinel as well.
        If dt_배달완료시간 < dt_배달중시간 Then
            dt_배달완료시간 = dt_배달중시간
        End If
        If dt_배달완료시간 < dt_접수시간 Then
            dt_배달완료시간 = dt_접수시간
        End If

        ' Replacing Nothing with an empty string lets the ToString, IndexOf and IsNumeric checks
        ' below read this cell.
        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value Is Nothing Then dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = ""
        ' The 최대 count needs a non-blank 메뉴모음4 and a 배달순번3 that parses as a date: minutes from
        ' that date to acceptance plus one, divided by 60 and floored, plus one. Example: 12:00 to
        ' 13:30 gives 90+1=91, Int(91/60)=1, count 2, label 최대2건; with the sentinel reference time
        ' the count is 1.
        If Not (dgv_전표.Rows(I_전표LINE).Cells(LL_메뉴모음4).Value.ToString.Trim = "") AndAlso DateTime.TryParse(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value.ToString, 배달순번) Then
            If 기준시간 = "9999-12-31" Then
                배달순번숫자 = 0
            Else
                배달순번숫자 = DateDiff("n", 배달순번, dt_접수시간) + 1
            End If
            최대주문건수 = Int(배달순번숫자 / 60) + 1
        End If

        ' First pass turns minute gaps into hour counts with Int(minutes/60); DateDiff with "n"
        ' counts minute boundaries crossed and Int floors, so 59 minutes give 0 and 125 give 2.
        Select Case I_값

            ' Statuses 0, 1 and 6 add one to the floored count, so a fresh order already shows 1
            ' and 125 minutes since acceptance give 2+1=3.
            Case 0, 1, 6   '' 접수상태 인경우 
                If 기준시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, 기준시간)
                End If
                접수후경과시간_실시간_distance = Int(배달순번숫자 / 60) + 1
                ' A status 6 row has its 배달순번3 to 배달순번5 cells emptied before the label pass writes
                ' them.
                If I_값 = 6 Then
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = ""
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = ""
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = ""
                End If
            ' Status 2 measures acceptance to reference and acceptance to pickup without the +1;
            ' while pickup is the sentinel the second count stays 0.
            Case 2  '' 조리중로 변경  
                If 기준시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, 기준시간)
                End If
                접수후경과시간_실시간_distance = Int(배달순번숫자 / 60)
                If dt_픽업시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, dt_픽업시간)
                End If
                주문후경과시간_실시간_distance = Int(배달순번숫자 / 60)

            ' Status 3 adds the pickup-to-배달중 gap as a third count, which stays 0 while 배달중 is the
            ' sentinel.
            Case 3
                If 기준시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, 기준시간)
                End If
                접수후경과시간_실시간_distance = Int(배달순번숫자 / 60)
                If dt_픽업시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, dt_픽업시간)
                End If
                주문후경과시간_실시간_distance = Int(배달순번숫자 / 60)
                If dt_배달중시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_픽업시간, dt_배달중시간)
                End If
                주문후경과시간_실시간_distance_후 = Int(배달순번숫자 / 60)
            ' For status 4 the first count runs from acceptance to completion rather than to 기준시간,
            ' though it is still zeroed when 기준시간 is the sentinel; accepted 12:00 and completed
            ' 14:05 give Int(125/60)=2.
            Case 4  '' 배달중로 변경 
                If 기준시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_접수시간, dt_배달완료시간)
                End If
                접수후경과시간_실시간_distance = Int(배달순번숫자 / 60)
                If dt_픽업시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    If Monitoring.SessionState.ColorMode = 1 Then
                        배달순번숫자 = DateDiff("n", dt_접수시간, dt_픽업시간)
                    Else
                        배달순번숫자 = DateDiff("n", dt_접수시간, dt_픽업시간)
                    End If
                End If
                주문후경과시간_실시간_distance = Int(배달순번숫자 / 60)
                If dt_배달중시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    배달순번숫자 = DateDiff("n", dt_픽업시간, dt_배달중시간)
                End If
                주문후경과시간_실시간_distance_후 = Int(배달순번숫자 / 60)
                ' The last status 4 count is the delivery leg: with ColorMode 1 it starts at 배달중
                ' when that is recorded, otherwise at pickup. Example: pickup 12:30, 배달중 12:50,
                ' completion 13:45 give Int(55/60)=0 under ColorMode 1 and Int(75/60)=1 otherwise.
                If dt_배달완료시간 = "9999-12-31" Then
                    배달순번숫자 = 0
                Else
                    If Monitoring.SessionState.ColorMode = 1 Then
                        If dt_배달중시간 = "9999-12-31" Then
                            배달순번숫자 = DateDiff("n", dt_픽업시간, dt_배달완료시간)
                        Else
                            배달순번숫자 = DateDiff("n", dt_배달중시간, dt_배달완료시간)
                        End If
                    Else
                        배달순번숫자 = DateDiff("n", dt_픽업시간, dt_배달완료시간)
                    End If
                End If
                접수후경과시간_실시간_RestaurantToRider = Int(배달순번숫자 / 60)
            ' Status 6 never reaches this arm because the first matching Case wins; statuses 5, 7,
            ' 8 and above compute nothing and keep every count at 0, as do negative codes, which
            ' match no arm.
            Case Is > 4

        End Select

        ' 배달대행비3 is read as a minute offset; blank, DBNull or non-numeric text counts as 0.
        Dim R0_값변환 As Integer = 0
        If IsDBNull(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value) OrElse Not IsNumeric(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value) Then
            R0_값변환 = 0
        Else
            R0_값변환 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value
        End If

        Dim Dt_약속시간 As DateTime
        ' Promised time is acceptance plus that offset, so an order accepted at 12:00 with 30
        ' gives 12:30, and offset 0 gives the acceptance time itself.
        Dt_약속시간 = DateAdd(DateInterval.Minute, R0_값변환, dt_접수시간)
        Str_주문구분 = ""
        ' A negative 순서5 value paints the 순서5 and 배달순번3 text red; any other value resets both to
        ' black so the red does not linger from an earlier refresh.
        If dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Value < 0 Then   '' 라인순서값이 (-) 인경우에 빨간 표시 
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.ForeColor = Color.Red
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Style.ForeColor = Color.Red
        Else
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.ForeColor = Color.Black
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Style.ForeColor = Color.Black
        End If
        ' Kept in a form field for the status 6 call check at the end. For statuses 0, 1 and 6 it
        ' equals the floored hour count, so it is 0 or more unless acceptance lies after 기준시간; for
        ' other statuses it is one less than their count, for example -1 when the count is 0.
        I_포장콜기준 = 접수후경과시간_실시간_distance - 1
        ' The 배달순번 cell is replaced by a new text box cell before its value is read, and R0_값변환 is
        ' then reloaded from it; from here on R0_값변환 comes from 배달순번, while Dt_약속시간 keeps the
        ' 배달대행비3 offset read above.
        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번) = New DataGridViewTextBoxCell()
        If IsDBNull(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번).Value) Then
            R0_값변환 = 0
        Else
            R0_값변환 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번).Value
        End If

        Dim 지연여부 As Boolean

        지연여부 = False

        ' The delay flag is taken from 배달대행비3 before the label pass rewrites that cell, so it
        ' reflects the text the row arrived with; an exception while reading counts as not
        ' delayed.
        Try
            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value Is Nothing Then
                지연여부 = False
            Else
                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim.IndexOf("지연") >= 0 Then
                    지연여부 = True
                Else
                    지연여부 = False
                End If
            End If
        Catch ex As Exception
            지연여부 = False
        End Try

        ' Suffix such as 최대2건, left empty when no count was built above.
        Str_주문구분new = ""
        If 최대주문건수 > 0 Then
            Str_주문구분new = "최대" & 최대주문건수 & "건"
        Else
            Str_주문구분new = ""
        End If
        ' Second pass writes the status labels. Format(n, "000") zero-pads, so 3 becomes 003 and
        ' 12 becomes 012, while "00" turns 3 into 03; a count longer than the pattern is not cut.
        Select Case I_값

            ' Status 6 is matched here ahead of 0 and 1, and its three 배달순번 cells are emptied
            ' again.
            Case 6
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "Reservation reservation accepted") & Format(접수후경과시간_실시간_distance, "000")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = ""
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = ""
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = ""

            Case 0, 1
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "Receipt Waiting ") & Str_주문구분new
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = ""
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = ""
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = ""

            ' Status 2 puts the acceptance-to-pickup count into 배달순번3, so it shows 000 until a
            ' pickup is recorded.
            Case 2
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "Preparing") & Str_주문구분new
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value, "Preparing ") & Format(주문후경과시간_실시간_distance, "000")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = ""
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = ""

            ' Status 3 writes the pickup-to-배달중 count with two digits into 배달순번4.
            Case 3
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "기사대기") & Str_주문구분new
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value, "기사대기") & Format(주문후경과시간_실시간_distance, "000")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value, "D_배달중-주문:   ") & Format(주문후경과시간_실시간_distance_후, "00")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = ""

            ' Status 4 is the only one that fills 배달순번5 in this pass, with the delivery-leg count.
            Case 4
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "배달중") & Str_주문구분new
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value, "배달중") & Format(주문후경과시간_실시간_distance, "000")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value, "D_배달중-주문:   ") & Format(주문후경과시간_실시간_distance_후, "00")
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value, "next_step:    ") & Format(접수후경과시간_실시간_RestaurantToRider, "00")

        End Select

        ' Third pass picks the row color and, for status 4 rows, payment and call labels.
        Select Case I_값
            Case 0, 1   '' 접수상태 인경우 
                색상값_짝수 = Color.White
                ' For statuses 0 and 1 the branch runs when 배달대행비3 is non-empty, and only with
                ' LC_주문시간1_주문후시간 at 1 is the cell prefixed with 주문수정: and drawn red.
                If Not (dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "") And (dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString) Then
                    If Monitoring.SessionState.LC_주문시간1_주문후시간 = 1 Then
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "주문수정:" & dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.ForeColor = Color.Red
                    End If
                Else

                End If
            ' Status 2: when 배달순번5 holds the next_step label both cells are relabelled 조리중 on
            ' Cyan; otherwise only the 배달대행비3 text color is set, green for the exact padded 배달대행비
            ' label. The row color then becomes light yellow.
            Case 2  '' 조리중상태
                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "next_step:    " Then
                    색상값_짝수 = Color.Cyan
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "조리중"
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "조리중"
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Style.BackColor = 색상값_짝수
                Else
                    If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "배달대행비     " Then
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.ForeColor = Color.Green
                    Else
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.ForeColor = Color.Black
                    End If
                End If
                색상값_짝수 = Color.FromArgb(255, 255, 192)
            ' Status 3 follows status 2 with the 기사호출완료 label, and its row color takes BlueLevel
            ' as the blue component.
            Case 3  '' 배달원전화후 
                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "next_step:    " Then
                    색상값_짝수 = Color.Cyan
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "기사호출완료"
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "기사호출완료"
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Style.BackColor = 색상값_짝수
                Else

                End If
                색상값_짝수 = Color.FromArgb(255, 192, BlueLevel)
            ' The order kind comes from 메뉴모음4 unless 배달대행비3 contains 지연, which forces 지연건. Every
            ' kind except 현금결제 ends by setting SkyBlue as the row color; 현금결제 keeps its grey.
            Case 4
                음식분류formatstring = ""
                ' Prepared so that with the SNUFFER setting at 1 the 배달순번4 cell shows just the
                ' padded hour count.
                If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                    음식분류formatstring = Format(접수후경과시간_실시간_distance, "000")
                End If

                ' 배달순번 shows the hour count and R0_값변환 side by side, for example count 2 and 30
                ' give 002 030 followed by spaces.
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번).Value = Format(접수후경과시간_실시간_distance, "000") & " " & Format(R0_값변환, "000") & "      "
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번).Style.BackColor = Color.SkyBlue
                Str_주문구분 = dgv_전표.Rows(I_전표LINE).Cells(LL_메뉴모음4).Value.ToString
                If Not (dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString Is Nothing) Then
                    If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("지연") >= 0 Then
                        Str_주문구분 = "지연건"
                    End If
                End If
                Select Case Str_주문구분
                    Case "지연건"
                        색상값_짝수 = Color.Cyan
                        ' The exact match includes the five trailing spaces, and the stored label
                        ' is then trimmed to 지연-대행.
                        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "지연-대행     " Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "지연-대행"
                            ' The 배달순번4 layout repeats in each status 4 arm: ShowRemainingTime 1
                            ' shows a marker (here only X), otherwise SNUFFER 1 shows the padded
                            ' count, otherwise count_R0 such as 002_030.
                            If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = "             X"
                            Else
                                If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                Else
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                End If
                            End If
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                        Else
                            ' Other delayed texts: the exact padded 배달대행비 label shows remaining
                            ' minutes, R0_값변환 minus the hour count, so 30 and 2 give 28 then X;
                            ' any other text is replaced by that label and marked O.
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "배달대행비     " Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "배달대행비     "
                                If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                                Else
                                    If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                    Else
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                    End If
                                End If
                            Else
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "배달대행비     "
                                If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = "             O"
                                Else
                                    If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                    Else
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                    End If
                                End If
                            End If
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
                            ' Payment checks: the exact 현금결제: label calls 현금결제_확인_버턴만들기_2018 with
                            ' code 2 and turns red; text containing 현금받음 turns red with -음식_혼수
                            ' appended, and 카드받음 turns green with -음식_온도 appended.
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "현금결제:" Then
                                현금결제_확인_버턴만들기_2018(I_전표LINE, 2)
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                            Else
                                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("현금받음") >= 0 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                                    음식혼수 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_혼수"
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식혼수
                                Else
                                    If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("카드받음") >= 0 Then
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                                        음식온도1 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_온도"
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식온도1
                                    End If
                                End If
                            End If
                            색상값_짝수 = Color.SkyBlue
                        End If
                        색상값_짝수 = Color.SkyBlue
                    ' 폰주문배달대행1 gets the padded 배달대행비 label and the same 배달순번4 layout, with X in
                    ' the remaining-minutes form.
                    Case "폰주문배달대행1"
                        색상값_짝수 = Color.Cyan
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "배달대행비     "
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
                        If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                        Else
                            If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                            Else
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                            End If
                        End If
                        색상값_짝수 = Color.SkyBlue
                    ' 폰주문포장완료 is labelled 포장완료, calls 현금결제_확인_버턴만들기_2018 with code 0, and the cell
                    ' is drawn red over the Cyan.
                    Case "폰주문포장완료"
                        색상값_짝수 = Color.Cyan
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "포장완료"
                        현금결제_확인_버턴만들기_2018(I_전표LINE, 0)
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                        색상값_짝수 = Color.SkyBlue
                    ' 포장접수 shows 포장_대행 in green; with ShowRemainingTime 1 the hour count and
                    ' remaining minutes run together, so 2 and 28 give 0228 then X.
                    Case "포장접수"     '' 배달로변경 이지만 포장인경우에 문구가 다르다 
                        색상값_짝수 = Color.Cyan
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "포장_대행"
                        If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "00") & Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                        Else
                            If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                            Else
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                            End If
                        End If
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = Color.FromArgb(50, 255, 50)
                        색상값_짝수 = Color.SkyBlue
                    ' 신규_배달_대행 and 픽업포장접수 share one arm: the exact padded 신규_대행 label calls the
                    ' button helper with code 5 and turns red, then is recolored by 현금결제 or 카드결제
                    ' text; any other text becomes 픽업_포장, marked O, followed by the same payment
                    ' checks.
                    Case "신규_배달_대행", "픽업포장접수"
                        색상값_짝수 = Color.Cyan
                        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "신규_대행     " Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "신규_대행     "
                            If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                            Else
                                If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                Else
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                End If
                            End If
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                            현금결제_확인_버턴만들기_2018(I_전표LINE, 5)
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("현금결제") >= 0 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                                음식혼수2 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_혼수"
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식혼수2
                            Else
                                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("카드결제") >= 0 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                                    음식온도2 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_온도"
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식온도2
                                End If
                            End If
                            색상값_짝수 = Color.SkyBlue
                        Else
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "픽업_포장"
                            If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             O"
                            Else
                                If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                Else
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                End If
                            End If
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "현금결제:" Then
                                현금결제_확인_버턴만들기_2018(I_전표LINE, 3)
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                            Else
                                If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("현금결제") >= 0 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                                    음식혼수3 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_혼수"
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식혼수3
                                Else
                                    If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("카드결제") >= 0 Then
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                                        음식온도3 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_온도"
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식온도3
                                    End If
                                End If
                            End If
                            색상값_짝수 = Color.SkyBlue
                        End If
                        색상값_짝수 = Color.SkyBlue     '신규_배달_대행
                    ' 현금결제 rows are relabelled 현금결제: on grey, and unlike the other arms keep that
                    ' grey as the row color.
                    Case "현금결제"
                        색상값_짝수 = Color.FromArgb(210, 210, 210)
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "현금결제:"
                        If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                        Else
                            If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                            Else
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                            End If
                        End If
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                    ' 배달완료 writes its label into the first grid column rather than 배달대행비3, paints
                    ' the status cells green, then applies the 현금받음/카드결제 suffix rule.
                    Case "배달완료"
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = Color.FromArgb(50, 255, 50)
                        색상값_짝수 = Color.Cyan
                        dgv_전표.Rows(I_전표LINE).Cells(0).Value = "배달완료"
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = Color.FromArgb(50, 255, 50)
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번).Style.BackColor = Color.FromArgb(50, 255, 50)
                        색상값_짝수 = Color.SkyBlue
                        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("현금받음") >= 0 Then
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                            음식혼수4 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_혼수"
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식혼수4
                        Else
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.IndexOf("카드결제") >= 0 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(50, 255, 50)
                                음식온도4 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString.Trim & "-음식_온도"
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = 음식온도4
                            End If
                        End If
                        색상값_짝수 = Color.SkyBlue
                    ' Other kinds: an exact 포장접수 or 현금결제: text becomes 포장접수 with button code 2 on
                    ' red. Otherwise the status is read again from the grid and the cell shows
                    ' 포장_요리중, purple with remaining-time text when that status is 2, SkyBlue with
                    ' 배달순번4 text untouched otherwise.
                    Case Else
                        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "포장접수" Or dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value.ToString = "현금결제:" Then
                            색상값_짝수 = Color.Cyan
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "포장접수"
                            현금결제_확인_버턴만들기_2018(I_전표LINE, 2)
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = Color.FromArgb(255, 50, 50)
                            색상값_짝수 = Color.SkyBlue
                        Else
                            I_값2 = dgv_전표.Rows(I_전표LINE).Cells(LL_주문상태).Value
                            If I_값2 = 2 Then
                                색상값_짝수 = Color.FromArgb(195, 155, 225)
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "포장_요리중"
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
                                If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                                Else
                                    If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = 음식분류formatstring & "     "
                                    Else
                                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                                    End If
                                End If
                            Else
                                색상값_짝수 = Color.SkyBlue
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = "포장_요리중"
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
                            End If
                        End If
                        색상값_짝수 = Color.SkyBlue
                End Select
            ' Status 5 computed no hour counts, so the remaining-minutes text is R0_값변환 alone, 45
            ' giving 45 then X, and the other layout gives 000_045.
            Case 5
                색상값_짝수 = Color.FromArgb(255, 192, 192)
                If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(R0_값변환 - 접수후경과시간_실시간_distance, "00") & "             X"
                Else
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "      "
                End If

            ' Status 6 calls the button helper with code 7 and appends the two-digit hour count to
            ' the label already written in the second pass.
            Case 6
                색상값_짝수 = Color.White
                현금결제_확인_버턴만들기_2018(I_전표LINE, 7)
                dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value = Format(dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Value, "배달완료") & "         " & Format(접수후경과시간_실시간_distance, "00")
            Case 7
                색상값_짝수 = Color.FromArgb(192, 255, 192)     '   '' 주문취소
            Case 8
                색상값_짝수 = Color.FromArgb(255, 224, 192)     '   '' 배차요청     
            Case Else
                색상값_짝수 = Color.White
        End Select

        ' 순서5 background: status 6 with 폰주문포장콜0사용1 at 0 is red whether delayed or not; other
        ' statuses except 4 are yellow when delayed, else the row color. Status 4 leaves 순서5 alone
        ' here and only switches the row color to grey for 포장접수.
        If Not (I_값 = 4) Then
            If I_값 = 6 And Monitoring.SessionState.폰주문포장콜0사용1 = 0 Then
                If 지연여부 Then
                    dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = Color.Red
                Else
                    dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = Color.Red
                End If
            Else
                If 지연여부 Then
                    dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = Color.FromArgb(255, 255, 0)
                Else
                    dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
                End If
            End If
        Else
            If Str_주문구분 = "포장접수" Then
                색상값_짝수 = Color.FromArgb(210, 210, 210)
            End If
        End If
        ' The 순서5 color chosen above is saved, the cell takes the row color meanwhile, and for
        ' each status other than 4 the saved color is put back below; only status 4 ends with the
        ' row color on 순서5.
        Dim 순서5색상 As Color = dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수

        ' When the 순서5 text contains 배차 or 배, the 배달대행비3 background from the earlier passes is
        ' kept; otherwise it takes the row color.
        If dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Value.ToString.IndexOf("배차") >= 0 Or dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Value.ToString.IndexOf("배,") >= 0 Then
        Else
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수
        End If
        ' Only when 배달대행비3 ended with a color unequal to the row color are 배달순번3 to 배달순번5
        ' repainted with it. Color equality also compares whether a color is named, so
        ' FromArgb(135, 206, 235) is not equal to SkyBlue here.
        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달대행비3).Style.BackColor = 색상값_짝수 Then

        Else
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
            dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        End If
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 색상값_짝수
        If Not (I_값 = 4) Then dgv_전표.Rows(I_전표LINE).Cells(LL_순서5).Style.BackColor = 순서5색상

        ' Final pass for statuses below 4, negative codes included: a count above 300 hours, such
        ' as 18000 minutes at status 0, sets 접수후경과시간 to 기록없음 and leaves the labels as they are;
        ' otherwise this pass overwrites label text from the second pass.
        If I_값 < 4 Then
            If 접수후경과시간_실시간_distance > 300 Then
                dgv_전표.Rows(I_전표LINE).Cells(LL_접수후경과시간).Value = "기록없음"
            Else
                ' With ShowRemainingTime 1, 배달순번3 becomes 주문: followed by the promised time in
                ' yyyy-MM-dd HH:mm form, so a 12:00 acceptance with offset 30 ends in 12:30.
                If DataAccess.SettingsLoader.ShowRemainingTime = 1 Then
                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = "주문:" & Format(Dt_약속시간, "yyyy-MM-dd HH:mm") & ""
                Else
                    ' Otherwise 배달순번4 gets count_R0_promised time_, such as 002_030_ then the date
                    ' and 12:30 and a closing underscore; status 3 also turns 배달순번3 red, and with
                    ' SNUFFER 1 shows 배달순번4 in purple.
                    If I_값 = 3 Then
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Style.ForeColor = Color.Red
                        If Monitoring.SessionState.BASIC설정_배달대행비용_start_SNUFFER_USE = 1 Then
                            If IsDBNull(dgv_전표.Rows(I_전표LINE).Cells(LL_배달중일시2).Value) Then
                                Dt_주문시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_픽업일시).Value
                            Else
                                Dt_주문시간 = dgv_전표.Rows(I_전표LINE).Cells(LL_배달중일시2).Value
                            End If
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.ForeColor = Color.Purple
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "_" & Format(Dt_약속시간, "yyyy-MM-dd HH:mm") & "_"
                        Else
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.ForeColor = Color.Black
                            dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "_" & Format(Dt_약속시간, "yyyy-MM-dd HH:mm") & "_"
                        End If
                    Else
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Style.ForeColor = Color.Black
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번4).Value = Format(접수후경과시간_실시간_distance, "000") & "_" & Format(R0_값변환, "000") & "_" & Format(Dt_약속시간, "yyyy-MM-dd HH:mm") & "_"
                    End If
                End If
            End If
        Else
            ' Statuses 4 and 5 have no final step.
            If I_값 = 4 Then
            Else
                Select Case I_값
                    Case 5

                    ' Status 6 call handling: an empty 배달순번5 becomes 포장콜 when 폰주문포장콜0사용1 is 0, and
                    ' text containing 배차요청 ends as 배차~_전화:, the second of the two writes.
                    Case 6
                        If dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value.ToString = "" Then
                            If Monitoring.SessionState.폰주문포장콜0사용1 = 0 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "포장콜"
                            End If
                        Else
                            If dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value.ToString.IndexOf("배차요청") >= 0 Then
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "배차요청!!!"
                                dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = "배차~_전화:"
                            Else
                                ' Any other text gets an underscore appended; when the result
                                ' trims to exactly 포장콜_, I_포장콜기준 is 0 or more and
                                ' Get배차_From포장_콜사용0_1 is 1, the row index goes into
                                ' _currentRowIndex and _autoSelectPending is set.
                                If Monitoring.SessionState.폰주문포장콜0사용1 = 0 Then
                                    dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value = dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value.ToString & "_"
                                    If dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번5).Value.ToString.Trim = "포장콜_" Then
                                        If I_포장콜기준 >= 0 Then
                                            If Monitoring.SessionState.Get배차_From포장_콜사용0_1 = 1 Then
                                                _autoSelectPending = True
                                                _currentRowIndex = I_전표LINE '' 같은 광역에 지정
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Statuses 7 and 8 replace 배달순번3 with the fixed 주문취소 and 배차요청 labels.
                    Case 7
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = "주문취소"

                    Case 8
                        dgv_전표.Rows(I_전표LINE).Cells(LL_배달순번3).Value = "배차요청"
                End Select
            End If
        End If

        ' Column formats are reset on each call; the 000 and 00 patterns pad numeric cell values
        ' only, so the text written above displays as written.
        dgv_전표.Columns(LL_배달대행비3).DefaultCellStyle.Format = "000"
        dgv_전표.Columns(LL_접수후경과시간).DefaultCellStyle.Format = "00"
        dgv_전표.Columns(LL_배달순번).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

End Class
End Namespace
