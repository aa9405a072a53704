Namespace MatchHelpers
''' <summary>
''' Search-word matching for the address lists. A word typed on the consonant keypad (ㄱ, ㄴ, ...)
''' matches syllables that begin with that consonant, so "ㅍㄱ" finds "판교".
''' </summary>
Module KeywordMatcher
    ''' <summary>
    ''' The initial consonants, in the order of the Hangul syllable block.
    ''' </summary>
    Private Const 초성목록 As String = "ㄱㄲㄴㄷㄸㄹㅁㅂㅃㅅㅆㅇㅈㅉㅊㅋㅌㅍㅎ"

    Private Function 글자일치(ByVal textChar As Char, ByVal wordChar As Char) As Boolean
        If textChar = wordChar Then Return True
        If 초성목록.IndexOf(wordChar) < 0 Then Return False
        Dim code As Integer = AscW(textChar)
        If code < &HAC00 Or code > &HD7A3 Then Return False
        Return 초성목록((code - &HAC00) \ 588) = wordChar
    End Function

    ''' <summary>
    ''' True when the word occurs in the text. matchState is 1 for a plain match and 2 for a match
    ''' through initial consonants; it is left as it was when there is no match. An empty word
    ''' matches nothing.
    ''' </summary>
    Public Function ContainsKeyword(ByVal text As String, ByVal word As String, ByRef matchState As Integer) As Boolean
        If text Is Nothing OrElse word Is Nothing OrElse word = "" Then Return False
        If text.IndexOf(word) >= 0 Then
            matchState = 1
            Return True
        End If
        For i As Integer = 0 To text.Length - word.Length
            Dim j As Integer = 0
            Do While j < word.Length AndAlso 글자일치(text(i + j), word(j))
                j = j + 1
            Loop
            If j = word.Length Then
                matchState = 2
                Return True
            End If
        Next
        Return False
    End Function
End Module
End Namespace
