Imports System.Data.SqlClient
Imports DataAccess.Connections

Namespace LANVOLOR
Public Class frmPOS연동저장
    '포스 자동 검출 시, 검출된 포스 명을 저장
    Dim 자동검출로_검출된포스명 As String = ""

    '포스 검색 후 검출된 값을 이후에 사용하기 때문에 클래스 레벨에서 관리
    Dim alReportKeyWords As ArrayList
    '등록기에 등록된 포스 리스트를 담아두는 변수
    Dim alClientPos As ArrayList
    '마지막 포스 검색을 시작한 시간, POS연동자료실시간가져오기XML에서 사용
    Dim lLastTick As Long
    '이전에 검출했던 POS연동 자료 내용을 캐싱해둔 값
    Dim sSelectedPosItemXML As String

    Public Sub New()

        '마지막 포스 검색을 시작한 시간
        lLastTick = 0
        '이전에 검출했던 POS연동 자료 내용을 캐싱해둔 값
        sSelectedPosItemXML = ""

        ' This call is required by the designer.
        Me.InitializeComponent()

    End Sub

    Public Sub 시작()
        Me.Show()
    End Sub


    Private Sub AddItemRow(ByVal sPosNickName As String, ByVal sClassName As String, ByVal sWindowText As String)
        Dim positionRow As Integer = grdItems.RowCount
        grdItems.Rows.Add()
        grdItems.Rows(positionRow).Cells("PosNickName").Value = sPosNickName
        grdItems.Rows(positionRow).Cells("Value").Value = sWindowText
        grdItems.Rows(positionRow).Cells("Classname").Value = sClassName

    End Sub
    ''' <summary>
    ''' POS RawData에서, 아이템의 값을 찾아오는 함수
    ''' </summary>
    ''' <param name="sPosData"></param>
    ''' <param name="sClassName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function 문자열찾아오기(ByVal sPosData As String, ByVal sClassName As String) As String
        Dim iStartPosition = 0
        Dim iEndPosition = 0
        Dim sTmpRes As String = Nothing

        Try
            '우선 String Start 문자 위치를 검색
            iStartPosition = sPosData.IndexOf(System.Convert.ToString("<String ID='ItemNames' Content='") + sClassName + "'>")
            If iStartPosition < 0 Then
                Return ""

            End If

            iEndPosition = sPosData.IndexOf(System.Convert.ToString("</String ID='ItemNames' Content='") + sClassName + "'>")
            If iEndPosition < 0 Then
                Return ""

            End If

            If iEndPosition <= iStartPosition Then
                Return ""

            End If

            Dim iValueStart As Integer = iStartPosition + (System.Convert.ToString("<String ID='ItemNames' Content='") + sClassName + "'>").Length
            sTmpRes = sPosData.Substring(iValueStart, iEndPosition - iValueStart)
            sTmpRes = sTmpRes.Replace("</String>", "").Replace("<String ID='ItemNames'", "")

            Return sTmpRes

        Catch ex As Exception
            Return ""

        End Try

    End Function


    Private Sub SearchPosRawDataAndAddListItem(ByVal sPOSRawdata As String, ByVal iRow As Integer)
        Dim sReportValue As String = 문자열찾아오기(sPOSRawdata, "클래스Key" & iRow & StringTable.GetString(657528))
        Dim sTmpText As String
        If sReportValue.Equals("") Then
            Exit Sub

        End If

        For iCell As Integer = 1 To 500
            sTmpText = 문자열찾아오기(sPOSRawdata, StringTable.GetString(657540) & iCell)
            If sTmpText.Equals("") Then
                Continue For

            End If
            Call AddItemRow(sReportValue, StringTable.GetString(657552) & iCell, sTmpText)
        Next

    End Sub

    ''' <summary>
    ''' 화면에 표시된 POS 자료에서 각 행을 찾아 항목들을 그리드에 추가한다.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchPosRawData()
        Dim sTmpText As String = RawDataTextBox.Text.Trim()
        Dim sLine As String

        For iRow As Integer = 1 To 500
            sLine = 문자열찾아오기(sTmpText, "<Row ID='" & iRow)
            If sLine.Equals("") Then
                Continue For

            End If

            '파싱할 게 있으면?
            SearchPosRawDataAndAddListItem(sLine, iRow)
        Next

    End Sub

    ''' <summary>
    ''' POS 연동 자료 XML을 읽어서 각 항목들을 그리드에 입력한다.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        btnCapture.Enabled = False

        RawDataTextBox.Text = "POS연동 자료 읽어오는 중..."
        Application.DoEvents()

        RawDataTextBox.Text = clsWinCapture.ReadWinAllTextXmlAndArrange("")

        Application.DoEvents()

        grdItems.RowCount = 1
        grdItems.ColumnCount = 3
        grdItems.Columns(0).Name = "PosNickName"
        grdItems.Columns(1).Name = "Value"
        grdItems.Columns(2).Name = "Classname"
        grdItems.Rows(0).Cells("PosNickName").Value = "POS 설정 항목 로딩 중..."
        Application.DoEvents()
        grdItems.Rows.Clear()

        SearchPosRawData()

        btnCapture.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 선택한 행을 전화번호 항목으로 설정한다.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 전화번호항목설정()
        If Not grdItems.SelectedRows.Count = 1 Then
            MessageBox.Show(StringTable.GetString(657680))
        Else
            Dim iRow As Integer = grdItems.SelectedRows(0).Index
            Dim sPosNickName As String = ""
            Dim sValue As String = ""
            Dim sClassName As String = ""
            Try
                sPosNickName = grdItems.Rows(iRow).Cells(StringTable.GetString(657716)).Value.ToString()
                sValue = grdItems.Rows(iRow).Cells(StringTable.GetString(657730)).Value.ToString()
                sClassName = grdItems.Rows(iRow).Cells(StringTable.GetString(657738)).Value.ToString()
            Catch ex As Exception
            End Try
            ProcessNameLabel.Text = sPosNickName
            NickNameTextBox.Text = sPosNickName
            TelItemLabel.Text = sClassName
            TelTextBox.Text = sValue
        End If
    End Sub

    Private Sub POS연동항목초기화()
        TelItemLabel.Text = ""
        TelTextBox.Text = ""
    End Sub

    Private Sub POS연락처연동항목초기화()
        AddressItemLabel.Text = ""
        AddressTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' 선택한 행을 주소 항목에 덧붙인다.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 주소항목추가()
        Dim iRow As Integer
        Dim sPosNickName, sValue, sClassName As String
        If Not grdItems.SelectedRows.Count = 1 Then
            MessageBox.Show(StringTable.GetString(657748))
        Else
            iRow = grdItems.SelectedRows(0).Index
            sPosNickName = ""
            sValue = ""
            sClassName = ""
            Try
                sPosNickName = grdItems.Rows(iRow).Cells(StringTable.GetString(657784)).Value.ToString()
                sValue = grdItems.Rows(iRow).Cells(StringTable.GetString(657798)).Value.ToString()
                sClassName = grdItems.Rows(iRow).Cells(StringTable.GetString(657806)).Value.ToString()
            Catch ex As Exception
            End Try
            ProcessNameLabel.Text = sPosNickName
            NickNameTextBox.Text = sPosNickName
            AddressItemLabel.Text += StringTable.GetString(657816) + sClassName.Trim()
            AddressTextBox.Text += StringTable.GetString(657822) + sValue.Trim()
            AddressTextBox.Text = AddressTextBox.Text.Trim()
            If AddressItemLabel.Text.Substring(0, 1).Equals(StringTable.GetString(657828)) Then
                AddressItemLabel.Text = AddressItemLabel.Text.Substring(1).Trim()
            End If
        End If
    End Sub

    Private Sub TelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelButton.Click
        TelButton.Enabled = False
        전화번호항목설정()
        TelButton.Enabled = True
    End Sub

    Private Sub AddressButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressButton.Click
        AddressButton.Enabled = False
        주소항목추가()
        AddressButton.Enabled = True
    End Sub

    ''' <summary>
    ''' SQL에 넣을 문자열을 치환한다. 실패하면 원래 문자열을 그대로 돌려준다.
    ''' </summary>
    ''' <param name="sText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SQL문자열치환(ByVal sText As String) As String
        Try
            Return sText.Replace(StringTable.GetString(657834), StringTable.GetString(657840))
        Catch ex As Exception
            Return sText
        End Try
    End Function

    Private Function 숫자변환(ByVal sText As String) As Integer
        Try
            Return System.Convert.ToInt32(sText)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' 입력된 POS 연동 정보를 DB에 저장한다.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub POS연동정보저장()
        Dim sAddressItem, sNickName, sTelItem As String
        Dim sProcessName As String = ProcessNameLabel.Text.Trim()
        sNickName = NickNameTextBox.Text.Trim()
        sTelItem = TelItemLabel.Text.Trim()
        sAddressItem = AddressItemLabel.Text.Trim()
        Dim sSql, sItemXml As String
        If sProcessName.Equals("") Then
            MessageBox.Show(StringTable.GetString(657848))
        Else
            If sNickName.Equals("") Then sNickName = sProcessName
            sItemXml = StringTable.GetString(657884) + SQL문자열치환(sNickName) + StringTable.GetString(657914)
            sItemXml = sItemXml + StringTable.GetString(657946) + SQL문자열치환(sTelItem) + StringTable.GetString(657964)
            sItemXml = sItemXml + StringTable.GetString(657984) + SQL문자열치환(sAddressItem) + StringTable.GetString(658010)
            sItemXml = sItemXml + StringTable.GetString(658038) + SQL문자열치환(Monitoring.SessionState.Title) + StringTable.GetString(658066)
            sItemXml = sItemXml + StringTable.GetString(658096) + SQL문자열치환(Monitoring.SessionState.UserId) + StringTable.GetString(658122)
            sSql = StringTable.GetString(658150)
            sSql += StringTable.GetString(658194)
            sSql += StringTable.GetString(658224)
            sSql = sSql + StringTable.GetString(658264) + SQL문자열치환(sProcessName) + StringTable.GetString(658298)
            sSql += StringTable.GetString(658306)
            sSql = sSql + StringTable.GetString(658336) + sItemXml + StringTable.GetString(658364)
            sSql += StringTable.GetString(658370)
            sSql += StringTable.GetString(658376)
            sSql += StringTable.GetString(658430)
            sSql += StringTable.GetString(658508)
            sSql += StringTable.GetString(658526)
            sSql = sSql + StringTable.GetString(658532) + SQL문자열치환(sProcessName) + StringTable.GetString(658538)
            sSql = sSql + StringTable.GetString(658546) + SQL문자열치환(sNickName) + StringTable.GetString(658552)
            sSql = sSql & "" & 0 & StringTable.GetString(658560)
            sSql += StringTable.GetString(658566)
            sSql += sItemXml
            sSql += StringTable.GetString(658572)
            sSql += StringTable.GetString(658578)
            If SqlConnections.DbConnection1.ExecuteSQL(sSql) < 1 Then
                MessageBox.Show(StringTable.GetString(658584))
            Else
                MessageBox.Show(StringTable.GetString(658612))
            End If
        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveButton.Enabled = False
        POS연동정보저장()
        SaveButton.Enabled = True
    End Sub

    Private Sub SearchTelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTelButton.Click
        If grdItems.RowCount > 0 Then
        Else
            MsgBox(StringTable.GetString(658630), MsgBoxStyle.Critical)
            Exit Sub
        End If

        For iRow As Integer = 0 To grdItems.RowCount - 1
            If CallByName("" & grdItems.Rows(iRow).Cells(1).Value, StringTable.GetString(658662), CallType.Get, TelTextBox.Text.Trim()) >= 0 Then
                grdItems.ClearSelection()
                grdItems.Rows(iRow).Selected = True
                grdItems.FirstDisplayedScrollingRowIndex = iRow
                전화번호항목설정()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub SearchAddressButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchAddressButton.Click
        If grdItems.RowCount > 0 Then
        Else
            MsgBox(StringTable.GetString(658680), MsgBoxStyle.Critical)
            Exit Sub
        End If

        For iRow As Integer = 0 To grdItems.RowCount - 1
            If CallByName("" & grdItems.Rows(iRow).Cells(1).Value, StringTable.GetString(658712), CallType.Get, AddressTextBox.Text.Trim()) >= 0 Then
                grdItems.ClearSelection()
                grdItems.Rows(iRow).Selected = True
                grdItems.FirstDisplayedScrollingRowIndex = iRow
                주소항목추가()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub TelItemLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelItemLabel.Click
        TelItemLabel.Enabled = False
        POS연동항목초기화()
        TelItemLabel.Enabled = True
    End Sub

    Private Sub AddressItemLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressItemLabel.Click
        AddressItemLabel.Enabled = False
        POS연락처연동항목초기화()
        AddressItemLabel.Enabled = True
    End Sub

    Private Sub frmPOS연동저장_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' alClientPos를 구하기 위한 함수: DB에서 포스 이름(Nickname)데이터를 담아준다.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadAllListFromXMLAndAdd()
        Dim oConn As New SqlClient.SqlConnection
        Dim oReader As SqlClient.SqlDataReader = Nothing

        Dim sSql As String = "SELECT convert(varchar(100), PK_PosProcessName) as PK_PosProcessName" + vbCrLf
        sSql = sSql + ", convert(varchar(100), FK_PosNickName) as FK_PosNickName" + vbCrLf
        sSql = sSql + "FROM POS_FormatInfo WITH(NOLOCK)" + vbCrLf
        sSql = sSql + "WHERE FK_PosNickName LIKE '%XML_DATA'" + vbCrLf

        alClientPos = New ArrayList

        Try
            SqlConnections.DbConnection1.GetReader(oConn, sSql, oReader)

            '포스 이름 담아주기
            Do While oReader.Read()
                alClientPos.Add(CallByName("" & oReader("FK_PosNickName"), StringTable.GetString(658908), CallType.Get))

            Loop

            '종료
            SqlConnections.DbConnection1.CloseReader(oConn, oReader)

        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(oConn, oReader)

        End Try

    End Sub
    ''' <summary>
    ''' alReportKeyWords를 구하기 위한 함수: 등록된 포스마다의 KeyWords를 담아준다.
    ''' </summary>
    ''' <param name="sPosNickName"></param>
    ''' <remarks></remarks>
    Private Sub ReadAllUsesKeyWordsFromSQL(ByVal sPosNickName As String)
        Dim oConn As New SqlClient.SqlConnection
        Dim oReader As SqlClient.SqlDataReader = Nothing

        Dim sSql As String = "SELECT convert(varchar(600), PK_KeyWords) as PK_KeyWords" + vbCrLf
        sSql = sSql + ", convert(varchar(10), FK_KeyWordType) as FK_KeyWordType" + vbCrLf
        sSql = sSql + StringTable.GetString(659026) + sPosNickName.Replace("'", "''") + StringTable.GetString(659060)
        sSql = sSql + StringTable.GetString(659068)
        sSql = sSql + StringTable.GetString(659098)

        alReportKeyWords = New ArrayList

        Try
            SqlConnections.DbConnection1.GetReader(oConn, sSql, oReader)

            Do While oReader.Read()
                alReportKeyWords.Add(CallByName("" & oReader("PK_KeyWords"), StringTable.GetString(659170), CallType.Get))

            Loop

            SqlConnections.DbConnection1.CloseReader(oConn, oReader)

        Catch ex As Exception
            SqlConnections.DbConnection1.CloseReader(oConn, oReader)

        End Try

    End Sub

    ''' <summary>
    ''' 백그라운드로 실행되면서 자동으로 POS 이름을 검색하는 프로세스
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainBackGroundWorker(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AutoDetector.DoWork
        Dim ProcessList As String = clsWinCapture.ReadWinAllProcessListXml()

        ' alClientPos를 구하기 위한 프로시져: DB에서 포스 이름(Nickname)데이터를 담아준다.
        Call ReadAllListFromXMLAndAdd()

        Dim tmpPosProcessName As String
        Dim tmpPosProcessData As String

        '윈도우 프로세스 목록을 차례로 스캔한다.
        For iRow As Integer = 0 To 1000
            tmpPosProcessData = 문자열찾아오기(ProcessList, "Process" + iRow.ToString())
            If Not tmpPosProcessData.Equals("") Then
                '실제 프로세스 명 구하기
                tmpPosProcessName = 문자열찾아오기(tmpPosProcessData, "Process" + iRow.ToString() + "_NAME")

                '등록된 포스 이름 목록에 해당 프로세스가 있는지 여부 체크
                If alClientPos.Contains(tmpPosProcessName) Then
                    '등록된 포스 명 과 매칭이 되면, POS KeyWords 데이터 구하기
                    Call ReadAllUsesKeyWordsFromSQL(tmpPosProcessName)

                    자동검출로_검출된포스명 = tmpPosProcessName

                    Exit For

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' POS자동검출을 백그라운드로 시작한다.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub POS자동검출()
        If AutoDetector.IsBusy Then Exit Sub

        AutoDetector.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' 파싱 및 검출한 POS 명을 반환
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function POS자동검출된POS명반환() As String
        Return 자동검출로_검출된포스명

    End Function
    ''' <summary>
    ''' 전달받은 sCurrentWinRawData에서 key들과 매칭되는 value값들을 합치는 함수
    ''' </summary>
    ''' <param name="sCurrentWinRawData"></param>
    ''' <param name="sKeys"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MergingSeveralValueFromKeysDBColumn(ByVal sCurrentWinRawData As String, ByVal sKeys As String) As String
        Dim sKeysArr() As String = Split(sKeys, " | ")
        Dim res As String = ""

        For Each sKey As String In sKeysArr
            Dim sTmp As String = 문자열찾아오기(sCurrentWinRawData, sKey).Trim()
            If sTmp.Equals("") Then
                Continue For

            End If

            res += If(res.Equals(""), "", " | ") + sTmp
            res = res.Trim()

        Next

        Return res

    End Function

    ''' <summary>
    ''' 전달받은 문자열이 전화번호의 형식인지 판단해주는 함수
    ''' </summary>
    ''' <param name="sTmpTelNumber"></param>
    ''' <returns></returns>
    ''' <remarks>input param이 전화번호의 형식이면 True, 아니면 False 리턴</remarks>
    Private Function Is_Tel_Number_Pattern(ByVal sTmpTelNumber As String) As Boolean
        Dim sNumberOnly As String = ""
        Dim iIdx As Integer = 0
        Dim sTmp As String
        For iIdx = 0 To sTmpTelNumber.Length - 1
            sTmp = sTmpTelNumber.Substring(iIdx, 1)
            Select Case sTmp
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    '숫자라면 번호에 더해준다.
                    sNumberOnly += sTmp
                Case StringTable.GetString(659302), StringTable.GetString(659308)
                    '지정된 구분 기호는 무시해준다.
                Case Else
                    '아무 숫자도, 지정된 기호도 아니라면, False 리턴
                    Return False

            End Select

        Next

        '번호의 길이가 7-12자리가 아니면, False 리턴
        If sNumberOnly.Length < 7 Or 12 < sNumberOnly.Length Then
            Return False

        End If

        '10자리를 넘는데 '0'으로 시작하지 않으면 False 리턴
        If sNumberOnly.Length > 10 Then
            If Not sNumberOnly.Substring(0, 1).Equals("0") Then
                Return False

            End If

        End If

        Return True

    End Function

    Private Function ReadPosDataAndMerging(ByVal sKeysXml As String, ByVal sFullXml As String) As String
        '주어진 KEY값 배열에 포함된 모든 형식의 KEY를 찾아서 전화번호/주소 결과값을 처리한다.
        Dim sTelKeys As String = 문자열찾아오기(sKeysXml, "전화번호KEY")
        Dim sAddressKeys As String = 문자열찾아오기(sKeysXml, "주소KEY")

        '합체!
        Dim sTelRes As String = MergingSeveralValueFromKeysDBColumn(sFullXml, sTelKeys)
        Dim sAddressRes As String = MergingSeveralValueFromKeysDBColumn(sFullXml, sAddressKeys)

        If Not Is_Tel_Number_Pattern(sTelRes) Then
            Return ""

        End If

        If sTelRes.Equals("") Then
            Return ""

        End If

        Dim sResult As String = StringTable.GetString(659356) + sTelRes + StringTable.GetString(659370)
        sResult = sResult + StringTable.GetString(659386) + sAddressRes + StringTable.GetString(659402)

        Return sResult

    End Function
    ''' <summary>
    ''' POS연동 자료 중 POS Key값들을 추출하여 조합하여 리턴해주는 함수
    ''' </summary>
    ''' <param name="sTempRawData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindPosValueFromKeysXml(ByVal sTempRawData As String) As String
        Dim sResult As String = ""
        Dim sFullResult As String = ""
        Dim sTmpKeysXml As String

        '등록된 KeyWords xml을 순환
        For Each sTmpKeysXml In alReportKeyWords

            'Key들에서 전화번호, 주소 형식에 맞는 값들만 추출하기
            sResult = ReadPosDataAndMerging(sTmpKeysXml, sTempRawData)

            '결과 값이 있으면
            If Not sResult.Equals("") Then
                Dim sTelReportMatching As String = 문자열찾아오기(sResult, "전화번호")
                Dim sAddressReportMatching As String = 문자열찾아오기(sResult, "주소")

                If Not sTelReportMatching.Equals("") And Not sAddressReportMatching.Equals("") Then
                    Return sResult

                End If

                sFullResult = sResult

            End If

        Next

        Return sFullResult

    End Function

    ''' <summary>
    ''' XML로부터 POS연동관련 값들을 추출해준다. XMLString 리턴: POS연동자료 항목들이 리턴된다.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function POS연동자료실시간가져오기XML() As String
        If clsWinCapture.PB_POS_사용중지 Then
            Return ""

        End If

        Dim CurrentRawData As String

        Dim lNowTick As Long = Date.Now.Ticks \ TimeSpan.TicksPerMillisecond
        If lNowTick - lLastTick < 100 Then
            Return sSelectedPosItemXML

        End If

        lLastTick = lNowTick

        If 자동검출로_검출된포스명.Equals("") Then
            '검출된 포스 명이 없으면 자동검출을 시작하고 빈 값을 돌려준다.
            Call POS자동검출()
            sSelectedPosItemXML = ""

            Return ""

        Else
            '지금 윈도우 상태를 대상으로, XML로 변환한다.
            CurrentRawData = clsWinCapture.ReadWinAllTextXmlAndArrange(자동검출로_검출된포스명)

            'KeywordList를 순환하면서, XML데이터를 리턴한다.
            sSelectedPosItemXML = FindPosValueFromKeysXml(CurrentRawData)

            Return sSelectedPosItemXML

        End If

    End Function

End Class
End Namespace
