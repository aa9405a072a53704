Imports System.Data.SqlClient

Namespace Accounts
''' <summary>
''' Store money on the server: the virtual account's total, the delivery-fee share and the Welcome
''' payment settings. The two procedures run on the server as stored procedures; their outputs come
''' back in the ByRef arguments, which keep their values when the call fails. The qualified caller
''' names it Accounts.AccountBalanceService; the bare callers reach it through the project's import
''' of Accounts.
''' </summary>
Module AccountBalanceService

    ''' <summary>
    ''' Runs a stored procedure on the main connection. Every parameter is sent with its value and
    ''' read back afterwards (input/output); False when the call failed.
    ''' </summary>
    Private Function 프로시저실행(ByVal procName As String, ByVal parameters As SqlParameter()) As Boolean
        Dim conn As New SqlConnection
        If Not DataAccess.Connections.SqlConnections.DbConnection1.Connect(conn) Then Return False
        Try
            Using cmd As New SqlCommand(procName, conn)
                cmd.CommandType = CommandType.StoredProcedure
                For Each p As SqlParameter In parameters
                    p.Direction = ParameterDirection.InputOutput
                    If p.SqlDbType = SqlDbType.NVarChar Then p.Size = 4000
                    cmd.Parameters.Add(p)
                Next
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As SqlException
            Return False
        Finally
            conn.Close()
        End Try
    End Function

    Private Function 문자(ByVal name As String, ByVal value As String) As SqlParameter
        Dim p As New SqlParameter(name, SqlDbType.NVarChar)
        p.Value = If(value, "")
        Return p
    End Function

    Private Function 숫자(ByVal name As String, ByVal value As Long) As SqlParameter
        Dim p As New SqlParameter(name, SqlDbType.BigInt)
        p.Value = value
        Return p
    End Function

    Private Function 값(ByVal p As SqlParameter) As Object
        If p.Value Is Nothing OrElse IsDBNull(p.Value) Then Return Nothing
        Return p.Value
    End Function

    ''' <summary>
    ''' Everything deposited to the virtual account (LGT_IN_MONEY_0000.Save_Money for the account).
    ''' total is 0 when there is nothing or the read fails.
    ''' </summary>
    Public Sub GetTotalBalance(ByVal accountCode As String, ByRef total As Long)
        total = 0
        Dim conn As New SqlConnection
        If Not DataAccess.Connections.SqlConnections.DbConnection1.Connect(conn) Then Exit Sub
        Try
            Using cmd As New SqlCommand("SELECT SUM(Save_Money) FROM LGT_IN_MONEY_0000 WHERE sbc = @sbc", conn)
                cmd.Parameters.AddWithValue("@sbc", If(accountCode, ""))
                Dim result As Object = cmd.ExecuteScalar()
                If result IsNot Nothing AndAlso Not IsDBNull(result) Then total = CLng(result)
            End Using
        Catch ex As SqlException
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The delivery-fee share for a coupon in a dong (procedure SUPPORTDEliveryPROC_CALC_FEE): the
    ''' fee, the amount or rate (rateUsed 1 = a percentage), the original fee, the share, a note and
    ''' whether the fixed amount applies (1).
    ''' </summary>
    Public Sub SUPPORTDEliveryPROC_CALC_FEE(ByRef fee As Long, ByRef amountOrRate As Long, ByRef rateUsed As Integer,
                                           ByRef originalFee As Long, ByRef share As Integer, ByRef note As String,
                                           ByVal couponCode As String, ByVal dongName As String, ByRef useFixed As Integer)
        Dim ps As SqlParameter() = {
            숫자("@TX_BOON_SONGLYO", fee), 숫자("@FOR_RTN_02", amountOrRate), 숫자("@FOR_RTN_USE", rateUsed),
            숫자("@TX_BOON_SONGLYO_ORI2", originalFee), 숫자("@JIDP12", share), 문자("@FOR_RTN_03", note),
            문자("@COUPON_CODE", couponCode), 문자("@DONG_NAME", dongName), 숫자("@USE_GIGI_YN", useFixed)}
        If Not 프로시저실행("SUPPORTDEliveryPROC_CALC_FEE", ps) Then Exit Sub
        If 값(ps(0)) IsNot Nothing Then fee = CLng(값(ps(0)))
        If 값(ps(1)) IsNot Nothing Then amountOrRate = CLng(값(ps(1)))
        If 값(ps(2)) IsNot Nothing Then rateUsed = CInt(값(ps(2)))
        If 값(ps(3)) IsNot Nothing Then originalFee = CLng(값(ps(3)))
        If 값(ps(4)) IsNot Nothing Then share = CInt(값(ps(4)))
        If 값(ps(5)) IsNot Nothing Then note = CStr(값(ps(5)))
        If 값(ps(8)) IsNot Nothing Then useFixed = CInt(값(ps(8)))
    End Sub

    ''' <summary>
    ''' The store's Welcome payment settings of the given kind (procedure JUNGBOSETTING_Welcome):
    ''' whether the service is used, the account number and bank, the sales, period, sales
    ''' information, discount, discount amount, approval number, registered amount, date setting and
    ''' the account token.
    ''' </summary>
    Public Sub JUNGBOSETTING_Welcome(ByVal kind As String, ByRef used As Boolean, ByRef accountNumber As String,
                                    ByRef bankName As String, ByVal storeKind As String, ByRef sales As String,
                                    ByRef period As Integer, ByRef salesInfo As String, ByRef salesDiscount As String,
                                    ByRef discountAmount As String, ByRef approvalNo As String, ByRef registeredAmount As Long,
                                    ByRef dateSetting As Long, ByRef accountToken As String)
        Dim ps As SqlParameter() = {
            문자("@GUBUN", kind), 숫자("@USE_YN", If(used, 1, 0)), 문자("@ACCOUNT_NO", accountNumber),
            문자("@BANK_NAME", bankName), 문자("@STORE_GBN", storeKind), 문자("@SALES", sales),
            숫자("@PERIOD", period), 문자("@SALES_INFO", salesInfo), 문자("@SALES_DISCOUNT", salesDiscount),
            문자("@DISCOUNT_AMOUNT", discountAmount), 문자("@APPROVAL_NO", approvalNo), 숫자("@REG_AMOUNT", registeredAmount),
            숫자("@DATE_SETTING", dateSetting), 문자("@ACCOUNT_TOKEN", accountToken)}
        If Not 프로시저실행("JUNGBOSETTING_Welcome", ps) Then Exit Sub
        If 값(ps(1)) IsNot Nothing Then used = (CLng(값(ps(1))) = 1)
        If 값(ps(2)) IsNot Nothing Then accountNumber = CStr(값(ps(2)))
        If 값(ps(3)) IsNot Nothing Then bankName = CStr(값(ps(3)))
        If 값(ps(5)) IsNot Nothing Then sales = CStr(값(ps(5)))
        If 값(ps(6)) IsNot Nothing Then period = CInt(값(ps(6)))
        If 값(ps(7)) IsNot Nothing Then salesInfo = CStr(값(ps(7)))
        If 값(ps(8)) IsNot Nothing Then salesDiscount = CStr(값(ps(8)))
        If 값(ps(9)) IsNot Nothing Then discountAmount = CStr(값(ps(9)))
        If 값(ps(10)) IsNot Nothing Then approvalNo = CStr(값(ps(10)))
        If 값(ps(11)) IsNot Nothing Then registeredAmount = CLng(값(ps(11)))
        If 값(ps(12)) IsNot Nothing Then dateSetting = CLng(값(ps(12)))
        If 값(ps(13)) IsNot Nothing Then accountToken = CStr(값(ps(13)))
    End Sub

End Module
End Namespace
