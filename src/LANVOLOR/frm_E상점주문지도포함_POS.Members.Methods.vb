Imports System.Data.SqlClient
Imports DataAccess.Connections
Imports DeliveryConfig
Imports Monitoring

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

#Region " 숨김 문자열 "

    ' Hidden-string call forms of this form: like StringTable, every key answers "".
    Private Function Msg(ByVal n As Integer) As String
        Return ""
    End Function

    Private Function L_str(ByVal key As String) As String
        Return ""
    End Function

    Private Function 설정문자열(ByVal key As String) As String
        Return ""
    End Function

#End Region

    ' Today's date as the notice queries compare U_DATE1 with it.
    Private ReadOnly Property gtoDay As String
        Get
            Return Format(Now, "yyyy-MM-dd")
        End Get
    End Property

    ''' <summary>
    ''' Slot i of the area names shown by Pos_예외설정보기: the place name of row i of the store's
    ''' exception areas (GetHistoryGrid3, the rows ExceptionAreaCount counts). Slots past the last
    ''' row are blank.
    ''' </summary>
    Public Function gFn_전국권역이름배열(ByVal i As Integer) As String
        If i < 0 Or i >= GetHistoryGrid3().RowCount Then Return ""
        Return "" & GetHistoryGrid3().Rows(i).Cells("지명").Value
    End Function

    ''' <summary>
    ''' A background thread that prints the captured order text (SessionState.PendingPrintText) on
    ''' the receipt printer chosen in the printer settings. Text and printer are taken now, on the
    ''' caller's thread; the caller starts the thread.
    ''' </summary>
    Public Function CreatePrintThread() As Threading.Thread
        Dim sPrinter As String = Trim(GetPaymentComboBox().Text)
        Dim sText As String = SessionState.PendingPrintText
        Dim th As New Threading.Thread(Sub() 수신주문_영수증출력하기(sPrinter, sText))
        th.IsBackground = True
        Return th
    End Function

    Private Sub 수신주문_영수증출력하기(ByVal sPrinter As String, ByVal sText As String)
        ' A printer error skips the failing call, as in the test prints, so PrinterEnd still runs.
        On Error Resume Next
        If sText Is Nothing OrElse sText.Trim = "" Then Exit Sub
        clsUsbPrinterRaw.PrinterStart(sPrinter)
        clsUsbPrinterRaw.PrinterPrint(Chr(27) & Chr(64))
        clsUsbPrinterRaw.PrinterPrint(sText & vbCrLf)
        clsUsbPrinterRaw.PrinterPrint(Chr(27) & Chr(100) & Chr(3))
        clsUsbPrinterRaw.PrinterEnd()
    End Sub

    ''' <summary>
    ''' Kakao local keyword search for s_검색내용, returned as the JSON text that
    ''' ValueConverter.GET_JSON_FromServer_Auth reads. The customer token is the REST key and
    ''' i_반경 the search radius in metres; the store code names the caller. Any failure (no
    ''' network, refused key) answers "".
    ''' </summary>
    Public Function KAKAO_API_ALLdata_명칭검색하기_202408(ByVal s_검색내용 As String, ByVal s_인증키 As String, ByVal s_상점코드 As String, ByVal i_반경 As Integer) As String
        Try
            Dim sUrl As String = "https://dapi.kakao.com/v2/local/search/keyword.json?query=" & Uri.EscapeDataString(s_검색내용) &
                "&radius=" & i_반경 & "&size=15"
            Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create(sUrl), Net.HttpWebRequest)
            request.Headers.Add("Authorization", "KakaoAK " & s_인증키)
            request.UserAgent = "LANVOLOR/" & s_상점코드
            request.Timeout = 5000
            Using response As Net.WebResponse = request.GetResponse()
                Using reader As New IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Confirms the database login before the dispatch counts are read: one connection is opened
    ''' and closed. GetCount is 1 while the login works and 0 after a failure.
    ''' </summary>
    Private Sub DB_로그인_확인한다23()
        Dim conn As New SqlConnection()
        If SqlConnections.Database.Connect(conn) Then
            GetCount = 1
            SqlConnections.Database.Disconnect(conn)
        Else
            GetCount = 0
        End If
    End Sub

    ''' <summary>
    ''' After frm_카드결제요청금액변경_201512: when the amount was changed, the card payment request
    ''' of the selected store order and its destination amount both become SessionState.RequestAmount,
    ''' and the slip list is reloaded and pushed.
    ''' </summary>
    Public Sub 결제카드요청금액_해당금액으로변경하기_목적지금액도변경_20160614()
        If SessionState.AmountChanged = False Then Exit Sub

        Dim conn As New SqlConnection()
        If SqlConnections.Database.Connect(conn) = False Then
            MsgBox("DB 변경중 오류가 발생하였습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Using cmd As New SqlCommand("update 콜센터배차 set 카드결제요청금액 = @금액, 목적지금액 = @금액 where N_원번호 = @번호", conn)
                cmd.Parameters.AddWithValue("@금액", SessionState.RequestAmount)
                cmd.Parameters.AddWithValue("@번호", _recordId)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("DB 변경중 오류가 발생하였습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            SqlConnections.Database.Disconnect(conn)
        End Try

        전표_접수내역다시보기_20170720()
        전표Push2015(SqlConnections.Database.GetSqlDateTime2())
    End Sub

    ''' <summary>
    ''' Sends s_메세지 to the agency: one row in t_message_list from this store, then the MQTT push
    ''' that tells the agency to read it.
    ''' </summary>
    Public Sub 대리점으로메세지전송_2017(ByVal s_메세지 As String)
        Dim ctime As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Dim conn As New SqlConnection()
        If SqlConnections.DbConnection1.Connect(conn) = False Then
            MsgBox("메세지를 전송하지 못했습니다.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Using cmd As New SqlCommand("insert into t_message_list (전송시간, 구분, 대상, 기존메세지, 가산점, 도착시간, 전송상태, 비고, 결과, 작성자) " &
                                        "values (@전송시간, @구분, @대상, @메세지, '', '', '0', '', '', @작성자)", conn)
                cmd.Parameters.AddWithValue("@전송시간", ctime)
                cmd.Parameters.AddWithValue("@구분", SessionState.Title)
                cmd.Parameters.AddWithValue("@대상", Trim("" & SessionState.g_sangho1))
                cmd.Parameters.AddWithValue("@메세지", "" & s_메세지)
                cmd.Parameters.AddWithValue("@작성자", SessionState.Title)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("메세지를 전송하지 못했습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            SqlConnections.DbConnection1.Disconnect(conn)
        End Try

        메세지전송push(ctime)
    End Sub

    ''' <summary>
    ''' Fee under the agency's own plan (Index 1): the amount the agency set for the selected
    ''' district, plus the owner surcharge when that session flag is set. The distance is shown but
    ''' not charged. No amount for the district leaves the fee at 0.
    ''' </summary>
    Sub 요금제_대리점_지정요금제인경우_거리계산_요금표시()
        AmountLabel.Text = Format(SessionState.CurrentDistance, "############0")
        SessionState.CalculatedFee = 0

        Dim L_대리점지정금액 As Long = 0
        해당동에_설정된_금액을_읽어오기(GetCustomerComboBox().Text.Trim, L_대리점지정금액)

        If L_대리점지정금액 > 0 Then
            If SessionState.gint_계산금액에_추가금을더하기 Then
                SessionState.CalculatedFee = L_대리점지정금액 + SessionState.OwnerSurcharge
            Else
                SessionState.CalculatedFee = L_대리점지정금액
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fee under the band plan (거리요금구간설정 1): the base fee plus the extra fee of the band
    ''' that holds the distance, from the bands 거리요금구간설정금액읽기 loaded (start inclusive, end
    ''' exclusive), plus the owner surcharge when that session flag is set.
    ''' </summary>
    Sub 요금제_거리계산_구간요금제인경우_요금제표시_GI_거리요금구간설정1_인경우()
        AmountLabel.Text = Format(SessionState.CurrentDistance, "############0")
        SessionState.CalculatedFee = 0

        Dim L_구간추가요금 As Long = 0
        For i As Integer = 0 To 99
            If ConnectionConfig.DistanceBandEnds(i) > ConnectionConfig.DistanceBandStarts(i) Then
                If SessionState.CurrentDistance >= ConnectionConfig.DistanceBandStarts(i) And SessionState.CurrentDistance < ConnectionConfig.DistanceBandEnds(i) Then
                    L_구간추가요금 = ConnectionConfig.DistanceBandFees(i)
                    Exit For
                End If
            End If
        Next

        If SessionState.gint_계산금액에_추가금을더하기 Then
            SessionState.CalculatedFee = SessionState.BaseFee + L_구간추가요금 + SessionState.OwnerSurcharge
        Else
            SessionState.CalculatedFee = SessionState.BaseFee + L_구간추가요금
        End If
    End Sub

End Class
End Namespace
