' Converts text to an Integer through CInt, returning 0 whenever the conversion throws.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    Private Function ParseIntegerOrZero(ByVal parVal As String) As Integer
        Try
            ParseIntegerOrZero = CInt(parVal)
        Catch
            ' Non-numeric or out-of-range text, such as "99999999999", is caught here and gives 0.
            ParseIntegerOrZero = 0
        End Try
    End Function

End Class
End Namespace
