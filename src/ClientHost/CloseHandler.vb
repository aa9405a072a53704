Namespace ClientHost
''' <summary>
''' Closing of the program's order screen (its close action button).
''' </summary>
Module CloseHandler
    ''' <summary>
    ''' Closes the open order screen, which runs its own closing code.
    ''' </summary>
    Public Sub Execute()
        For Each f As Form In Application.OpenForms
            If TypeOf f Is LANVOLOR.frm_E상점주문지도포함_POS Then
                f.Close()
                Exit For
            End If
        Next
    End Sub
End Module
End Namespace
