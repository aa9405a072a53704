' Stand-in for the program's string table, which the tree does not hold: the literals were
' taken out of the code and each call site names its own key. No text can be recovered from
' the keys, so every call form answers with an empty string.
Namespace StringTable
Public Module StringTable
    Public Function GetString(ByVal id As Integer) As String
        Return ""
    End Function

    Public Function HvPHXslaSw0(ByVal id As Integer) As String
        Return ""
    End Function

    Public Function GetText(ByVal id As Integer) As String
        Return ""
    End Function

    Public Function [Get](ByVal id As Integer) As String
        Return ""
    End Function
End Module
End Namespace

Namespace ResourceStrings
Public Module StringTable
    Public Function GetString(ByVal id As Integer) As String
        Return ""
    End Function
End Module
End Namespace
