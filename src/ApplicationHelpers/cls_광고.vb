Namespace ApplicationHelpers
''' <summary>
''' The advertising banner's rotation state, shared by every screen.
''' </summary>
Public Class cls_광고
    ''' <summary>
    ''' Index of the banner to show next; 0 is the first.
    ''' </summary>
    Private Shared _광고순번 As Integer
    ''' <summary>
    ''' When the current banner was put up; Date.MinValue while none is shown.
    ''' </summary>
    Private Shared _광고시작시각 As Date = Date.MinValue

    ''' <summary>
    ''' Starts the rotation again from the first banner (on a new order screen start).
    ''' </summary>
    Public Shared Sub 광고초기화()
        _광고순번 = 0
        _광고시작시각 = Date.MinValue
    End Sub
End Class
End Namespace
