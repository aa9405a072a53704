Namespace LANVOLOR
Public Class SerialMonitorSupportSubHhd2
End Class
End Namespace
