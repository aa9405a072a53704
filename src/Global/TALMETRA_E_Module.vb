''' <summary>
''' Who works at this PC: written into each slip as the one who completed it.
''' </summary>
Module TALMETRA_E_Module
    ''' <summary>
    ''' This PC's first IPv4 address, or "" when it has none.
    ''' </summary>
    Public ReadOnly Property CurrentUserIP As String
        Get
            Try
                For Each address As System.Net.IPAddress In System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
                    If address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then Return address.ToString
                Next
            Catch ex As System.Net.Sockets.SocketException
            End Try
            Return ""
        End Get
    End Property
End Module
