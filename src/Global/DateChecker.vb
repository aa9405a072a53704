''' <summary>
''' Keeps the current business day, taken from the database server's clock.
''' </summary>
Module DateChecker
    ''' <summary>
    ''' The server's date (yyyy-MM-dd) at the last UpdateToday.
    ''' </summary>
    Private _today As String = ""

    ''' <summary>
    ''' Reads today's date from the server again, so that date-bound lists use the new day after
    ''' midnight.
    ''' </summary>
    Public Sub UpdateToday()
        _today = ApplicationExit.ValueConverter.GetServerNow().Substring(0, 10)
    End Sub
End Module
