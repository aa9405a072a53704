Imports System.Reflection
Imports System.Data.SqlClient

<Collection("program")>
Public Class MoneyStatsNoticeTests
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Sub Sql(text As String, ParamArray values As Object())
        Using c As New SqlConnection("Data Source=127.0.0.1,1433;User ID=sa;Password=")
            c.Open()
            Using cmd As New SqlCommand(text, c)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' Closes the first dialog of the given type (or message box) that opens, after running act on it.
    Private Shared Function OnDialog(typeName As String, act As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   If o.GetType().Name = typeName AndAlso o.Visible Then
                                       t.Stop()
                                       log.AppendLine("dialog " & typeName)
                                       act(o)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Shared log As New Logger

    <Fact>
    Public Sub Probe()
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("ko-KR")
        AddHandler Application.ThreadException, Sub(s, e) log.AppendLine("THREAD " & e.Exception.ToString())
        Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
        log.AppendLine("start " & CStr(Now))
        Try
            f.Show()
            Application.DoEvents()
            log.AppendLine("shown " & f.Visible)
        Catch ex As Exception
            log.AppendLine("SHOW " & ex.ToString())
        End Try
        Monitoring.SessionState.Title = "E12"
        Monitoring.SessionState.AccountCode = "E12acct"
        Monitoring.SessionState.gTALMETRA_Code = "TM"
        Monitoring.SessionState.UserId = "u1"
        Sql("INSERT INTO LGT_IN_MONEY_0000 (sbc, Save_Money) VALUES (@p0, @p1)", "E12acct", 50000)
        Sql("INSERT INTO LGT_OUT_MONEY_0000 (sbc, out_Money, use_div, a_pay_send) VALUES (@p0, @p1, 'Y03', '1')", "E12acct", 12000)
        Sql("INSERT INTO notice (u_id, u_date1, u_code, u_message, b_yn) VALUES ('admin', @p0, 'TM\E12', 'hello', 0)", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        Sql("INSERT INTO 업체잔액내역 (업체남은금액, 업체랜번호, 업체구분, 순번) VALUES ('77000', 5, 4712, '1')")
        Sql("INSERT INTO tblSangpumConnectInfo (GUBUN, readgubun, senddate, memo) VALUES ('G1', '4712', @p0, 'popup notice')", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        Sql("INSERT INTO OD_전화주문서 (처리상태명령) VALUES ('x')")
        Sql("CREATE TABLE POS주문내역 (접수일자 NVARCHAR(20), 전체금액 INT, 신용카드금액 INT, 현금영수증금액 INT, 쿠폰금액 INT, 매장코드 NVARCHAR(20), 가맹번호 NVARCHAR(20), 접수일시 NVARCHAR(30))")
        Sql("CREATE TABLE POS주문내역_이력 (접수일자 NVARCHAR(20), 전체금액 INT, 신용카드금액 INT, 현금영수증금액 INT, 쿠폰금액 INT, 매장코드 NVARCHAR(20), 가맹번호 NVARCHAR(20), 접수일시 NVARCHAR(30))")
        Sql("INSERT INTO POS주문내역 VALUES (@p0, 10000, 0, 0, 2000, '4712', '', '')", Format(Now, "yyyy-MM-dd"))
        Sql("INSERT INTO POS주문내역_이력 VALUES (@p0, 5000, 0, 0, 1000, '4712', '', '')", Format(Now, "yyyy-MM-dd"))
        Dim steps As New List(Of KeyValuePair(Of String, Action)) From {
            New KeyValuePair(Of String, Action)("Push", Sub()
                                                            Monitoring.SessionState.Title = "4712"
                                                            Monitoring.SessionState.gono_S = "5"
                                                            Monitoring.SessionState.GBN_WebSmsSend = "G1"
                                                            Bootstrap.Initializer.SecondCount = 0
                                                            f.CodeMaskBox.Text = Format(Now, "yyyy-MM-dd")
                                                            Raise(f.ClockTimer2, "OnTick", EventArgs.Empty)
                                                            log.AppendLine("balance=" & f.OrderDateLabel.Text & " popup=" & f.HeaderPanel4.Visible & " text=" & f.NoticeTextBox.Text)
                                                        End Sub),
            New KeyValuePair(Of String, Action)("Badge", Sub()
                                                             Raise(f.lbl_공지사항온갯수, "OnClick", EventArgs.Empty)
                                                             log.AppendLine("count=" & f.lbl_공지사항온갯수.Text & " vis=" & f.lbl_공지사항온갯수.Visible)
                                                         End Sub),
            New KeyValuePair(Of String, Action)("Coupon", Sub()
                                                              Monitoring.SessionState.RD_AREA_POSDB = ""
                                                              f.DateTextBox.Text = Format(Now, "yyyy-MM")
                                                              f.CouponMonthBox.Text = Format(Now, "yyyy-MM-")
                                                              f.MonthPicker.Value = Now.AddDays(-1)
                                                              log.AppendLine("shipping=" & f.ShippingGrid.RowCount & " daily=" & f.CouponSummaryGrid.RowCount)
                                                              If f.ShippingGrid.RowCount > 0 Then log.AppendLine(String.Join("|", f.ShippingGrid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))
                                                          End Sub)
        }
        For Each s In steps
            Try
                s.Value.Invoke()
                Application.DoEvents()
                log.AppendLine(s.Key & " ok")
            Catch ex As Exception
                log.AppendLine(s.Key & " " & ex.ToString())
            End Try
        Next
    End Sub
    Class Logger
        Sub AppendLine(t As String)
            IO.File.AppendAllText("/tmp/jobsE/probe/probe.txt", t & vbLf)
        End Sub
    End Class
End Class
