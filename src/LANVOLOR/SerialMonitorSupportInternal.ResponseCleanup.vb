' Turns raw device text into cleaned field values and builds a fixed report string. ExtractSegment
' finds a tag in a buffer, takes the text after it up to the next HED.Chr_cr, and passes that text
' through SanitizeResponse. SanitizeResponse strips markup, entity names, marker tokens, and
' characters in the 0–31 and 128–255 ranges. BuildReport2 pulls the address, operator and area
' fields from one line, drops sign characters, adds a need flag, and also writes Chr(HED.ETX) into
' Monitoring.SessionState.LastResult. CollapseRepeats separately reduces runs of spaces.
Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal



    'SMS_line_Send_CMD_Set_f_Operator
    Private Function BuildReport2(ByVal lineN As Integer, ByVal strLine As String) As String
        'DL675通信プロトコル
        'アドレス(ID)、オペレータ、エリアを取得して自動生成

        Dim str_Addr As String
        Dim str_Oper As String
        Dim str_Area As String
        Dim str_Rank As String
        Dim str_NeedCr As String

        ' The fields start empty so each holds a string even if TryExtractBetween leaves it
        ' unchanged, because Replace and Trim are called on it next.
        str_Addr = ""
        str_Oper = ""
        str_Area = ""
        str_NeedCr = ""

        TryExtractBetween(strLine, HED.SET_ADDR_OPE, HED.SET_BLANK, str_Addr)
        str_Addr = str_Addr.Replace("+", "").Replace("-", "").Trim
        TryExtractBetween(strLine, HED.SET_OPERATE, HED.SET_BLANK, str_Oper)
        str_Oper = str_Oper.Replace("+", "").Replace("-", "").Trim
        TryExtractBetween(strLine, HED.SET_AREA, HED.SET_BLANK, str_Area)
        str_Area = str_Area.Replace("+", "").Replace("-", "").Trim


        ' The flag depends only on whether the literal "0000:00000" occurs in strLine:
        ' SET_NEEDC_OVER when it is absent, SET_NEEDC_READ when it is present.
        If strLine.IndexOf("0000:00000") < 0 Then
            str_NeedCr = HED.SET_NEEDC_OVER
        Else
            str_NeedCr = HED.SET_NEEDC_READ
        End If

        ' Each of the four fields is written as lineN, then the value, then lineN again, in the
        ' fixed order address, operator, area, flag. For example, lineN 3 and address "12" give
        ' "3123". The empty literals add nothing.
        str_Rank = ""
        str_Rank &= "" & lineN & "" & str_Addr & "" & lineN & ""
        str_Rank &= "" & lineN & "" & str_Oper & "" & lineN & ""
        str_Rank &= "" & lineN & "" & str_Area & "" & lineN & ""
        str_Rank &= "" & lineN & "" & str_NeedCr & "" & lineN & ""
        str_Rank &= ""
        ' This is a side effect on shared session state, so any caller that reads LastResult after
        ' this call sees the ETX character.
        Monitoring.SessionState.LastResult = Chr(HED.ETX)

        Return str_Rank
    End Function


    Private Function CollapseRepeats(ByVal procContents As String) As String
        Dim proTarget As String
        proTarget = procContents

        ' Each Replace pass turns pairs into single spaces, so a run shrinks gradually until it is
        ' one space. Five spaces become three, then two, then one. After that the text is trimmed
        ' and the loop exits.
        While True

            If (0 <= proTarget.IndexOf("  ")) Then
                proTarget = proTarget.Replace("  ", " ")
            Else
                proTarget = proTarget.Trim()
                Exit While
            End If
        End While

        Return proTarget

    End Function

    Private Function SanitizeResponse(ByVal data As String) As String
        Dim pos As Integer
        Dim buff As String = data
        Dim find As String

        ' Empty input is returned at once, so none of the replacements run on it.
        If (buff.Equals("")) Then
            Return buff
        End If

        ' Spaces are mapped to HED.Chr_HalfAngle before the other removals, so the later steps see
        ' that character instead of a plain space.
        buff = buff.Replace(LANVOLOR.HED.Chr_space, LANVOLOR.HED.Chr_HalfAngle)
        buff = buff.Replace(Chr(&H20), LANVOLOR.HED.Chr_HalfAngle)

        buff = buff.Replace("\t", "")
        buff = buff.Replace("\n", "")
        buff = buff.Replace("$SS", "")
        buff = buff.Replace("$ctl[SS]", "")
        buff = buff.Replace("$ctl[ss]", "")

        '$ctl[SS]<CR>タグ削除

        pos = buff.IndexOf("\r")
        If (pos >= 0) Then
            If (pos + 3) <= (buff.Length) Then
                find = buff.Substring(pos, 3)
                If (Not (find.Equals("\r\n"))) Then
                    buff = buff.Replace(find, "")
                End If
            End If
        End If

        buff = buff.Replace("\r", "")
        buff = buff.Replace("&nbsp;", "")
        buff = buff.Replace(Chr(&HA0), "")
        buff = buff.Replace("&tilde;", "")
        buff = buff.Replace(Chr(&H7E), "").Replace("&circ;", "")
        buff = buff.Replace(Chr(&H5E), "").Replace(Chr(&HC2), "")
        buff = buff.Replace("Â", "")
        buff = buff.Replace(Chr(&HB), Chr(&HA0A))
        buff = buff.Replace(Chr(&HA0A), LANVOLOR.HED.Chr_FullAngle).Replace(Chr(&HF0B), LANVOLOR.HED.Chr_BIG5TSU)
        buff = buff.Replace("<table>", "")
        buff = buff.Replace("(一)", LANVOLOR.HED.Chr_BIG5chanA).Replace("(二)", LANVOLOR.HED.Chr_BIG5chanNI).Replace("(三)", LANVOLOR.HED.Chr_BIG5chanSan)
        buff = buff.Replace("&nbsp;<td>", "")
        buff = buff.Replace("&nbsp;</td>", "").Replace("</tr>", "").Replace("<tr>", "").Replace("<td>", "").Replace("</td>", "").Replace("</b>", "").Replace("<b>", "")
        ' "<ONOFSW" must be replaced before "<ONOFS" because the second is a prefix of the first.
        ' In the other order, "<ONOFSW" would become "OFFW" instead of "ON".
        buff = buff.Replace("<ONOFSW", "ON").Replace("<ONOFS", "OFF").Replace("------------------------------[", "---\r\n[")
        buff = buff.Replace("b_tag_start", "").Replace("b_tag_end", "")
        buff = buff.Replace("b_td_start", "").Replace("b_td_end", "").Replace("<span style='background-color:black;color:white'>", "").Replace("</span>", "").Replace("<span style='color:blue'>", "").Replace("</span>", "").Replace("<span style='color:green'>", "").Replace("</span>", "").Replace("<span style='color:red'>", "").Replace("</span>", "").Replace("<span style='color:green'>", "").Replace("</span>", "").Replace("<span style='background-color:black'>", "").Replace("</span>", "").Replace("<span>", "").Replace("</span>", "").Replace("<font color=", "").Replace("SP_C", "").Replace("SP_M", "").Replace("SP_C", "").Replace("SP_8", "")
        buff = buff.Replace("SP_9", "").Replace("SP_0", "").Replace("SP_C", "").Replace("SP_M", "")
        buff = buff.Replace("SP_C", "")
        buff = buff.Replace("SP_jig", "").Replace("SP_plus", "").Replace("〇", "")
        buff = buff.Replace("OOOOOO", "").Replace("\a", "")
        buff = buff.Replace("◇", "").Replace("◇", "").Replace("▲", "")
        buff = buff.Replace("【】", "").Replace("【　】", "")
        buff = buff.Replace("【　　】", "")
        buff = buff.Replace("【　　　】", "")
        buff = buff.Replace("【　　　　】", "")
        buff = buff.Replace("【　　　　　】", "").Replace("【　　　　　　】", "")
        buff = buff.Replace("<CR>", "")

        ' These passes run last, so they also remove any character in these ranges that the
        ' earlier mappings left or inserted.
        For pos = 0 To 31 ' 0 ~ 31 ctrl code
            buff = buff.Replace(Chr(pos), "")
        Next

        For pos = 128 To 255
            buff = buff.Replace(Chr(pos), "")
        Next

        Return buff
    End Function


    Private Function ExtractSegment(ByVal txtSTR As String, ByVal TopTxt As String) As String
        '############################
        'tagを指定して値を取り出す 
        'tagは引っ掛からないようにビジネスエラーチェックをしておくこと
        Dim strA1 As String
        Dim strA2 As String
        Dim p As Integer
        Dim p2 As Integer

        ' If the trimmed tag is not found, the search is retried with all spaces removed from it.
        ' If the tag is still missing, an empty string is returned.
        strA1 = TopTxt.Trim
        p = txtSTR.IndexOf(strA1)
        If p < 0 Then
            ''過去バッファの空白部分が消えていることがあるため
            strA1 = strA1.Replace(" ", "")
            p = txtSTR.IndexOf(strA1)
        End If
        If p < 0 Then
            Return ""
        End If

        strA2 = ""
        Try
            ' The value runs from just after the tag up to, but not including, the next
            ' HED.Chr_cr. For example, "ID:42" followed by cr with tag "ID:" gives p=0 and p2=5,
            ' so Substring(0,5) is "ID:42" and Substring(3) is "42". If no cr follows, the value
            ' runs to the end of the text.
            p2 = txtSTR.IndexOf(HED.Chr_cr, p + 1)
        Catch ex As Exception
            p2 = -1
        End Try

        Try
            If p2 < 0 Then
                'crが見つからない場合
                strA2 = txtSTR.Substring(p + strA1.Length)
            Else
                strA2 = txtSTR.Substring(p, (p2 - p)).Substring(strA1.Length)
            End If
        Catch ex As Exception
            strA2 = ""
        End Try

        '$ctl[SS]<CR>タグ削除
        strA2 = strA2.Replace(HED.Chr_V, HED.Chr_tab)
        strA2 = SanitizeResponse(strA2)

        strA2 = strA2.Replace("◇", "")
        strA2 = strA2.Trim

        Return strA2
    End Function

End Class
End Namespace
