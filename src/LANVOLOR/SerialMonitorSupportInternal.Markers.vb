Namespace LANVOLOR
Partial Public Class SerialMonitorSupportInternal

    ' Markers and answers of the report parsers. A marker pair is the text before and after a
    ' value; a "Key"/"Sep" pair with a number and JOINER between makes a numbered tag, e.g.
    ' NameKey & 3 & JOINER & value & NameSep & 3 & JOINER gives <NAME3>value</NAME3>.

    ' Header blocks: each value ends at the line end.
    Private Const HEADER_TERMINATOR As String = vbCrLf

    ' Marked-up reports: value markers.
    Private Const HTM_ASC0 As String = "<ASC>"
    Private Const HTM_ASC1 As String = "</ASC>"
    Private Const HTM_ASC0N As String = "<ASCN>"
    Private Const HTM_ASC1N As String = "</ASCN>"
    Private Const HTM_ASC0N3 As String = "<ASCN3>"
    Private Const HTM_ASC1N3 As String = "</ASCN3>"
    Private Const HTM_ASC0H As String = "<ASCH>"
    Private Const HTM_ASC1H As String = "</ASCH>"
    Private Const HTM_ASC0N0 As String = "<ASCN0>"
    Private Const HTM_ASC1N0 As String = "</ASCN0>"
    Private Const HTM_ASC0N02 As String = "<ASCN02>"
    Private Const HTM_ASC1N02 As String = "</ASCN02>"
    Private Const HTM_ASC0A As String = "<ASCA>"
    Private Const HTM_ASC1A As String = "</ASCA>"
    Private Const HTM_ASC0B As String = "<ASCB>"
    Private Const HTM_ASC1B As String = "</ASCB>"
    Private Const HTM_BR As String = "<BR>"
    Private Const HTM_BR1 As String = "</BR>"
    Private Const HTM_COND As String = "COND"
    Private Const HTM_WORD1 As String = "WORD"

    ' Marked-up reports: marks found in the text and the marks written for them.
    Private Const HEX_TIME As String = "TIME"
    Private Const HEX_BOLD As String = "BOLD"
    Private Const HEX_NTM As String = "NTM"
    Private Const HEX_NT_S As String = "NT"
    Private Const CMS_ERR As String = "CMS ERROR"
    Private Const macroStopper As String = "MACRO"

    ' Marked-up reports: numbered tags <BTn>, <ASn>, <HTn>, <ATn>, <CTn>, and the report end.
    Private Const CMA_BT1 As String = "<BT"
    Private Const CMA_BT2 As String = ">"
    Private Const CMA_BT3 As String = "</BT"
    Private Const CMA_BT4 As String = ">"
    Private Const CMA_BT5 As String = vbCrLf
    Private Const CMA_AS1 As String = "<AS"
    Private Const CMA_AS2 As String = ">"
    Private Const CMA_AS3 As String = "</AS"
    Private Const CMA_AS4 As String = ">"
    Private Const CMA_HT1 As String = "<HT"
    Private Const CMA_HT2 As String = ">"
    Private Const CMA_HT3 As String = "</HT"
    Private Const CMA_HT4 As String = ">"
    Private Const CMA_AT1 As String = "<AT"
    Private Const CMA_AT2 As String = ">"
    Private Const CMA_AT3 As String = "</AT"
    Private Const CMA_AT4 As String = ">"
    Private Const CMA_CT1 As String = "<CT"
    Private Const CMA_CT2 As String = ">"
    Private Const CMA_CT3 As String = "</CT"
    Private Const CMA_CT4 As String = ">"

    ' Device stream reports: markers.
    Private Const Stream_ON As String = "STREAM ON"
    Private Const Stream_ON_Cap As String = "Stream On"
    Private Const ST_ID As String = "<ID>"
    Private Const ST_ID_END As String = "</ID>"
    Private Const ST_ID_Alt As String = "<NOME>"
    Private Const ST_ID_Alt_END As String = "</NOME>"
    Private Const ST_ID_Cap As String = "Id["
    Private Const ST_ID_Cap_END As String = "]"
    Private Const ST_IDCap As String = "Id:"
    Private Const ST_IDSys As String = "<IDSYS>"
    Private Const ST_IDSys_END As String = "</IDSYS>"
    Private Const ST_IDSys_Alt As String = "<SISTEMA>"
    Private Const ST_IDSys_Alt_END As String = "</SISTEMA>"
    Private Const ST_IDSys_Cap As String = "IdSys"
    Private Const ST_IDSys_Cap_Close As String = "["
    Private Const ST_IDSys_Cap_END As String = "]"
    Private Const ST_IDSys_Cap_Sep As String = " "
    Private Const ST_IDApparato As String = "<IDAPPARATO>"
    Private Const ST_IDApparato_END As String = "</IDAPPARATO>"
    Private Const ST_IDApparato_Cap As String = "IdApparato["
    Private Const ST_IDApparato_Cap_END As String = "]"
    Private Const ST_INTERCONNESSIONE As String = "<INTERCONNESSIONE>"
    Private Const ST_INTERCONNESSIONE_END As String = "</INTERCONNESSIONE>"
    Private Const Proteo_Multicast As String = "MULTICAST"
    Private Const proteoSTXT As String = ChrW(&H2)
    Private Const NonModificabile As String = "NON MODIFICABILE"
    Private Const LanvoLor_Std_fase_nuova As String = "FASE NUOVA"
    Private Const OrdTlcAck As String = "ORD TLC ACK"
    Private Const OrderCancMan As String = "ORD CANC MAN"
    Private Const OrdRicAck As String = "ORD RIC ACK"
    Private Const ACK_FEEDBACK As String = "ACK FEEDBACK"
    Private Const SET_NUM_Only As String = "#"
    Private Const Proteo_Frame As String = "FRAME"
    Private Const Proteo_Frame_C As String = "Frame"
    Private Const Proteo_Frame_Sniffer As String = "FRAME SNIFFER"
    Private Const Proteo_Frame_Sniffer_C As String = "Frame Sniffer"

    ' Device stream reports: values written for what was found.
    Private Const Loop_Caso1 As String = "LOOP 1"
    Private Const Loop_Caso2 As String = "LOOP 2"
    Private Const TipoApparato_Operativita As String = "OPERATIVITA"
    Private Const TipoApparato_Programmazione As String = "PROGRAMMAZIONE"

    ' Device stream reports: answers instead of a record.
    Private Const Stream_ON_Off As String = "STREAM OFF"
    Private Const Proteo_NoBlock_KO As String = "NOBLOCK KO"
    Private Const ID_MULTICAST_NB As String = "ID MULTICAST NB"
    Private Const ID_Sistema As String = "ID SISTEMA"
    Private Const Lunghezza_Bancada_Out As String = "LUNGHEZZA BANCADA"
    Private Const Stream_Names_Low As String = "STREAM NAMES"
    Private Const Nodo As String = "NODO"
    Private Const Proteo_Frame_Title As String = "FRAME TITLE"
    Private Const Proteo_Frame_Title_Sniffer As String = "FRAME TITLE SNIFFER"
    Private Const PROTEO_BLOCK_MESSAGE_N As String = "PROTEO"

    ' Device stream reports: numbered tags <An>, <NAMEn>, <BANCn>, <IDn>, <FUNCTn>, and the record end.
    Private Const JOINER As String = ">"
    Private Const AddrKey As String = "<A"
    Private Const AddrSep As String = "</A"
    Private Const NameKey As String = "<NAME"
    Private Const NameSep As String = "</NAME"
    Private Const BancKey As String = "<BANC"
    Private Const BancSep As String = "</BANC"
    Private Const IdKey As String = "<ID"
    Private Const IdSep As String = "</ID"
    Private Const FunctKey As String = "<FUNCT"
    Private Const FunctSep As String = "</FUNCT"
    Private Const ENDSTRING As String = vbCrLf

End Class
End Namespace
