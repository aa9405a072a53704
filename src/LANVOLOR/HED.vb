Namespace LANVOLOR
    ''' <summary>
    ''' Characters and command words of the printer text that the capture parsers look for: the
    ''' DL675 setting words (address, operator, area and the needs-carriage mark), the frame end
    ''' (ETX) and the characters that are swapped when text is cleaned.
    ''' </summary>
    Public NotInheritable Class HED

        ' DL675 setting words; a value runs from its word to the next blank.
        Public Const SET_ADDR_OPE As String = "ADR"
        Public Const SET_OPERATE As String = "OPE"
        Public Const SET_AREA As String = "AREA"
        Public Const SET_BLANK As String = " "
        Public Const SET_NEEDC_OVER As String = "OVER"
        Public Const SET_NEEDC_READ As String = "READ"

        ' End of a frame.
        Public Const ETX As Integer = &H3

        ' No-break space, half-width space and full-width space.
        Public Const Chr_space As String = ChrW(&HA0)
        Public Const Chr_HalfAngle As String = " "
        Public Const Chr_FullAngle As String = ChrW(&H3000)

        ' Parenthesised one, two and three, and the small tsu, as single characters.
        Public Const Chr_BIG5chanA As String = ChrW(&H3220)
        Public Const Chr_BIG5chanNI As String = ChrW(&H3221)
        Public Const Chr_BIG5chanSan As String = ChrW(&H3222)
        Public Const Chr_BIG5TSU As String = ChrW(&H30C3)

        ' Line end, vertical tab and tab.
        Public Const Chr_cr As String = vbCr
        Public Const Chr_V As String = vbVerticalTab
        Public Const Chr_tab As String = vbTab

        Private Sub New()
        End Sub
    End Class
End Namespace
