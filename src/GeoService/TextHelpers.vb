Namespace GeoService
''' <summary>
''' Text lookups for addresses and phone numbers.
''' </summary>
Module TextHelpers
    ''' <summary>
    ''' Looks the dong name up in the delivery-area grid (동이름 table: columns 동 and 적용동) and
    ''' gives the dong that applies to it. value is "" when no row has that 동 or its 적용동 is
    ''' empty.
    ''' </summary>
    Public Sub FindRowValue(ByVal grid As DataGridView, ByVal key As String, ByRef value As String)
        value = ""
        If grid Is Nothing OrElse key Is Nothing OrElse key.Trim = "" Then Exit Sub
        If Not grid.Columns.Contains("동") OrElse Not grid.Columns.Contains("적용동") Then Exit Sub
        For Each row As DataGridViewRow In grid.Rows
            If ("" & row.Cells("동").Value).Trim = key.Trim Then
                value = ("" & row.Cells("적용동").Value).Trim
                If value <> "" Then Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' A phone number from a note whose digits are partly hidden or written with placeholders:
    ''' everything but digits and "-" (mask characters such as *, x, #, spaces, words) is dropped.
    ''' </summary>
    Public Sub ReplacePlaceholders(ByVal source As String, ByRef result As String)
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In "" & source
            If Char.IsDigit(ch) Or ch = "-"c Then sb.Append(ch)
        Next
        result = sb.ToString
    End Sub
End Module
End Namespace
