' Stand-in for the serial port sniffer ActiveX control (AxspsnifferLib), which is a Windows COM
' control and can't be had here. Skeleton: the capture part fills in the watching of a port.
Namespace AxspsnifferLib
Public Class _ISerialPortMonitorAxEvents_OnDTREvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnDSREvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnDCDEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnCTSEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnRTSEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnBaudRateEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnHandflowEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnLineControlEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnTimeoutsEvent
End Class
Public Class _ISerialPortMonitorAxEvents_OnOpenCloseEvent
    Public bOpen As Boolean
End Class
Public Class _ISerialPortMonitorAxEvents_OnReadEvent
    Public data As Object
End Class
Public Class _ISerialPortMonitorAxEvents_OnWriteEvent
    Public data As Object
End Class
Public Class AxSerialPortMonitorAx
    Inherits System.Windows.Forms.AxHost
    Public Event OnDTR(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDTREvent)
    Public Event OnDSR(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDSREvent)
    Public Event OnDCD(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnDCDEvent)
    Public Event OnCTS(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnCTSEvent)
    Public Event OnRTS(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnRTSEvent)
    Public Event OnBaudRate(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnBaudRateEvent)
    Public Event OnHandflow(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnHandflowEvent)
    Public Event OnLineControl(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnLineControlEvent)
    Public Event OnTimeouts(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnTimeoutsEvent)
    Public Event OnOpenClose(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnOpenCloseEvent)
    Public Event OnRead(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnReadEvent)
    Public Event OnWrite(ByVal sender As Object, ByVal e As _ISerialPortMonitorAxEvents_OnWriteEvent)
    Public Event OnRing(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Sub New()
        MyBase.New("00000000-0000-0000-0000-000000000000")
    End Sub
    Public Function Start(ByVal port As String) As Boolean
        Return False
    End Function
    Public Function [Stop]() As Boolean
        Return True
    End Function
    Public Function IsSniffed() As Boolean
        Return False
    End Function
End Class
End Namespace
