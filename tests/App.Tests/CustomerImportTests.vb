Imports System.IO
Imports System.Reflection
Imports LANVOLOR
Imports Monitoring

''' <summary>
''' The customer tab's import (actionButton32 opens Frm_고객관리_엑셀파일변환): a CSV as Excel saves it on
''' a Korean machine (code page 949) is saved where the customer form saves the same fields.
''' </summary>
<Collection("program")>
Public Class CustomerImportTests

    <Fact>
    Public Sub ImportedCustomersAreListedReadAndFoundByPhoneAsTheFormSavesThem()
        UiThread.Run(Sub()
            Using screen As New OrderScreen()
                Dim f = screen.Form
                SessionState.사용자코드 = "U24"
                Dim csv = Path.Combine(Path.GetTempPath(), "import-customers.csv")
                File.WriteAllText(csv, "전화,주소,메모" & vbCrLf & "010-2400-0001,서울 중구 세종대로 110,문 앞" & vbCrLf &
                                  "010-2400-0002,부산 해운대구 우동 1,", Text.Encoding.GetEncoding(949))
                ' The import window is modal: while it is open, read the file, save and close it.
                Dim import = Global.My.MyProject.Forms.Frm_고객관리_엑셀파일변환
                Dim preview As String = Nothing
                Dim driver As New Timer With {.Interval = 100}
                AddHandler driver.Tick, Sub()
                                            If Not import.Visible Then Return
                                            driver.Stop()
                                            import.GetType().GetMethod("파일읽기", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(import, {csv})
                                            preview = CStr(import.dgv미리보기.Rows(0).Cells("주소").Value)
                                            import.btn저장.PerformClick()
                                            import.Close()
                                        End Sub
                driver.Start()
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.actionButton32, {EventArgs.Empty})
                driver.Dispose()
                Assert.Equal("서울 중구 세종대로 110", preview)

                ' The button reloads the list (newest first); a row click reads the customer into the form.
                Dim rowClick As New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.OrderGrid, {rowClick})
                Assert.Equal({"010-2400-0002", "010-2400-0002", "부산 해운대구 우동 1"}, {f.ContactPhoneBox.Text, f.CustomerPhoneBox.Text, f.TitleLabel5.Text})

                ' The order tab's phone lookup finds an imported number.
                f.PhoneInput.Text = "010-2400-0001"
                f.고객전화번호_직접입력_검색하기()
                Assert.Equal(1, f.DiscountGrid.RowCount)
            End Using
        End Sub)
    End Sub
End Class
