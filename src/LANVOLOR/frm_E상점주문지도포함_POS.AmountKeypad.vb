' Handles the amount keypad of this POS order form, plus two helpers for search words and error
' logging. The key handlers read the key from the fourth character of the pressed control's Name.
' They rebuild the comma-grouped amount in QuantityInput and call POS_금액입력_숫자선택_20171204 to swap
' button images for each press phase. QuantityInput's text is the shared state, and an empty value
' or "￦0" counts as no amount. That test decides whether C resets the amount to "￦0" or closes the
' keypad panel. POS_에서넘어온_변수를_금액으로_변경 turns the same text into a number in SessionState.
Imports Monitoring
Imports DataAccess.Connections

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves each bracketed part of a search word behind the plain text, but only in Mode 1 and
    ''' only for words longer than three characters. Example: "(주)식당" gives outside "식당" and inside
    ''' "(주)", so the result is "식당(주)".
    ''' </summary>
    Sub POS_2단어검색_괄호제외하기(ByRef S_검색단어_괄호제외 As String)

        If Mode <> 1 Then
            Exit Sub
        End If

        If S_검색단어_괄호제외.Length > 3 Then
            '(주)식당-제외 로직
            Dim V_괄호안 As String = ""
            Dim V_괄호밖 As String = ""
            ' Stays True from an opening bracket up to and including the next closing one, so both
            ' brackets go into V_괄호안. A "(" with no ")" sends the rest of the word inside, so
            ' "ab(cd" becomes "ab" plus "(cd" and comes back unchanged.
            Dim V_시작가능 As Boolean = False
            For v_loop As Integer = 1 To S_검색단어_괄호제외.Length
                If Mid(S_검색단어_괄호제외, v_loop, 1) = "(" Then
                    V_시작가능 = True
                End If
                If V_시작가능 = True Then
                    V_괄호안 = V_괄호안 & Mid(S_검색단어_괄호제외, v_loop, 1)
                Else
                    V_괄호밖 = V_괄호밖 & Mid(S_검색단어_괄호제외, v_loop, 1)
                End If
                If Mid(S_검색단어_괄호제외, v_loop, 1) = ")" Then
                    V_시작가능 = False
                End If
            Next
            ' A word with no "(" is left exactly as passed in, untrimmed.
            If V_괄호안 <> "" Then
                ' The text outside the brackets is kept in order. Trim drops the space
                ' left in front once a leading bracket part is gone.
                S_검색단어_괄호제외 = (V_괄호밖 & "" & V_괄호안).Trim
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts the amount shown in QuantityInput to a number kept in
    ''' SessionState.V_거꾸로입력의_숫자_test.
    ''' </summary>
    Sub POS_에서넘어온_변수를_금액으로_변경()
        SessionState.V_거꾸로입력의_숫자_test = 0
        Dim S_변환테스트 As String
        S_변환테스트 = QuantityInput.Text
        ' Val stops at the first character that cannot be part of a number, so the grouping commas
        ' must go first. "12,500" would give 12, while "12500" gives 12500. Empty text gives
        ' Val("") = 0.
        If S_변환테스트 <> "" Then S_변환테스트 = Replace(QuantityInput.Text, ",", "").Trim
        SessionState.V_거꾸로입력의_숫자_test = Val(S_변환테스트)
    End Sub

    ''' <summary>
    ''' Stores an XML text in occupation_error, tagged with the logged-in POS code and the form's
    ''' Title, with the database's now() as the time.
    ''' </summary>
    Sub POS_오류자료저장하기(PS_XML As String)

        Dim strSQL As String = ""
        ' Backslashes are doubled and then single quotes are doubled in each value, so its text
        ' stays inside its single-quoted literal. '1업체포함POS' is a fixed kind value.
        strSQL = "INSERT INTO occupation_error( " &
            "업소종류, 업소코드, 영역, XML, 등록일 " &
            ") VALUES " &
            "('1업체포함POS', '" & Replace(Replace(SessionState.V_로그인POS코드, "\", "\\"), "'", "''") & "', '" & Replace(Replace(SessionState.Title, "\", "\\"), "'", "''") & "', '" & Replace(Replace(PS_XML, "\", "\\"), "'", "''") & "', now()) "

        ' A result of -1 is treated as failure, and in both cases the method ends with nothing
        ' returned to the caller.
        If SqlConnections.DbConnection1.ExecuteSQL(strSQL) = -1 Then
            Exit Sub
        End If

    End Sub

    Private Sub OnBackgroundClick(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnBackgroundLeave(sender As Object, e As EventArgs)

    End Sub

    'E숫자판_Menu버튼_Click[01]
    Private Sub OnShowKeypadClick(sender As Object, e As EventArgs)
        ' Raises the keypad panel above other controls and lets pending window messages run before
        ' it is shown. It then applies the kind 0 images and hides the item and button panels
        ' behind it.
        MapPanel4.BringToFront()
        System.Windows.Forms.Application.DoEvents()
        MapPanel4.Visible = True
        POS_금액입력_숫자선택_20171204("C", 0)
        GetItemPanel().Visible = False
        GetButtonPanel5().Visible = False

    End Sub

    'E상세_숫자0~9_입력_Click[02]
    Private Sub OnAmountTextFormat(sender As Object, e As EventArgs)
        ' Appends the pressed control's Text to the digits without commas and regroups them, so
        ' "123" plus "4" gives 1234, shown as "1,234". Format with "#,###" turns 0 into an empty
        ' string, so "0" on empty input shows nothing.
        Dim S_keydat As String = QuantityInput.TextNoComma
        QuantityInput.Text = Format(Val(S_keydat & sender.Text), "#,###")
    End Sub

    Private Sub OnSpareClick(sender As Object, e As EventArgs)

    End Sub

    '숫자판 클리어버턴
    Private Sub OnClearAmountClick(sender As Object, e As EventArgs)
        QuantityInput.Text = ""
    End Sub


    'SE_상세_숫자판_Menu버턴기능[01]
    Private Sub _btn_E숫자패드_Click(sender As Object, e As MouseEventArgs)
        ' The key is the fourth character of the control's Name, so controls must keep that naming
        ' for the right key to be read.
        Dim S_버턴 As String = Mid(sender.Name, 4, 1)
        Dim S_버턴2 As String = Mid(sender.Name, 6, 2)

        Dim I_실행 As Integer = 0
        Dim S_다음_단어 As String = ""

        ' The kind 0 images are applied before the amount changes, and the kind 1 images follow
        ' only for keys other than C and MA.
        POS_금액입력_숫자선택_20171204(S_버턴, 0)

        S_다음_단어 = QuantityInput.TextNoComma
        If S_다음_단어 = "C" Then
            S_다음_단어 = ""
        End If

        ' C takes the same path as MA.
        If S_버턴 = "C" Then
            S_버턴 = "MA"
        End If

        ' MA works in two steps. With an amount present, it sets "￦0" and takes GetButton182's
        ' image. Pressed again on "￦0" or empty text, it only changes the GetButton6 image, this
        ' time to GetButton192's.
        If S_버턴 = "MA" Then
            If QuantityInput.Text = "" Or QuantityInput.Text = "￦0" Then
                GetButton6().Image = GetButton192().Image
            Else

                GetButton6().Image = GetButton182().Image
                QuantityInput.Text = "￦0"

            End If
        Else
            ' Appends the key to the comma-free text and regroups, so "1,200" with key 5 gives
            ' 12005, shown as "12,005".
            QuantityInput.Text = Format(Val(S_다음_단어 & S_버턴), "#,###")

            POS_금액입력_숫자선택_20171204(S_버턴, 1)
            If QuantityInput.Text = "" Or QuantityInput.Text = "￦0" Then
                GetButton6().Image = GetButton192().Image
            Else
                GetButton6().Image = MapLegendImage.Image
            End If
        End If

    End Sub

    'E수량숫자패드_숫자클리어_Click[01]
    Private Sub OnKeypadCloseMouseUp(sender As Object, e As MouseEventArgs)
        ' On mouse up, C with no amount ("" or "￦0") hides the keypad panel and closes the detail
        ' button group. Any other key, or C with an amount, only gets the kind 2 images.
        Dim S_버턴 As String = Mid(sender.Name, 4, 1)
        Dim S_버턴2 As String = Mid(sender.Name, 6, 2)

        Dim I_실행 As Integer = 0
        Dim S_다음_단어 As String = ""

        Select Case S_버턴

            Case "C"
                If QuantityInput.Text = "" Or QuantityInput.Text = "￦0" Then
                    MapPanel4.Visible = False
                    상세_p상세위치_버턴_모음_닫기_20171205()
                Else
                    POS_금액입력_숫자선택_20171204(S_버턴, 2)
                End If
            Case Else
                POS_금액입력_숫자선택_20171204(S_버턴, 2)
        End Select


    End Sub

    Private Sub OnKeypadRowClick(sender As Object, e As EventArgs)
        ' Uses the same fourth-character key rule as the other handlers and applies the kind 1
        ' images on click.
        Dim S_버턴 As String = Mid(sender.Name, 4, 1)
        Dim S_버턴2 As String = Mid(sender.Name, 6, 2)

        POS_금액입력_숫자선택_20171204(S_버턴, 1)
    End Sub

    ''' <summary>
    ''' The second argument picks one of three image sets. Callers pass 0 when the keypad opens, on
    ''' reset and at the start of a keypad click. They pass 1 on mouse down, on row click and after
    ''' a digit is entered, and 2 on mouse up. Select Case runs only the first Case that matches
    ''' S_버턴, so at most one image assignment runs per call.
    ''' </summary>
    Sub POS_금액입력_숫자선택_20171204(S_버턴 As String, I_kind0_SD_1Mo_2MD As Integer)

        Select Case I_kind0_SD_1Mo_2MD
            Case 0
                'S숫자판_클리어력[0]
                Select Case S_버턴
                    Case ""
                        GetButton9().Image = PrintPreviewImage.Image
                    Case ""
                        GetButton14().Image = MapImage.Image
                    Case ""
                        GetButton102().Image = GetButton5().Image
                    Case ""
                        GetButton7().Image = GetButton4().Image
                    Case ""
                        GetButton15().Image = GetButton32().Image
                    Case ""
                        GetButton11().Image = GetButton2().Image
                    Case ""
                        GetButton8().Image = GetButton111().Image
                    Case ""
                        CartImage.Image = MapLogoImage.Image
                    Case ""
                        GetButton16().Image = MapCompassImage.Image
                    Case ""
                        GetButton12().Image = MapOverlayImage.Image
                    Case ""
                        GetButton13().Image = ScanImage.Image
                    Case ""
                        If QuantityInput.Text = "" Or QuantityInput.Text = "" Then
                            GetButton6().Image = GetButton192().Image
                        Else
                            GetButton6().Image = MapLegendImage.Image
                        End If
                End Select
            Case 1
                'S숫자판_클리어력[1]
                Select Case S_버턴
                    Case ""
                        GetButton9().Image = DeleteImage.Image
                    Case ""
                        GetButton14().Image = LogoImage.Image
                    Case ""
                        GetButton102().Image = ReportImage.Image
                    Case ""
                        GetButton7().Image = SettingsImage.Image
                    Case ""
                        GetButton15().Image = ExitImage.Image
                    Case ""
                        GetButton11().Image = HelpImage.Image
                    Case ""
                        GetButton8().Image = HomeImage.Image
                    Case ""
                        CartImage.Image = MapPinImage.Image
                    Case ""
                        GetButton16().Image = ZoomInImage.Image
                    Case ""
                        GetButton12().Image = EditImage.Image
                    Case ""
                        GetButton13().Image = AddImage.Image
                    Case ""
                        If QuantityInput.Text = "" Or QuantityInput.Text = "" Then
                            GetButton6().Image = GetButton182().Image
                        Else
                            GetButton6().Image = RefreshImage.Image
                        End If
                End Select
            Case 2
                'S숫자판_클리어력[2]
                Select Case S_버턴
                    Case ""
                        GetButton9().Image = PrintImage.Image
                    Case ""
                        GetButton14().Image = ProductImage.Image
                    Case ""
                        GetButton102().Image = CustomerImage.Image
                    Case ""
                        GetButton7().Image = PaymentImage.Image
                    Case ""
                        GetButton15().Image = OrderImage.Image
                    Case ""
                        GetButton11().Image = ClearImage.Image
                    Case ""
                        GetButton8().Image = NextImage.Image
                    Case ""
                        CartImage.Image = BackImage.Image
                    Case ""
                        GetButton16().Image = CloseImage.Image
                    Case ""
                        GetButton12().Image = SearchImage.Image
                    Case ""
                        GetButton13().Image = SaveImage.Image
                    Case ""
                        If QuantityInput.Text = "" Or QuantityInput.Text = "" Then
                            GetButton6().Image = GetButton172().Image
                        Else
                            GetButton6().Image = SearchCartImage.Image
                        End If
                End Select
        End Select
    End Sub

    Private Sub OnKeypadResetClick(sender As Object, e As EventArgs)
        ' On reset, the key from the control's Name gets the kind 0 images.
        Dim S_버턴 As String = Mid(sender.Name, 4, 1)

        Dim I_실행 As Integer = 0
        Dim S_다음_단어 As String = ""

        POS_금액입력_숫자선택_20171204(S_버턴, 0)

    End Sub

    Private Sub OnKeypadMouseDown(sender As Object, e As MouseEventArgs)
        ' On mouse down, the key from the control's Name gets the kind 1 images.
        Dim S_버턴 As String = Mid(sender.Name, 4, 1)
        Dim S_버턴2 As String = Mid(sender.Name, 6, 2)

        POS_금액입력_숫자선택_20171204(S_버턴, 1)

    End Sub

End Class

End Namespace
