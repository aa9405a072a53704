Namespace LANVOLOR
Public Class SerialMonitorSupportSubHhd3
End Class
End Namespace
