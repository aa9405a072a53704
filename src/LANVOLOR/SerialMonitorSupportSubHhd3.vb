Namespace LANVOLOR
    ''' <summary>
    ''' Capture channel of mode 3 (used from Windows 7 on, and on other systems, where the sniffer
    ''' control can't be made): the program reads the port itself, as in mode 2.
    ''' </summary>
    Public Class SerialMonitorSupportSubHhd3
        Inherits SerialMonitorSupportSubHhd2
    End Class
End Namespace
