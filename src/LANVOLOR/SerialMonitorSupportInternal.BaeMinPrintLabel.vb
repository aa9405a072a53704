' Provides two helpers for label printing: a time-windowed duplicate check and a builder that
' fills a ZPL label template with store, phone, address, date and menu text. DuplicateDataCheck
' keeps its entries in _recentEntries as a tick-count prefix followed by the data, and both
' searches and prunes that list. The label builder passes the template through Base64 encoding and
' decoding before replacing its placeholders.
Imports System.Text

Imports Release.BuildInfo

Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal
    ''' <summary>
    ''' The #ticks# prefix lets the string comparison in DuplicateDataCheck stand in for a time
    ''' comparison.
    ''' </summary>
    Private _recentEntries As Collections.Generic.List(Of String)

    Private Function DuplicateDataCheck(ByVal sDataUnique As String, ByVal nTimeMaxSec As Integer) As Boolean
        Dim CurrentTime As Long
        CurrentTime = Now.Ticks
        Dim sStringCurData = "#" & CurrentTime & "#"
        ' The cutoff is in ticks: with nTimeMaxSec = 3 it lies 30,000,000 ticks before now.
        Dim TimeMax As Long = CurrentTime - (TimeSpan.TicksPerSecond * nTimeMaxSec)
        Dim sStringTimeMax As String = "#" & TimeMax & "#"

        For Each strLi As String In _recentEntries
            ' Removes at most one expired entry per call; the loop must end right away because
            ' changing the list during For Each breaks the enumeration.
            If strLi.CompareTo(sStringTimeMax) < 0 Then
                _recentEntries.Remove(strLi)
                Exit For
            ElseIf strLi.IndexOf(sDataUnique) >= 0 Then
                Return True
            End If
        Next

        ' Unseen data is recorded with the current time and reported as not a duplicate.
        _recentEntries.Add(sStringCurData & sDataUnique)
        Return False

    End Function

    Private Function EncodeBase64(ByVal plainText As String) As String
        Try
            Dim plainTextBytes As Byte() = Encoding.UTF8.GetBytes(plainText)
            Return Convert.ToBase64String(plainTextBytes)
        Catch e As Exception
            Return ""
        End Try
    End Function

    Private Function DecodeBase64(ByVal szBase64 As String) As String
        Try
            Dim base64EncodedBytes As Byte() = Convert.FromBase64String(szBase64)
            Return Encoding.UTF8.GetString(base64EncodedBytes)
        Catch e As Exception
            Return ""
        End Try
    End Function


    Public Function BaeMinPrintDataGet(
                            sStoreName As String,
                            sAddressJibun As String,
                            sAddressRoad As String,
                            sTel As String,
                            sPrice As String,
                            sMenuCountPrice1 As String,
                            sMenuCountPrice2 As String,
                            sMenuCountPrice3 As String) As String
        ' The ZPL template (^XA to ^XZ) is encoded here and decoded below, so the text whose
        ' placeholders get replaced is the template itself.
        Dim sPrintDataOrg As String = EncodeBase64("^XA^LH0,0 ^FO 265, 5 ^A0R,35,25 ^FD<-쓰기 변수0^FS
        ^FO327,45 ^A0R,19,22^FD<-쓰기 변수1, 날짜 등 ^FS
        ^FO375,25^A0R,21,21,Font ^FD<-쓰기 변수2^FS
        ^FO428,25^A0R,21,21,Font ^FD<-쓰기 변수3^FS
        ^CI28^FO280,25^A@R,25,23,Font ^FD<아메리카노,1000원^FS^CI28
        ^XZ")
        Dim sDate As String
        Dim sDayOfWeek As String

        Dim sPrintData As String = DecodeBase64(sPrintDataOrg)
        ' The store name fills variable 0, the phone number variable 2 and sAddressJibun variable
        ' 3.
        sPrintData = sPrintData.Replace("^FD<-쓰기 변수0", "^FD" & sStoreName)
        sPrintData = sPrintData.Replace("<-쓰기 변수3", sAddressJibun)
        sPrintData = sPrintData.Replace("<-쓰기 변수4", sAddressRoad)
        sPrintData = sPrintData.Replace("<-쓰기 변수2", sTel)

        ' Takes the first 16 characters of GetTimestamp; each space in them then gets the weekday
        ' in parentheses, so a date and time split by one space become date (월) time.
        sDate = GetTimestamp().Substring(0, 16)
        sDayOfWeek = ""
        Select Case Now.DayOfWeek
            Case DayOfWeek.Sunday
                sDayOfWeek = "일"
            Case DayOfWeek.Monday
                sDayOfWeek = "월"
            Case DayOfWeek.Tuesday
                sDayOfWeek = "화"
            Case DayOfWeek.Wednesday
                sDayOfWeek = "수"
            Case DayOfWeek.Thursday
                sDayOfWeek = "목"
            Case DayOfWeek.Friday
                sDayOfWeek = "금"
            Case DayOfWeek.Saturday
                sDayOfWeek = "토"
        End Select
        sDate = sDate.Replace(" ", " (" & sDayOfWeek & ") ")

        sPrintData = sPrintData.Replace("<-쓰기 변수1, 날짜 등", sDate)
        ' The first menu line replaces the sample item entry of the template.
        sPrintData = sPrintData.Replace("<아메리카노,1000원", sMenuCountPrice1)
        sPrintData = sPrintData.Replace("<메뉴2>", sMenuCountPrice2)
        sPrintData = sPrintData.Replace("<메뉴3>", sMenuCountPrice3)
        sPrintData = sPrintData.Replace("<가격>", sPrice)

        Return sPrintData
    End Function

End Class
End Namespace
