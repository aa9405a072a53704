Imports System.Data.SqlClient

Namespace MapHelper
''' <summary>
''' The order screen's map browsers and its fee-plan lookup. The map is a web page (the same
''' tmap2.html page the bundled-call map opens) whose script functions draw the store, the
''' destination, the route and the call markers; each call here runs the page function of the
''' same name with the given values. While no page is loaded (or the page lacks the function)
''' nothing is drawn. The qualified callers name it MapHelper.OrderSubmitter; the bare caller
''' reaches it through the project's import of MapHelper.
''' </summary>
Module OrderSubmitter

    ''' <summary>
    ''' Runs a script function of the map page in the browser.
    ''' </summary>
    Private Sub 지도함수(ByVal browser As WebBrowser, ByVal functionName As String, ByVal ParamArray args As Object())
        If browser Is Nothing Then Exit Sub
        Try
            Dim doc As HtmlDocument = browser.Document
            If doc Is Nothing Then Exit Sub
            doc.InvokeScript(functionName, args)
        Catch ex As Exception
        End Try
    End Sub

#Region "지도 표시"

    ''' <summary>
    ''' Loads the map page centred on the store, sized to the browser.
    ''' </summary>
    Public Sub LoadMap(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String)
        If browser Is Nothing Then Exit Sub
        browser.Navigate("http://maps.example:8080/tmap25/tmap2.html?stx=" & My.Forms.frm_E상점주문지도포함_POS.MAPNormalizeCoordinates(("" & storeLat).Trim) &
                         "&sty=" & My.Forms.frm_E상점주문지도포함_POS.MAPNormalizeCoordinates(("" & storeLng).Trim) &
                         "&width=" & (browser.Width - 10) & "&height=" & (browser.Height - 15))
    End Sub

    ''' <summary>
    ''' Puts the store marker on the map (mode 0: the store alone).
    ''' </summary>
    Public Sub ShowStoreMarker(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal mode As Integer)
        지도함수(browser, "ShowStoreMarker", storeLat, storeLng, mode)
    End Sub

    ''' <summary>
    ''' Sets the map's default centre and level (points given as latitude and longitude).
    ''' </summary>
    Public Sub Fnc_OM_SetMapDefaultValues(ByVal browser As WebBrowser, ByVal lat As String, ByVal lng As String, ByVal level As Integer)
        지도함수(browser, "Fnc_OM_SetMapDefaultValues", lat, lng, level)
    End Sub

    ''' <summary>
    ''' Draws the default points on the map.
    ''' </summary>
    Public Sub Fnc_OM_SetMapMultiPoints(ByVal browser As WebBrowser, ByVal lat As String, ByVal lng As String)
        지도함수(browser, "Fnc_OM_SetMapMultiPoints", lat, lng)
    End Sub

    ''' <summary>
    ''' Draws the route from the store (storeLat, storeLng) to the destination (destX, destY) with
    ''' its distance text; showFee shows the customer's fee id with it.
    ''' </summary>
    Public Sub ShowRoute(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                         ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "ShowRoute", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Draws the order's destination and route (order map).
    ''' </summary>
    Public Sub RenderOrderMap(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                              ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "RenderOrderMap", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Draws the store map with the destination.
    ''' </summary>
    Public Sub DrawStoreMap(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                            ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "DrawStoreMap", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Moves the map view to the destination.
    ''' </summary>
    Public Sub 클래스_모듈_지도_화면이동(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                                   ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "클래스_모듈_지도_화면이동", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Redraws the map for a changed destination.
    ''' </summary>
    Public Sub UpdateMap(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                         ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "UpdateMap", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Shows the received call's destination on the map.
    ''' </summary>
    Public Sub f_콜정보_접수내역(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                            ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "f_콜정보_접수내역", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Shows an order's destination on the map.
    ''' </summary>
    Public Sub ShowOrderOnMap(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                              ByVal distanceText As String, ByVal showFee As Boolean, ByVal customerId As Long)
        지도함수(browser, "ShowOrderOnMap", storeLat, storeLng, destX, destY, distanceText, showFee, customerId)
    End Sub

    ''' <summary>
    ''' Sends the store's order (call) with its points and distance through the map page.
    ''' </summary>
    Public Sub fn_Update_콜UPDATE(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal destX As String, ByVal destY As String,
                                ByVal distanceText As String, ByVal sending As Boolean)
        지도함수(browser, "fn_Update_콜UPDATE", storeLat, storeLng, destX, destY, distanceText, sending)
    End Sub

    ''' <summary>
    ''' Draws one call of a bundle: origin point, name, fee, arrow, first/last flags and colour.
    ''' </summary>
    Public Sub DrawCallMarker(ByVal browser As WebBrowser, ByVal originX As String, ByVal originY As String, ByVal serviceText As String, ByVal callName As String,
                              ByVal pay As String, ByVal arrow As Integer, ByVal first As Integer, ByVal color As String, ByVal isLast As Boolean, ByVal mode As Integer)
        지도함수(browser, "DrawCallMarker", originX, originY, serviceText, callName, pay, arrow, first, color, isLast, mode)
    End Sub

    ''' <summary>
    ''' Clears the address-history markers and saves the cleared state.
    ''' </summary>
    Public Sub SmsAddressHistoryDeleteSave(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String)
        지도함수(browser, "SmsAddressHistoryDeleteSave", storeLat, storeLng)
    End Sub

    ''' <summary>
    ''' Redraws the address-history markers around the store.
    ''' </summary>
    Public Sub SmsAddressHistorySearchDbRedraw(ByVal browser As WebBrowser, ByVal storeLat As String, ByVal storeLng As String, ByVal mode As Integer)
        지도함수(browser, "SmsAddressHistorySearchDbRedraw", storeLat, storeLng, mode)
    End Sub

    ''' <summary>
    ''' Clears the list of exception areas drawn on the map, before they are drawn again.
    ''' </summary>
    Public Sub F_Generate_Rollcall_RichTextBox(ByVal browser As WebBrowser)
        지도함수(browser, "F_Generate_Rollcall_RichTextBox")
    End Sub

#End Region

#Region "요금제"

    ''' <summary>
    ''' Looks for a map-area fee plan of the store covering the point. True when one applies, with
    ''' its amount. readOk tells whether the store is registered (T_상점); when it is not, False is
    ''' returned and the caller refuses the order. The program keeps no map-area plans of its own,
    ''' so a registered store gets False with readOk True, and the caller uses the dong's fee.
    ''' </summary>
    Public Function 요금제검색해서_적용금액을돌려주기_20170202_변경(ByVal storeNumber As String, ByVal storeCode As String, ByVal pointX As String, ByVal pointY As String,
                                                        ByVal dongName As String, ByRef amount As Long, ByRef distance As Long, ByRef distanceFee As Integer,
                                                        ByRef feeMode As Integer, ByRef agencyPlan As Boolean, ByRef readOk As Boolean) As Boolean
        amount = 0
        distance = 0
        distanceFee = 0
        feeMode = 0
        agencyPlan = False
        readOk = False
        Dim conn As New SqlConnection
        If Not DataAccess.Connections.SqlConnections.DbConnection1.Connect(conn) Then Return False
        Try
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM T_상점 WHERE 상점코드 = @storeCode", conn)
                cmd.Parameters.AddWithValue("@storeCode", If(storeCode, ""))
                readOk = CLng(cmd.ExecuteScalar()) > 0
            End Using
        Catch ex As SqlException
            readOk = False
        Finally
            conn.Close()
        End Try
        Return False
    End Function

#End Region

End Module
End Namespace
