Namespace ApplicationHelpers
''' <summary>
''' Tells whether a watched value moved on since it was last seen.
''' </summary>
Module ChangeTracker
    ''' <summary>
    ''' True when currentKey differs from lastKey (for example the store shown last and the store
    ''' now logged in), or, when lastDetail is given, when currentDetail differs from it. lastKey
    ''' is then set to currentKey, so the next call with the same values gives False.
    ''' </summary>
    Public Function HasChanged(ByRef lastKey As String, ByVal currentKey As String, ByVal lastDetail As String, ByVal currentDetail As Integer) As Boolean
        Dim changed As Boolean = ("" & lastKey) <> ("" & currentKey)
        If lastDetail <> "" AndAlso lastDetail <> CStr(currentDetail) Then changed = True
        lastKey = currentKey
        Return changed
    End Function
End Module
End Namespace
