Namespace Materials
''' <summary>
''' Reading the parts of an automation code.
''' </summary>
Module MaterialCodes
    ''' <summary>
    ''' An automation code holds the material number and the batch number joined by a separator
    ''' ("|", "-", "_", "," or a space; the first one found splits it). Both outputs are "" when
    ''' the code has no separator.
    ''' </summary>
    Public Sub GetMaterialNumAndStepNumFromAutoMaterialcode(ByVal workCode As String, ByRef materialNum As String, ByRef stepNum As String)
        materialNum = ""
        stepNum = ""
        Dim code As String = ("" & workCode).Trim
        If code = "" Then Exit Sub
        Dim i As Integer = code.IndexOfAny(New Char() {"|"c, "-"c, "_"c, ","c, " "c})
        If i <= 0 Then Exit Sub
        materialNum = code.Substring(0, i).Trim
        stepNum = code.Substring(i + 1).Trim
    End Sub
End Module
End Namespace
