Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Private Shared Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Public Sub 호출하기_20201211()
        Dim s매장명 As String = StoreNames(0)
        Dim SqlStmt As String = ""

        Dim s판매일자 As String = DataAccess.Connections.SqlConnections.DbConnection1.GetSqlDateTime2()
        Dim sOrderID As String = OrderNumbers(0)


        SqlStmt = ""
        SqlStmt &= " Insert into A1_Request " & vbCrLf
        SqlStmt &= "" & vbCrLf
        SqlStmt &= "("
        SqlStmt &= "OrderID, RegDate, Status " & vbCrLf
        SqlStmt &= ",CustName, CustTel1, CustTel2 " & vbCrLf
        SqlStmt &= ",Destination, Km, Toll " & vbCrLf
        SqlStmt &= ",Payment " & vbCrLf
        SqlStmt &= ",CustCarNum, MapX, MapY " & vbCrLf
        SqlStmt &= ",Jangryang, JangryangAmt, Request " & vbCrLf
        SqlStmt &= ",AssignDestination, HyunjangDestination, StName " & vbCrLf
        SqlStmt &= ",RCode, Pub_X, Pub_Y " & vbCrLf
        SqlStmt &= ",HyunjangName, HyunjangComment, HyunjangPayment" & vbCrLf
        SqlStmt &= ",DriverID, ActionType " & vbCrLf
        SqlStmt &= ")"
        SqlStmt &= " values ( " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.CustomerName) & "', " & vbCrLf

        Dim nMarkPos As Integer
        Dim s메뉴명 As String
        Dim nAddrPos As Integer

        If AddressLines(0).Trim() <> "" Then
            If _menuNames(0).Trim() <> "" Then
                nMarkPos = _menuNames(0).IndexOf("@")
                s메뉴명 = _menuNames(0).Replace("@", "").Trim()
                If s메뉴명.Trim() <> "" Then
                    nAddrPos = s메뉴명.IndexOf(AddressLines(0))
                    If nAddrPos < 0 Then
                        If nMarkPos = 0 Then
                            _menuNames(0) = AddressLines(0).Trim() & s메뉴명
                        Else
                        End If
                    End If
                End If
            End If
        End If

        If OrderKinds(0) = 0 Then
            If OrderIds(0) <> 0 Then
                SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & " (" & Format(OrderIds(0), "#,##0") & ")', " & vbCrLf
            Else
                SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & "', " & vbCrLf
            End If
        Else
            If ItemCounts(0) > 0 Then
                If OrderIds(0) <> 0 Then
                    SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & " (" & Format(OrderIds(0), "#,##0") & ") " & EscapeSqlText(OrderNumbers(0)) & "', " & vbCrLf
                Else
                    SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & " " & EscapeSqlText(OrderNumbers(0)) & "', " & vbCrLf
                End If
            Else
                If OrderIds(0) <> 0 Then
                    SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & " (" & Format(OrderIds(0), "#,##0") & ")', " & vbCrLf
                Else
                    SqlStmt = SqlStmt & "'" & EscapeSqlText(_menuNames(0)) & "', " & vbCrLf
                End If
            End If
        End If

        SqlStmt &= "" & StoreCodes(0) & ", " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.Title) & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.Title) & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.Author) & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.Category) & "', " & vbCrLf

        Select Case DeliveryTypes(0)
            Case 3
                If _callFlags(0) Then
                    SqlStmt &= "2000, " & vbCrLf
                    SqlStmt &= "50, " & vbCrLf
                    SqlStmt &= "2000, " & vbCrLf
                Else
                    If ZoneTypes(0) = 1 Then
                        SqlStmt &= "4000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "4000, " & vbCrLf
                    Else
                        SqlStmt &= "3000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "3000, " & vbCrLf
                    End If

                End If

            Case 2
                If _callFlags(0) Then
                    SqlStmt &= "2500, " & vbCrLf
                    SqlStmt &= "50, " & vbCrLf
                    SqlStmt &= "2500, " & vbCrLf
                Else
                    If ZoneTypes(0) = 1 Then
                        SqlStmt &= "4000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "4000, " & vbCrLf
                    Else
                        SqlStmt &= "3000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "3000, " & vbCrLf
                    End If
                End If
            Case Else
                If _callFlags(0) Then
                    SqlStmt &= "3500, " & vbCrLf
                    SqlStmt &= "50, " & vbCrLf
                    SqlStmt &= "3500, " & vbCrLf
                Else
                    If ZoneTypes(0) = 1 Then
                        SqlStmt &= "4000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "4000, " & vbCrLf
                    Else
                        SqlStmt &= "3000, " & vbCrLf
                        SqlStmt &= "100, " & vbCrLf
                        SqlStmt &= "3000, " & vbCrLf
                    End If
                End If
        End Select


        If StoreCallFlags(0) Then
            SqlStmt &= "" & StoreCodes(0) & ", " & vbCrLf
        Else
            SqlStmt &= "Reqi(" & RequestCodes(0) & "), " & vbCrLf
        End If

        SqlStmt &= "'" & EscapeSqlText(StoreNames(0)) & "', " & vbCrLf
        SqlStmt &= "'" & ReceiverNames(0).Replace("'", "''") & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(ReceiverPhones(0)) & "', " & vbCrLf

        SqlStmt &= "" & ItemCounts(0) & ", " & vbCrLf

        If StoreCallFlags(0) Then

            SqlStmt &= "'가맹점콜', " & vbCrLf

            If PaymentTypes(0) = 3 Then
                SqlStmt &= "" & PaymentAmounts(0) & ", " & vbCrLf
            Else
                SqlStmt &= "'가맹점콜', " & vbCrLf
            End If

        Else


            SqlStmt &= "'" & "일반콜" & "', " & vbCrLf
            SqlStmt &= "'" & "선착순" & "', " & vbCrLf

        End If

        SqlStmt &= "'" & EscapeSqlText(CarNumbers(0)) & "', " & vbCrLf
        SqlStmt &= "" & Monitoring.SessionState.Label1 & ", " & vbCrLf
        SqlStmt &= "" & Monitoring.SessionState.Label2 & ", " & vbCrLf

        SqlStmt &= "'', " & vbCrLf


        SqlStmt &= "" & BaseFees(0) & ", " & vbCrLf


        If _callFlags(0) Then

            SqlStmt &= "" & OrderIds(0) & ", " & vbCrLf    '창용할증
        Else
            If ZoneTypes(0) = 1 Then
                SqlStmt &= "" & OrderIds(0) & ", " & vbCrLf    '창용할증
            Else

                SqlStmt &= "" & OrderIds(0) & ", " & vbCrLf    '창용할증
            End If

        End If
        SqlStmt &= "" & ExtraFee & ", " & vbCrLf
        SqlStmt &= "" & DeliveryFees(0) & ", " & vbCrLf
        SqlStmt &= "" & DeliveryFees(0) & ", " & vbCrLf
        SqlStmt &= "0 ,  " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.CardPhone) & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(Monitoring.SessionState.CardPhone) & "', " & vbCrLf 'PayCardTel
        SqlStmt &= "" & DistanceValues(0) & ", " & vbCrLf
        SqlStmt &= "'" & MemoTexts(0).Replace("'", "''") & "', " & vbCrLf
        SqlStmt &= "'" & RequestMemos(0).Replace("'", "''") & "', " & vbCrLf
        SqlStmt &= "" & RiderCodes(0) & ", " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(ShopNames(0)) & "', " & vbCrLf 'StName
        If RequestTypes(0) = 0 Then
            SqlStmt &= "'일반콜', " & vbCrLf
        Else
            SqlStmt &= "" & _quantityFlags(0) & ", " & vbCrLf      '가맹점 요구사항중간저장
        End If

        SqlStmt &= "'" & AddressLines(0).Replace("'", "''") & "', " & vbCrLf      '가맹점 도착지
        SqlStmt &= "'" & SenderNames(0).Replace("'", "''") & "', " & vbCrLf      '가맹점 출발지 기사에게 표시
        SqlStmt &= "'" & EscapeSqlText(StoreOrderNumbers(0)) & "', " & vbCrLf      '가맹점 주문번호
        SqlStmt &= "" & DeliveryTypes(0) & ", " & vbCrLf    '현장번호

        Dim e As Integer = 0

        Dim sTaCodNum As String
        sTaCodNum = ""
        e = 0

        If CurrentStatus = "비밀번호" Then
            CurrentStatus = "승인전"
        End If

        sTaCodNum = CurrentStatus '배차코드 입력

        SqlStmt &= "'" & EscapeSqlText(sTaCodNum) & "', " & vbCrLf
        SqlStmt &= "'" & EscapeSqlText(CurrentStatus) & "', " & vbCrLf '취소코드 저장
        SqlStmt &= "" & _welcomeShown & " " & vbCrLf

        If Monitoring.SessionState.AccountType = "관제아카" Or Monitoring.SessionState.AccountType = "미분류아카" Then
            If Monitoring.SessionState.AccountLevel = 1 And DeliveryConfig.ConnectionConfig.CurrentIndex = 1 Then
                DiscountAmount = 0
            End If
        End If


        SqlStmt &= ", " & DiscountAmount & vbCrLf
        SqlStmt &= ", " & OrderId & vbCrLf

        If IsAutoAssign = True Then
            SqlStmt &= ", '자동배차건' " & vbCrLf
        Else
            SqlStmt &= ", '' " & vbCrLf
        End If

        SqlStmt &= ", 0" & vbCrLf
        SqlStmt &= ", 'L' " & vbCrLf
        SqlStmt &= "," & "'" & EscapeSqlText(Monitoring.SessionState.CustomerName) & "'" & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", '' " & vbCrLf
        SqlStmt &= ", " & OrderId & vbCrLf

        SqlStmt &= " ) "

        If DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL(SqlStmt) <> -1 Then

        Else
            MsgBox("A1_Request insert 실패", MsgBoxStyle.Critical)
            Exit Sub
        End If

        DataAccess.Connections.SqlConnections.DbConnection1.ExecuteSQL("update A1_Request Set Status = 0 where OrderID = '' ")


        전표Push2015(s판매일자)
        DetailAddress2 = ""
        AddressDetail = ""
        _lastAmount = 0
        _lastAddress = ""
        _lastPrimaryNote = ""
        _lastSecondaryNote = ""
        Remark = ""

        _selectedIndex = 0
        _selectedCount = 0
        Note = ""
        _lastPhone = ""
        GetFaxPhoneBox().Text = ""


        OrderId = 0


    End Sub




End Class
End Namespace
