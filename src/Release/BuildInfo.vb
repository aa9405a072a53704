' Holds constant version, build label and build number strings.
Namespace Release
Module BuildInfo

    Public Const Version As String = "3.0.25.1009"
    Public Const BuildLabel As String = "V_1122_1"
    Public Const BuildNumber As String = "1009"

End Module
End Namespace
