' Stand-in for urlmon.dll's CoInternetSetFeatureEnabled, the Windows call that turns an Internet
' Explorer feature on or off for the program's WebBrowser controls (21: no navigation sounds).
' No Windows DLL or Internet Explorer can be had here, and Mono's WebBrowser has no such features:
' the stand-in changes nothing and answers S_OK (0), as the call does when the feature is set.
Namespace LANVOLOR
Friend Module Urlmon
    Public Function CoInternetSetFeatureEnabled(featureEntry As Integer, dwFlags As Integer, fEnable As Boolean) As Integer
        Return 0
    End Function
End Module
End Namespace
