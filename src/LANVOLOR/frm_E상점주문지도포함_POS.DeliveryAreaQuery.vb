' Turns the comma-separated delivery area text from session state into a SQL OR-condition of area
' names and passes it to the distance-rate table reader. The form also declares empty paint and
' generic event handlers.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    Sub 배달가능지역넣기2015()
        Dim GuBunSplit() As String
        Dim Gu, Temp, SelectQuery As String
        Dim i, iRow As Integer
        Dim Q쿼리, 동이름 As String
        Dim 길이, 길이2 As Integer
        Dim 이전마지막문자 As String

        Q쿼리 = Trim(Monitoring.SessionState.DeliveryAreaText)
        SelectQuery = "" : Gu = ""

        GuBunSplit = Q쿼리.Split(",")


        동이름 = ""
        iRow = GuBunSplit.Length
        For i = 0 To GuBunSplit.Length - 1
            Gu = GuBunSplit(i)
            ' Each entry has the middle-dot character removed, then is trimmed.
            Temp = Replace(Gu, "․", "", 1)

            길이 = 0
            이전마지막문자 = ""
            길이2 = 0

            Temp = Trim(Temp)
            길이 = Len(Temp)
            If 길이 > 0 Then
                If Mid(Temp, 길이, 1) = " " Then
                    길이 = 길이 - 1
                End If

            End If

            If 길이 > 1 Then
                이전마지막문자 = Mid(Temp, 길이, 1)
                ' One trailing 동, 읍, 면 or 가 is dropped from names longer than one character, so
                ' "역삼동" becomes "역삼".
                If Mid(Temp, 길이, 1) = "동" Or Mid(Temp, 길이, 1) = "읍" Or Mid(Temp, 길이, 1) = "면" Or Mid(Temp, 길이, 1) = "가" Then
                    길이2 = 길이 - 1
                    Temp = Mid(Temp, 1, 길이2)
                End If
            Else
                길이2 = 길이

            End If

            If i = 0 Then
                동이름 = ""
            Else
                동이름 = ""
            End If

            If Not Temp = "" Then
                ' Single quotes are doubled before the name is wrapped as ('name') or.
                SelectQuery = SelectQuery & 동이름 & "('" & Temp.Replace("'", "''") & "') or "
            End If
        Next
        ' This final term closes the last "or", so the expression stays well formed even when no
        ' names remain.
        SelectQuery = SelectQuery & " (합계 = 1) "

        ' After the loop, i holds the entry count.
        If Not SelectQuery = "" Then
            거리요금제테이블읽어오기2005(SelectQuery, i)
        End If
    End Sub

    Private Sub HandlePaint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub HandleGenericEvent(sender As Object, e As EventArgs)
    End Sub
End Class
End Namespace
