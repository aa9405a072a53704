Imports System.IO
Imports System.Reflection
Imports LANVOLOR

''' <summary>
''' The order list's slip menu, and the slip, bundle and column-order jobs that read the grid the
''' order list fills. The list's query is hidden, so each test binds its rows to that grid, where the
''' list puts them.
''' </summary>
<Collection("program")>
Public Class SlipMenuTests

    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Sub ListRows(f As frm_E상점주문지도포함_POS, columns As String(), ParamArray rows As Object()())
        Dim t As New DataTable
        For Each c In columns
            t.Columns.Add(c)
        Next
        For Each r In rows
            t.Rows.Add(r)
        Next
        f.OrderListGrid.DataSource = t
        Application.DoEvents()
    End Sub

    ' A row as the list's query gives it (its SQL is hidden): the query's columns, in the list's
    ' order, go to the list's source grid, and the list's fill copies them, by place, to the list.
    Private Shared Sub QueryRow(f As frm_E상점주문지도포함_POS, values As Dictionary(Of String, String))
        Dim t As New DataTable
        For Each c As DataGridViewColumn In f.OrderListGrid.Columns
            t.Columns.Add(c.Name)
        Next
        t.Columns.Add("끝")
        Dim r = t.NewRow()
        For Each v In values
            r(v.Key) = v.Value
        Next
        t.Rows.Add(r)
        f.접수내역리스트_SourceDataGrid.DataSource = t
        f.전표_주문_1_접수내역_경과시간_주문수정_배달대행접수하기_표시하기_20230629()
        f.OrderListGrid.CurrentCell = f.OrderListGrid.Rows(0).Cells("번호")
        Raise(f.OrderListGrid, "OnCellClick", New DataGridViewCellEventArgs(f.OrderListGrid.CurrentCell.ColumnIndex, 0))
        Application.DoEvents()
    End Sub

    ' A click on a stage-3 row opens the slip menu over the list with that stage's items (the
    ' slip click runs on the same row), and the re-submission item copies that row's slip anew.
    <Fact>
    Public Sub ClickOnAnOrderRowOpensTheSlipMenuAndItsItemRuns()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                Bootstrap.Initializer.SecondCount = 1
                LoginSteps.Execute("insert into tbl_ABClocation (GRP_CODE, call_No) values ('g1', 8801)")
                LoginSteps.Execute("insert into tbl_ABCjunpyo (call_No, 주문구분, 도착지) values (8801, '배달', '역삼동 1')")
                f.InputTextBox.Text = "문앞"
                QueryRow(f, New Dictionary(Of String, String) From {{"cSEQ", "12345"}, {"Header1", "배달"}, {"Header2", "8801"}, {"번호", "8801"}, {"순서", "3"}, {"상태", "배차"}, {"마트고객번호", "m1"}})

                Assert.True(f.ContextMenuStrip1.Visible)
                Assert.True(f.MenuItem3.Available)
                Assert.True(f.ThirdMenuItem.Available)
                Assert.False(f.printMenuItem2.Available)
                Assert.Equal("", f.InputTextBox.Text)

                f.MenuItem3.PerformClick()
                f.ContextMenuStrip1.Close()

                Using cn As New SqlClient.SqlConnection(LoginSteps.ConnectionString), cmd As New SqlClient.SqlCommand("select 도착지 from tbl_ABCjunpyo where 비고 = '재접수 배달'", cn)
                    cn.Open()
                    Assert.Equal("역삼동 1", cmd.ExecuteScalar())
                End Using
            End Using
        End Sub)
    End Sub

    ' The cash/card items of the slip menu change the payment of the clicked row's order.
    <Fact>
    Public Sub PaymentItemChangesTheClickedOrder()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                QueryRow(f, New Dictionary(Of String, String) From {{"번호", "8802"}, {"순서", "3"}, {"상태", "1"}, {"마트고객번호", "m2"}, {"nOrder", "7702"}})
                f.Mnu_Payment6.PerformClick()
                f.ContextMenuStrip1.Close()

                Assert.StartsWith(" update 콜센터배차  set S = 6 where N = ", Monitoring.SessionState.queryText)
                Assert.EndsWith(" where N_원번호 = 7702", Monitoring.SessionState.queryText)
            End Using
        End Sub)
    End Sub

    ' After a right click on a row, the re-registration item re-registers that row's completed
    ' slip; its given SELECT names one column, so the slip's read stops there and is logged.
    <Fact>
    Public Sub ReRegistrationItemReadsTheRightClickedRowsCompletedSlip()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                LoginSteps.Execute("insert into 주문전표2015 (주문전표번호, 주문상태) values (8803, '주문종료')")
                ListRows(f, {"접수_주문번호", "접수_상점번호", "접수_품목", "접수_POS_마커번지수", "접수_화물관리번호", "최종상태", "reqbetaserverip"}, New Object() {"8803", "", "", "", "", "", ""})
                f.OrderListGrid.CurrentCell = f.OrderListGrid.Rows(0).Cells(0)
                Raise(f.OrderListGrid, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                LoginSteps.Answered(Sub() f.MenuItemOne.PerformClick())
                f.ContextMenuStrip1.Close()

                Assert.StartsWith("전표번호=", Monitoring.SessionState.queryText)
            End Using
        End Sub)
    End Sub

    ' The bundle takes its calls from the order list: delivery calls in status 2 are copied
    ' into the bundle grid.
    <Fact>
    Public Sub BundleCollectsTheDeliveryCallsOfTheOrderList()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                Dim columns = {"접수상태", "배달상태_완료_취소", "주문번호", "업체명", "배달지", "배달상세", "전화번호2", "기사번호", "기사이름", "거리", "출발지", "도착지"}
                ListRows(f, columns,
                         New Object() {"배달콜", "2", "7101", "가게", "역삼동 1", "101호", "010-1", "5", "김", "1.2", "12:00", "12:30"},
                         New Object() {"배달콜", "2", "7102", "가게", "역삼동 2", "102호", "010-2", "5", "김", "0.8", "12:05", "12:40"},
                         New Object() {"주문중", "1", "7103", "가게", "역삼동 3", "", "010-3", "", "", "2.0", "", ""})
                ' The map drawing after the copy reads a pay column that nothing fills, and stops there.
                Try
                    Raise(f.BundleCallCheckBox, "OnClick", EventArgs.Empty)
                Catch ex As TargetInvocationException When TypeOf ex.InnerException Is NullReferenceException
                End Try

                Assert.Equal(2, f.GetItemGrid().RowCount)
                Assert.Equal({"7101", "7102"}, f.GetItemGrid().Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("콜번호").Value)))
                Assert.Equal("역삼동 2", f.GetItemGrid().Rows(1).Cells("지번주소").Value)
            End Using
        End Sub)
    End Sub

    ' After a header click, moving a column of the order list saves the list's column order.
    <Fact>
    Public Sub MovingAColumnOfTheOrderListSavesItsOrder()
        UiThread.Run(Sub()
            Dim saved = Path.Combine(OrderScreen.AppFolder, "conf_save02.LAST")
            Using screen As New OrderScreen()
                Dim f = screen.Form
                File.Delete(saved)
                ' The header click (row -1), which Mono's grid does not pass to OnCellMouseUp.
                GetType(frm_E상점주문지도포함_POS).GetMethod("OrderGrid_CellMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.OrderGrid, New DataGridViewCellMouseEventArgs(0, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
                f.OrderListGrid.Columns(1).DisplayIndex = 0

                Dim values = File.ReadAllText(saved).Split({","c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                ' A place for each column of the list, then the end mark 1100.
                Dim places = values.Where(Function(v) Not v.StartsWith("""")).ToArray()
                Assert.Equal(f.OrderListGrid.ColumnCount + 1, places.Length)
                Assert.Equal("1100", places.Last())
            End Using
        End Sub)
    End Sub
End Class
