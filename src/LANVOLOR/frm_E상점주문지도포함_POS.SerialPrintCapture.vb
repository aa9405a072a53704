Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    Dim _chargeHistoryTable As Global.System.Data.DataTable
    Dim _chargeHistoryAdapter As Global.System.Data.SqlClient.SqlDataAdapter
    Private _noteText As String
    Private _lastInput As String
    Private _isSending As Boolean
    Private _deliveryType As String
    Private _complexName As String
    Private _searchAddress As String

    Public Sub 상점_충전상세내역보기(ByVal S_선택일자 As String)
        On Error Resume Next
        If Monitoring.SessionState.Title = "" Then Exit Sub
        Dim I_매출건수 As Integer
        Dim I_건수숫자 As Integer
        Dim I_금액숫자 As Integer

        Dim S_입금일자시작 As String
        Dim S_입금일자끝 As String

        S_입금일자시작 = S_선택일자 & " 00:00:00"
        S_입금일자끝 = S_선택일자 & " 23:59:59"

        On Error Resume Next
        Monitoring.SessionState.queryText = ""
        Monitoring.SessionState.queryText = StringTable.StringTable.GetString(411692)

        If Bootstrap.Initializer.SecondCount = 1 Then
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(411710)

            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText &
                        StringTable.StringTable.GetString(411882) & Monitoring.SessionState.Title &
                        StringTable.StringTable.GetString(411920) & Monitoring.SessionState.AccountKey &
                        StringTable.StringTable.GetString(411950)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(411962)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText &
                        StringTable.StringTable.GetString(412050) & S_입금일자시작 &
                        StringTable.StringTable.GetString(412092) & S_입금일자끝 &
                        StringTable.StringTable.GetString(412132)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412144)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412186)

        Else
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412254)

            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText &
            StringTable.StringTable.GetString(412388) & Monitoring.SessionState.Title &
            StringTable.StringTable.GetString(412426) & Monitoring.SessionState.AccountKey &
            StringTable.StringTable.GetString(412456)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412468)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412628)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText &
            StringTable.StringTable.GetString(412770) & S_입금일자시작 &
            StringTable.StringTable.GetString(412812) & S_입금일자끝 &
            StringTable.StringTable.GetString(412852)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412864)
            Monitoring.SessionState.queryText = Monitoring.SessionState.queryText & StringTable.StringTable.GetString(412906)
        End If

        If DataAccess.Connections.SqlConnections.DbConnection1.GetDatatable(Monitoring.SessionState.queryText, _chargeHistoryAdapter, _chargeHistoryTable) = False Then _
                Exit Sub

        GetTotalsGrid().DataSource = _chargeHistoryTable
        Dim itable As Integer
        itable = GetTotalsGrid().RowCount

        If itable < 1 Then Exit Sub

        GetTotalsGrid().Columns(StringTable.StringTable.GetString(412974)).DefaultCellStyle.Format = StringTable.StringTable.GetString(412986)
        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413018)).DefaultCellStyle.Format = StringTable.StringTable.GetString(413026)
        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413054)).DefaultCellStyle.Format = StringTable.StringTable.GetString(413066)

        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413094)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413102)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413110)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        I_매출건수 = 0
        I_건수숫자 = 0

        I_금액숫자 = 0

        GetTotalsGrid().Columns(StringTable.StringTable.GetString(413122)).DefaultCellStyle.Alignment =
            DataGridViewContentAlignment.MiddleLeft

        GetTotalsGrid().Columns(0).Width = 100
        GetTotalsGrid().Columns(1).Width = 120
        GetTotalsGrid().Columns(2).Width = 70
        GetTotalsGrid().Columns(3).Width = 100
        GetTotalsGrid().Columns(4).Width = 100
        GetTotalsGrid().Columns(5).Width = 300
        GetTotalsGrid().ClearSelection()
    End Sub
    Public Sub 천안_예외지역검사(ByRef S_연동구분동_예외처리 As String)
        Dim S_아파트명 As String = ApartmentName
        Dim S_동 As String = DongName

        If S_동 = StringTable.StringTable.GetString(413130) Then
            If S_아파트명.IndexOf(StringTable.StringTable.GetString(413148)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413166)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413192)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413210)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413236)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413254)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413280)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413298)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413324)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413342)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413368)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413386)
            End If
        ElseIf S_동 = StringTable.StringTable.GetString(413412) Then
            If S_아파트명.IndexOf(StringTable.StringTable.GetString(413430)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413448)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413474)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413492)
            ElseIf S_아파트명.IndexOf(StringTable.StringTable.GetString(413518)) >= 0 Then
                S_동 = StringTable.StringTable.GetString(413536)
            Else

            End If
        End If

        S_연동구분동_예외처리 = S_동
    End Sub
    Public Sub POS_Serial_프린트로부터_주소와_전화를_가져온경우()
        Dim S As String
        Dim PLC위도경도사용 As Boolean
        Dim 전화위도 As String
        Dim 전화경도 As String
        Dim dataxmlprint As String

        If _isSending = False Then
            dataxmlprint = Monitoring.SessionState.ConnectionManager.GetDataXml
        Else
            dataxmlprint = _lastInput
        End If

        If dataxmlprint = StringTable.StringTable.GetString(413562) Then

        Else
            MatchStatus = 0
            If dataxmlprint = "" Then
                dataxmlprint = Monitoring.SessionState.PreviousData
            End If

            _lastInput = dataxmlprint

            POS_선택변수_초기화_202004020_1()
            _kakaoOrderSource = dataxmlprint

            _orderSlipNo = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413622))
            ExtraNote = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413634))

            RawPhoneNumber = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413648))
            _mapDetail = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413664))

            _buildingNumber = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413678))
            '' 번지로 수정

            _deliveryType = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413696))
            _complexName = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413714))

            If ExtraNote = "" Then  '' 전화가 없을경우
                Exit Sub
            End If

            If ExtraNote.Trim <> "" And Monitoring.SessionState.Title = StringTable.StringTable.GetString(413734) Then
                Dim S_전화 As String = ""
                GeoService.TextHelpers.ReplacePlaceholders(ExtraNote, S_전화)
                ExtraNote = S_전화
            End If

            DataAccess.SettingsLoader.ResetState2()

            전화위도 = ""

            전화경도 = ""
            PLC위도경도사용 = False

            If _deliveryType = StringTable.StringTable.GetString(413752) Then

                Dim MA2 As String = ""
                Dim MA1 As String = ""
                MA2 = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413776))
                MA1 = ApplicationExit.ValueConverter.Parsing_Tag(dataxmlprint, StringTable.StringTable.GetString(413794))

                전화위도 = MAPCoordinate520(MA2)
                전화경도 = MAPCoordinate520(MA1)
                PLC위도경도사용 = True
            ElseIf Monitoring.SessionState.PrintAreaTableKind = 1 Then
                Exit Sub
            End If

            If ExtraNote Is Nothing Then ExtraNote = ""
            ExtraNote =
                ExtraNote.Replace(StringTable.StringTable.GetString(413812),
                                   StringTable.StringTable.GetString(413820)).Trim

            _noteText = ExtraNote

            If _orderSlipNo.Length > 8 Then

                If Mid(_orderSlipNo, 1, 1) = StringTable.StringTable.GetString(413826) Or
                        Mid(_orderSlipNo, 1, 1) = StringTable.StringTable.GetString(413832) Then
                Else
                    _orderSlipNo = ""

                End If
            Else

            End If


            If _orderSlipNo = "" Or ExtraNote = "" Then
                If dataxmlprint.Length > 100 Then

                    POS_오류자료저장하기(_lastInput)
                End If

            Else


                S = ""

                S = S & StringTable.StringTable.GetString(413838)

                S = S & StringTable.StringTable.GetString(413922) &
                      Monitoring.SessionState.AccountKey & StringTable.StringTable.GetString(413940) &
                      Monitoring.SessionState.Title & StringTable.StringTable.GetString(413974)
                S = S & StringTable.StringTable.GetString(414070) &
                      _orderSlipNo.Replace(StringTable.StringTable.GetString(414196), "").Replace("'", "''") &
                      StringTable.StringTable.GetString(414202)

                Dim SSS As String = ""
                SSS = DataAccess.Connections.SqlConnections.DbConnection1.GetOneValue(S)

                If SSS <> "" Then


                    Exit Sub
                End If

                _searchAddress = ""
                RemainderAddress = ""
                MapXCache = ""
                EndCoordinate = ""
                DongName = ""
                DetailAddress = ""
                Monitoring.SessionState.LastResult = ""

                RoadAddress = ""
                BuildingAddress = ""

                DataAccess.SettingsLoader.IsEnabled = False

                If DataAccess.SettingsLoader.IsEnabled = True Then
                    MapXCache = DataAccess.SettingsLoader.ErrorText : EndCoordinate = DataAccess.SettingsLoader.SecondaryKey
                    RoadAddress = DataAccess.SettingsLoader.ClientName : BuildingAddress = DataAccess.SettingsLoader.ClientEmail
                    RemainderAddress = DataAccess.SettingsLoader.Label

                    If DataAccess.SettingsLoader.ClientEmail <> "" Then DetailAddress = _noteText.Replace(DataAccess.SettingsLoader.ClientEmail, "")
                    If DataAccess.SettingsLoader.ClientName <> "" Then DetailAddress = _noteText.Replace(DataAccess.SettingsLoader.ClientName, "")
                    If DataAccess.SettingsLoader.Label <> "" Then DetailAddress = DetailAddress.Replace(DataAccess.SettingsLoader.Label, "").Trim()
                    DetailAddress =
                        DetailAddress.Replace(StringTable.StringTable.GetString(414218), "").Trim()

                    DongName = DataAccess.SettingsLoader.CustomerCode

                    POS_Serial_해당내용을_고객관리주문전표에저장하기_170908()

                Else

                    If _orderSlipNo <> "" Or ExtraNote <> "" Then
                        POS_선택_연동_전화_주소검색하기_신주소_구주소_구분을먼저한다_20190401()
                        If MatchStatus = 0 Then
                            If _orderSlipNo.Trim = "" Then
                                POS_오류자료저장하기(_lastInput)
                                Exit Sub
                            End If
                        Else

                        End If
                        If _orderSlipNo = "" Or ExtraNote = "" Then
                        Else

                            If _deliveryType = StringTable.StringTable.GetString(414226) And
                                                              전화경도 <> "" And 전화위도 <> "" Then

                                MapXCache = 전화위도
                                EndCoordinate = 전화경도
                            End If
                            POS_Serial_해당내용을_고객관리주문전표에저장하기_170908()
                        End If

                        If _lastInput.Length > 20 Then
                            If _lastInput.IndexOf(StringTable.StringTable.GetString(414250)) >=
                                0 Then

                                POS_오류자료저장하기(_lastInput)
                            End If
                        End If


                    Else
                        POS_오류자료저장하기(_lastInput)
                    End If
                End If
            End If

        End If
    End Sub

End Class
End Namespace
