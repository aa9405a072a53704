' Decodes the raw text a board returns on a serial port into a status report for that port. Each
' of the two decoders classifies the board by which resource markers appear in the input. Each
' then pulls revision, up-time and MCU text out between markers, cleans every piece through
' SanitizeResponse, TrimUnwantedEdges, CollapseRepeats and TrimResponsePrefix, and concatenates
' five port-tagged records followed by BARS_RS. They differ in how the MCU text is located: one
' uses start/end marker pairs, the other counts ATE_RS-delimited sections. A missing required
' marker returns a resource error string, and only a complete decode sets
' Monitoring.SessionState.LastResult.
Namespace LANVOLOR
    Partial Public Class SerialMonitorSupportInternal

        ''' <summary>
        ''' Builds the report when the MCU text is framed by a start/end marker pair. Revision, up
        ''' time and MCU text are read from the whole input, while the Ethernet chip text is only
        ''' searched after HCC9_INFO_REV3 and then HCC9_INFO_REV4, in that order.
        ''' </summary>
        Private Function HCC9_Status_Decoder(ByVal port_num As Integer, ByVal inputStr As String) As String
            Dim ReturnStr As String
            Dim inquiry_id As String
            Dim software_rev As String
            Dim up_time As String = ""

            Dim tmpstr As String
            Dim chipstr As String

            Dim MCUstr As String
            Dim index As Integer

            MCUstr = ""
            software_rev = ""
            inquiry_id = ""
            tmpstr = ""
            chipstr = ""
            index = 0

            ' This is the initial identity guess: HCC_DET takes precedence over FHDM_SFP28, and
            ' HCC3_TA is the fallback when neither appears. The single If blocks further down can
            ' still override it.
            If inputStr.IndexOf(My.Resources.HCC_DET) >= 0 Then
                inquiry_id = My.Resources.HCC_DET_NAME
            ElseIf inputStr.IndexOf(My.Resources.FHDM_SFP28) >= 0 Then
                inquiry_id = My.Resources.FHDM_SFP28_NAME
            Else
                inquiry_id = My.Resources.HCC3_TA
            End If

            ' tmpstr holds the board type shown in the first record. The later If blocks run in
            ' sequence, so the last matching one wins: input containing both HCC9_TB and HCC_MB_RV
            ' ends with HCC_MB_RV_NAME, not HCC9_TB.
            If inputStr.IndexOf(My.Resources.HCC9_TB) >= 0 Then
                tmpstr = My.Resources.HCC9_TB

            ElseIf inputStr.IndexOf(My.Resources.HCC9_RV) >= 0 Or inputStr.IndexOf(My.Resources.HCC_MB_RV) >= 0 Then
                tmpstr = My.Resources.HCC9_RV

            Else
                tmpstr = My.Resources.HCC_MB
            End If

            If inputStr.IndexOf(My.Resources.HCC9_RV) >= 0 Then
                inquiry_id = My.Resources.HCC9_RV_NAME
            End If

            If inputStr.IndexOf(My.Resources.HCC_DET) >= 0 Then
                tmpstr = My.Resources.HCC_DET
            End If

            If inputStr.IndexOf(My.Resources.FHDM_SFP28) >= 0 Then
                tmpstr = My.Resources.HCC_DET
            End If

            ' MOTHRBOARD_RV is checked last, so it overrides both the HCC9_RV name and the initial
            ' identity guess.
            If inputStr.IndexOf(My.Resources.MOTHRBOARD_RV) >= 0 Then
                inquiry_id = My.Resources.MOTHRBOARD_RV_NAME
            End If

            If inputStr.IndexOf(My.Resources.HCC_MB_RV) >= 0 Then
                tmpstr = My.Resources.HCC_MB_RV_NAME
            End If

            'Get Software Revision
            TryExtractBetween(inputStr, My.Resources.HCC9_INFO_REV1, vbLf, software_rev)
            ' The revision is the text after HCC9_INFO_REV1 up to the next line feed, with BEL_CHR
            ' removed after edge trimming and before repeats are collapsed.
            software_rev = SanitizeResponse(software_rev)
            software_rev = TrimUnwantedEdges(software_rev).Replace(My.Resources.BEL_CHR, "")
            software_rev = CollapseRepeats(software_rev).Trim

            'Get System Up Time
            TryExtractBetween(inputStr, My.Resources.HCC9_INFO_REV2, vbLf, up_time)
            up_time = SanitizeResponse(up_time)
            up_time = TrimUnwantedEdges(up_time)

            TryExtractBetween(inputStr, My.Resources.MCU_INFO_REV1, My.Resources.MCU_INFO_END1, MCUstr)
            ' The second marker pair is only tried when the first yields an empty string, so input
            ' matching the first pair never uses the second.
            If MCUstr.Equals("") Then
                TryExtractBetween(inputStr, My.Resources.MCU_INFO_REV2, My.Resources.MCU_INFO_END2, MCUstr)
            End If

            ' Anything from MCU_INFO_CUT onward is dropped; if that marker is absent, the whole
            ' extracted text is kept.
            index = MCUstr.IndexOf(My.Resources.MCU_INFO_CUT)
            If index >= 0 Then
                MCUstr = MCUstr.Substring(0, index)
            End If

            ' ACK_MSG is removed and CU_MSG becomes CRLF_MSG before sanitizing, so those tokens
            ' are already handled when the repeat collapse and prefix trim run.
            MCUstr = MCUstr.Replace(My.Resources.ACK_MSG, "").Replace(My.Resources.CU_MSG, My.Resources.CRLF_MSG).Trim
            MCUstr = SanitizeResponse(MCUstr)
            MCUstr = CollapseRepeats(MCUstr).Trim
            MCUstr = TrimResponsePrefix(MCUstr).Trim

            ' HCC9_INFO_REV3 and then HCC9_INFO_REV4 must both be present, with REV4 searched only
            ' from REV3 onward. Each missing anchor returns its own error text and leaves
            ' LastResult untouched.
            index = inputStr.IndexOf(My.Resources.HCC9_INFO_REV3)

            If index < 0 Then
                Return My.Resources.HCC9_DET_REV1

            Else
                inputStr = inputStr.Substring(index)

                index = inputStr.IndexOf(My.Resources.HCC9_INFO_REV4)

                If index < 0 Then
                    Return My.Resources.HCC9_DET_REV2

                Else
                    ' Cutting at REV4 limits the chip search to the tail, so an ETH_CHIP_REV1
                    ' earlier in the input is ignored.
                    inputStr = inputStr.Substring(index)

                    TryExtractBetween(inputStr, My.Resources.ETH_CHIP_REV1, My.Resources.ETH_CHIP_END1, chipstr)
                    chipstr = chipstr.Replace(My.Resources.ETH_CHIP_FILTER, "")
                    chipstr = SanitizeResponse(chipstr)
                    chipstr = CollapseRepeats(chipstr)

                    ' The chip text goes on its own line under the MCU text, and the joined block
                    ' passes through CollapseRepeats once more.
                    MCUstr = MCUstr & vbCrLf & chipstr
                    MCUstr = CollapseRepeats(MCUstr)

                    ReturnStr = ""
                    ' All five records share one layout: FW_REV1, the port number, an opening
                    ' label resource, the value, a closing label, the port number again and
                    ' FW_REV_END. For port 3, each record carries 3 twice, because & converts the
                    ' Integer to text. The order is board type, up time, MCU and chip, software
                    ' revision, identity.
                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_ & tmpstr & My.Resources.FW_REV6_3 & port_num & My.Resources.FW_REV_END
                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_4 & up_time & My.Resources.FW_REV6_5 & port_num & My.Resources.FW_REV_END
                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_8 & MCUstr & My.Resources.FW_REV6_8 & port_num & My.Resources.FW_REV_END
                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_2 & software_rev & My.Resources.FW_REV6_4 & port_num & My.Resources.FW_REV_END
                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_5 & inquiry_id & My.Resources.FW_REV6_6 & port_num & My.Resources.FW_REV_END
                    ReturnStr = ReturnStr & My.Resources.BARS_RS

                    ' Only this success path records STATUS as the last result.
                    Monitoring.SessionState.LastResult = My.Resources.STATUS

                    Return ReturnStr

                End If

            End If

        End Function

        ''' <summary>
        ''' Uses the same classification and output layout as HCC9_Status_Decoder, but takes the MCU
        ''' text from ATE_RS-delimited sections after HCC9_INFO_REV3. HCC_MB_RV never switches
        ''' tmpstr to HCC_MB_RV_NAME here, so such input keeps HCC9_RV unless HCC_DET or FHDM_SFP28
        ''' is also present.
        ''' </summary>
        Private Function HCC9_SW_Status_Decoder(ByVal port_num As Integer, ByVal inputStr As String) As String
            Dim ReturnStr As String
            Dim inquiry_id As String
            Dim software_rev As String
            Dim up_time As String = ""

            Dim tmpstr As String
            Dim tmpstr2 As String = ""

            Dim MCUstr As String
            Dim index As Integer

            MCUstr = ""
            software_rev = ""
            inquiry_id = ""
            tmpstr = ""
            index = 0

            If inputStr.IndexOf(My.Resources.HCC_DET) >= 0 Then
                inquiry_id = My.Resources.HCC_DET_NAME
            ElseIf inputStr.IndexOf(My.Resources.FHDM_SFP28) >= 0 Then
                inquiry_id = My.Resources.FHDM_SFP28_NAME
            Else
                inquiry_id = My.Resources.HCC3_TA
            End If

            If inputStr.IndexOf(My.Resources.HCC9_TB) >= 0 Then
                tmpstr = My.Resources.HCC9_TB

            ElseIf inputStr.IndexOf(My.Resources.HCC9_RV) >= 0 Or inputStr.IndexOf(My.Resources.HCC_MB_RV) >= 0 Then
                tmpstr = My.Resources.HCC9_RV

            Else
                tmpstr = My.Resources.HCC_MB
            End If

            If inputStr.IndexOf(My.Resources.HCC9_RV) >= 0 Then
                inquiry_id = My.Resources.HCC9_RV_NAME
            End If

            If inputStr.IndexOf(My.Resources.HCC_DET) >= 0 Then
                tmpstr = My.Resources.HCC_DET
            End If

            If inputStr.IndexOf(My.Resources.FHDM_SFP28) >= 0 Then
                tmpstr = My.Resources.HCC_DET
            End If

            If inputStr.IndexOf(My.Resources.MOTHRBOARD_RV) >= 0 Then
                inquiry_id = My.Resources.MOTHRBOARD_RV_NAME
            End If

            'Get Software Revision
            TryExtractBetween(inputStr, My.Resources.HCC9_INFO_REV1, vbLf, software_rev)
            ' The revision is still read from the full input, before it is cut at HCC9_INFO_REV3.
            software_rev = SanitizeResponse(software_rev)
            software_rev = TrimUnwantedEdges(software_rev).Replace(My.Resources.BEL_CHR, "")
            software_rev = CollapseRepeats(software_rev).Trim

            index = inputStr.IndexOf(My.Resources.HCC9_INFO_REV3)

            If index < 0 Then
                Return My.Resources.HCC9_DET_REV1

            Else
                ' From here inputStr starts at HCC9_INFO_REV3, so the up time below is only found
                ' after that marker, unlike in HCC9_Status_Decoder.
                inputStr = inputStr.Substring(index)

                'Get System Up Time
                TryExtractBetween(inputStr, My.Resources.HCC9_INFO_REV2, vbLf, up_time)
                up_time = SanitizeResponse(up_time)
                up_time = TrimUnwantedEdges(up_time)

                'Get sections delimited by ATE_RS
                index = inputStr.IndexOf(My.Resources.ATE_RS)

                If index < 0 Then
                    Return My.Resources.ATE_RS_ERR

                Else
                    ' Substring(index + 1) drops the text up to and including the first character
                    ' of the match. With the remainder laid out as head, delimiter, A, delimiter,
                    ' B, delimiter, C, two skips leave B, delimiter, C. B then becomes MCUstr, and
                    ' C up to NONE_RS_1 becomes tmpstr2.
                    inputStr = inputStr.Substring(index + 1)

                    index = inputStr.IndexOf(My.Resources.ATE_RS)

                    If index < 0 Then
                        Return My.Resources.ATE_RS_ERR

                    Else
                        inputStr = inputStr.Substring(index + 1)

                        index = inputStr.IndexOf(My.Resources.ATE_RS)

                        If index < 0 Then
                            Return My.Resources.ATE_RS_ERR

                        Else
                            MCUstr = inputStr.Substring(0, index)
                            MCUstr = SanitizeResponse(MCUstr)

                            ' The search repeats on the unchanged string, so it finds the same
                            ' delimiter that ended MCUstr, and the cut below starts just past it.
                            index = inputStr.IndexOf(My.Resources.ATE_RS)

                            If index < 0 Then
                                Return My.Resources.ATE_RS_ERR

                            Else
                                inputStr = inputStr.Substring(index + 1)

                                index = inputStr.IndexOf(My.Resources.NONE_RS_1)

                                ' A match at position 0 means an empty second section and returns
                                ' the same error as a missing NONE_RS_1.
                                If index <= 0 Then
                                    Return My.Resources.NONE_RS_ERR

                                Else
                                    tmpstr2 = inputStr.Substring(0, index)
                                    tmpstr2 = SanitizeResponse(tmpstr2)

                                    ' String.Replace throws ArgumentException for an empty search
                                    ' string, so this is skipped when MCUstr is empty. Otherwise
                                    ' this drops any copy of the first section from the second.
                                    If MCUstr <> "" Then tmpstr2 = tmpstr2.Replace(MCUstr, "")

                                    ' The two sections are joined on separate lines and then get
                                    ' the same ACK/CU replacement and cleanup chain as in the
                                    ' first decoder.
                                    MCUstr = MCUstr & vbCrLf & tmpstr2

                                    MCUstr = MCUstr.Replace(My.Resources.ACK_MSG, "").Replace(My.Resources.CU_MSG, My.Resources.CRLF_MSG).Trim
                                    MCUstr = SanitizeResponse(MCUstr)
                                    MCUstr = CollapseRepeats(MCUstr).Trim
                                    MCUstr = TrimResponsePrefix(MCUstr).Trim

                                    ReturnStr = ""
                                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_ & tmpstr & My.Resources.FW_REV6_3 & port_num & My.Resources.FW_REV_END
                                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_4 & up_time & My.Resources.FW_REV6_5 & port_num & My.Resources.FW_REV_END
                                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_8 & MCUstr & My.Resources.FW_REV6_8 & port_num & My.Resources.FW_REV_END
                                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_2 & software_rev & My.Resources.FW_REV6_4 & port_num & My.Resources.FW_REV_END
                                    ReturnStr = ReturnStr & My.Resources.FW_REV1 & port_num & My.Resources.FW_REV4_5 & inquiry_id & My.Resources.FW_REV6_6 & port_num & My.Resources.FW_REV_END
                                    ReturnStr = ReturnStr & My.Resources.BARS_RS

                                    ' As in the first decoder, STATUS is recorded only when every
                                    ' delimiter was found.
                                    Monitoring.SessionState.LastResult = My.Resources.STATUS

                                    Return ReturnStr

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End Function

    End Class
End Namespace
