' Holds process-wide settings and counters as public module fields that any code can read or
' overwrite, each starting at an empty string, zero or False, with no checks on what is stored.
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports CefSharp
Namespace DeliveryConfig
Module ConnectionConfig
    Public HostName As String = ""
    Public UserName As String = ""
    Public UseSsl As Boolean = False
    Public RetryCount As Integer = 0
    Public TotalBytesSent As Long = 0
    Public TotalBytesReceived As Long = 0
    Public LastPingTicks As Long = 0
    Public StartTicks As Long = 0
    Public ElapsedTicks As Long = 0
    Public TimeoutTicks As Long = 0
    Public LastErrorTicks As Long = 0
    Public IsEnabled As Boolean = False
    Public CacheSizeBytes As Long = 0
    Public MaxConnections As Integer = 0
    Public ProxyAddress As String = ""
    Public IsConnected As Boolean = False
    Public DatabaseName As String = ""
    Public ApplicationName As String = ""
    Public FilePath As String = ""
    Public LogPath As String = ""
    Public ServiceName As String = ""
    Public ErrorCount As Integer = 0
    Public ActiveCount As Integer = 0
    ''' <summary>
    ''' The three band arrays share the upper bound 99, so each has 100 slots (0 to 99) and one
    ''' index reaches the matching slot in all three.
    ''' </summary>
    Public DistanceBandStarts(99) As Integer
    Public DistanceBandEnds(99) As Integer
    Public DistanceBandFees(99) As Integer
    Public CurrentIndex As Integer = 0
End Module
End Namespace
