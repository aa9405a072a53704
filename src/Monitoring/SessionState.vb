Imports LANVOLOR

Namespace Monitoring
''' <summary>
''' A Module has one shared copy of every field. All screens read and write that copy, and it lives
''' until the process ends. The start values below are applied once, when the module is first used,
''' and nothing here resets them. None of these fields is locked, so code on any thread other than
''' the UI thread must synchronize its own access.
''' </summary>
Module SessionState
    ''' <summary>
    ''' Copying a Long field into an Integer throws OverflowException when the value is above
    ''' 2,147,483,647 or below -2,147,483,648.
    ''' </summary>
    Public LongValue1 As Long
    Public LongValue2 As Long
    Public Text1 As String = ""
    Public Text2 As String = ""
    Public IsEnabled As Boolean
    ''' <summary>
    ''' Flag1 starts True, while Booleans without = True start False. Code that tests it before any
    ''' assignment sees True.
    ''' </summary>
    Public Flag1 As Boolean = True
    Public Flag2 As Boolean
    Public LongValue3 As Long
    Public Number1 As Integer
    Public Number2 As Integer
    Public Number3 As Integer
    Public Number4 As Integer
    Public Text3 As String = ""
    Public Email As String = ""
    Public Phone As String = ""
    Public Count2 As Integer
    Public Level As Integer
    Public Text4 As String = ""
    Public Text5 As String = ""
    Public LongValue4 As Long
    Public Number5 As Integer
    Public Text6 As String = ""
    Public Text7 As String = ""
    Public Text8 As String = ""
    Public Number6 As Integer
    Public Text9 As String = ""
    Public Number7 As Integer
    Public Flag3 As Boolean
    Public Flag4 As Boolean
    Public Text10 As String = ""
    Public Text11 As String = ""
    Public Text12 As String = ""
    Public Text13 As String = ""
    Public Flag5 As Boolean = False
    ''' <summary>
    ''' A DateTime with no start value begins at DateTime.MinValue. Subtracting it from Now before
    ''' it is set gives a span of about two thousand years, not zero.
    ''' </summary>
    Public Time1 As DateTime
    Public Number8 As Integer
    Public Time2 As DateTime
    Public Number9 As Integer
    Public Number10 As Integer = 0
    Public Text14 As String = ""
    Public IsKindMatch As Boolean = False
    Public Number11 As Integer = 0
    Public Label2 As String = ""
    Public Flag6 As Boolean = False
    Public Position2 As Integer = 0
    Public Code As String = ""
    Public Flag7 As Boolean = False
    Public Number12 As Integer = 0
    Public Flag8 As Boolean = False
    Public Number13 As Integer = 0
    Public Flag9 As Boolean = False
    Public Flag10 As Boolean = False
    Public Flag11 As Boolean = False
    Public Flag12 As Boolean = False
    Public DelayThreshold As Integer = 1
    Public Number14 As Integer = 0
    Public Number15 As Integer
    Public Number16 As Integer
    Public Number17 As Integer
    Public Flag13 As Boolean = False
    ''' <summary>
    ''' This field holds Nothing until a form is assigned. Closing the form does not clear it, so a
    ''' closed and disposed form can stay referenced here. A Nothing check alone does not show
    ''' whether the form is still open.
    ''' </summary>
    Public OrderMapForm1 As frm_E상점주문지도포함_POS
    Public MessageForm As frm_메세지전송_2015
    Public Flag14 As Boolean
    Public LongValue5 As Long
    Public LongValue6 As Long
    Public Flag15 As Boolean
    Public LongValue7 As Long
    Public Flag16 As Boolean
    Public Flag17 As Boolean
    ''' <summary>
    ''' This string has no start value, so it is Nothing until assigned. VB's = operator treats
    ''' Nothing as equal to "", but calling a member such as Length or Trim on it throws
    ''' NullReferenceException.
    ''' </summary>
    Public Text15 As String

    Public Number18 As Integer = 0
    Public Flag18 As Boolean = False
    Public Number19 As Integer = 0

    Public LongValue8 As Long
    Public Text16 As String
    Public Text17 As String = ""
    Public Flag19 As Boolean = False
    Public LongValue9 As Long
    Public LongValue10 As Long
    Public LongValue11 As Long
    Public LongValue12 As Long
    Public LongValue13 As Long
    Public LongValue14 As Long
    Public LongValue15 As Long
    Public Text18 As String = ""
    Public Text19 As String = ""
    Public Flag20 As Boolean = False
    Public Flag21 As Boolean = False
    Public Number20 As Integer = 0
    Public Flag22 As Boolean = False
    Public LongValue16 As Long = 0
    Public Flag23 As Boolean = False
    Public Number21 As Integer = 0
    Public Revision As Integer = 0

    ''' <summary>
    ''' From here on, strings declared without = "" also start as Nothing, unlike the "" ones above.
    ''' Mixing the two matters only when members are called on the value.
    ''' </summary>
    Public IsActive As Boolean
    Public Text20 As String
    Public Link As String
    Public Number22 As Integer
    Public Time3 As DateTime
    Public Text21 As String
    Public Number23 As Integer
    Public Number24 As Integer
    Public Text22 As String
    Public LongValue17 As Long
    Public LongValue18 As Long
    Public LongValue19 As Long
    Public Text23 As String
    Public Number25 As Integer
    Public Text24 As String
    Public Number26 As Integer
    Public Number27 As Integer
    Public Number28 As Integer
    Public Number29 As Integer
    Public Text25 As String
    Public Duration As Long
    Public LongValue20 As Long
    Public Text26 As String
    Public Text27 As String
    Public Description As String
    Public Title As String
    Public Author As String
    Public Flag24 As Boolean
    Public Number30 As Integer
    Public Number31 As Integer
    Public Number32 As Integer
    Public Size2 As Long
    Public Number33 As Integer
    Public Number34 As Integer
    Public Text28 As String
    Public Flag25 As Boolean
    Public Text29 As String
    Public Text30 As String
    ''' <summary>
    ''' Inside a form or control, a bare Width means that object's own Width property, not this
    ''' field, because class members hide module members. Write SessionState.Width there.
    ''' </summary>
    Public Width As Integer
    Public Text31 As String
    Public Number35 As Integer
    Public Number36 As Integer
    Public Number37 As Integer
    Public Text32 As String
    Public IsHidden As Boolean
    Public Flag26 As Boolean
    Public Flag27 As Boolean
    Public Text33 As String
    Public Text34 As String
    Public Number38 As Integer
    Public Text35 As String
    Public Text36 As String
    Public Text37 As String
    ''' <summary>
    ''' Object fields start as Nothing and carry no declared type. A reader must cast the value to
    ''' whatever type the writer stored, and a wrong cast throws InvalidCastException at run time.
    ''' </summary>
    Public Item1 As Object
    Public Item2 As Object
    Public LongValue21 As Long
    ''' <summary>
    ''' Short fields hold -32,768 to 32,767. Assigning a larger Integer, for example 40000, throws
    ''' OverflowException unless the project turns off integer overflow checks.
    ''' </summary>
    Public RetryCount As Short
    Public ShortValue1 As Short
    Public RecordFound As Short
    Public StatusCode As Short
    Public ShortValue2 As Short
    Public Text38 As String
    Public ErrorCode As Short
    Public LastMessage As String
    Public Text39 As String
    Public Text40 As String
    Public Text41 As String
    Public Rating As Integer
    Public Number39 As Integer
    Public queryText As String
    Public Text42 As String = ""
    Public Number40 As Integer
    Public Text43 As String
    Public Text44 As String
    Public Number41 As Integer
    Public Priority As Integer
    Public Number42 As Integer
    Public Number43 As Integer
    Public Number44 As Integer
    Public Number45 As Integer
    Public LongValue22 As Long
    Public Flag28 As Boolean
    Public Text45 As String
    Public Text46 As String
    Public Text47 As String
    Public Text48 As String
    Public Text49 As String
    Public Flag29 As Boolean
    Public Text50 As String
    Public Number46 As Integer
    Public Flag30 As Boolean
    Public Text51 As String
    Public SortOrder As Integer = 0
    Public Number47 As Integer = 0
    Public Text52 As String
    Public Text53 As String
    Public Text54 As String
    Public Text55 As String

    Public Number48 As Integer = 0
    Public Number49 As Integer = 0
    Public Number50 As Integer = 0
    Public Number51 As Integer = 0
    Public Flag31 As Boolean = False
    Public Flag32 As Boolean = False
    Public Offset As Integer = 0
    Public Flag33 As Boolean = False
    Public LongValue23 As Long = 0
    Public LongValue24 As Long
    Public Flag34 As Boolean = False
    Public Number52 As Integer = 0

    Public Number53 As Integer = 0

    Public Number54 As Integer = 0
    Public Number55 As Integer = 1
    Public Text56 As String = ""
    Public Text57 As String = ""
    Public Limit As Integer = 0
    Public LongValue25 As Long = 0
    Public Flag35 As Boolean = False
    Public Flag36 As Boolean = False
    Public Category As String
    ''' <summary>
    ''' Forms and controls have their own Name property, so code inside them must write
    ''' SessionState.Name to reach this field.
    ''' </summary>
    Public Name As String = ""
    Public Path2 As String = ""
    Public Index As Integer = 0
    Public LongValue26 As Long = 0

    Public LongValue27 As Long
    Public LongValue28 As Long
    Public Number56 As Integer
    Public Flag37 As Boolean
    Public Number57 As Integer
    Public Number58 As Integer
    Public Text58 As String = ""
    Public Flag38 As Boolean
    Public Number59 As Integer
    Public Number60 As Integer
    Public Text59 As String = ""
    Public Text60 As String = ""
    Public Text61 As String = ""
    Public Text62 As String = ""
    Public Text63 As String = ""
    Public Text64 As String = ""
    Public Text65 As String = ""
    Public Text66 As String = ""
    Public Text67 As String = ""
    Public Text68 As String = ""
    Public Text69 As String = ""
    Public Text70 As String = ""
    Public Text71 As String = ""
    Public Text72 As String = ""
    Public Text73 As String = ""
    Public Text74 As String = ""
    Public Text75 As String = ""
    Public Text76 As String = ""
    Public Text77 As String = ""
    Public Text78 As String = ""
    Public Text79 As String = ""
    Public Text80 As String = ""
    Public Text81 As String = ""
    Public Text82 As String = ""
    Public Text83 As String = ""
    Public Text84 As String = ""
    Public Text85 As String = ""
    Public Text86 As String = ""
    Public LongValue29 As Long
    Public Number61 As Integer
    Public Flag39 As Boolean
    Public Number62 As Integer
    Public Text87 As String = ""
    Public Text88 As String = ""
    Public Text89 As String = ""
    Public Number63 As Integer = 0
    Public Comment As String = ""
    Public Text90 As String = ""
    Public Flag40 As Boolean = False
    Public Flag41 As Boolean = False
    Public Text91 As String = ""
    Public Text92 As String = ""
    Public Number64 As Integer = 0
    Public Number65 As Integer = 0
    Public Text93 As String = ""
    Public Notes As String = ""
    Public Text94 As String = ""
    Public Number66 As Integer = 0
    Public Number67 As Integer = 1
    ''' <summary>
    ''' Flag42 is the other Boolean that starts True. Its first read is True, not False.
    ''' </summary>
    Public Flag42 As Boolean = True
    Public Number68 As Integer = 0
    Public Flag43 As Boolean = False

    Public Number69 As Integer
    Public Flag44 As Boolean
    Public Number70 As Integer
    Public Number71 As Integer
    Public Number72 As Integer
    Public Number73 As Integer
    Public Number74 As Integer
    Public Number75 As Integer
    Public Number76 As Integer
    Public Number77 As Integer
    Public Number78 As Integer
    Public Text95 As String = ""
    Public Text96 As String = ""
    Public Text97 As String = ""
    Public Flag45 As Boolean
    Public Number79 As Integer
    Public Number80 As Integer
    Public Number81 As Integer
    Public Text98 As String = ""
    Public Text99 As String = ""
    Public Text100 As String = ""
    Public Text101 As String = ""
    Public Text102 As String = ""
    Public Text103 As String = ""
    Public Text104 As String = ""
    Public Text105 As String = ""
    Public Text106 As String = ""
    Public Text107 As String = ""
    Public Text108 As String = ""
    Public Text109 As String = ""
    Public Number82 As Integer
    Public Number83 As Integer
    Public Number84 As Integer
    Public Number85 As Integer
    Public Number86 As Integer
    Public Number87 As Integer
    Public Number88 As Integer
    Public Number89 As Integer
    Public Text110 As String = ""
    Public Text111 As String = ""
    Public Text112 As String = ""
    Public Text113 As String = ""
    Public Number90 As Integer
    Public Number91 As Integer
    Public Text114 As String = ""
    Public Text115 As String = ""
    Public Number92 As Integer
    Public Number93 As Integer
    Public Number94 As Integer
    Public Text116 As String = ""
    Public Text117 As String = ""
    Public Text118 As String = ""
    Public Text119 As String = ""
    Public Text120 As String = ""
    Public Flag46 As Boolean
    Public Text121 As String = ""
    Public LongValue30 As Long
    Public Flag47 As Boolean
    Public Flag48 As Boolean
    Public Text122 As String = ""
    Public Text123 As String = ""
    Public Text124 As String = ""

    Public Text125 As String = ""
    Public Text126 As String = ""
    Public Text127 As String = ""
    Public Text128 As String = ""
    Public LongValue31 As Long
    Public LongValue32 As Long
    Public Flag49 As Boolean
    Public Number95 As Integer
    Public Text129 As String = ""
    Public Text130 As String = ""
    Public Text131 As String = ""
    Public Text132 As String = ""
    Public Number96 As Integer = 0
    Public Text133 As String = ""
    Public Text134 As String = ""
    Public Text135 As String = ""
    Public Text136 As String = ""
    Public Number97 As Integer = 0
    Public Number98 As Integer = 0

    Public LongValue33 As Long = 0
    Public LongValue34 As Long = 0
    Public LongValue35 As Long = 0
    Public LongValue36 As Long = 0
    Public LongValue37 As Long = 0
    Public LongValue38 As Long = 0
    Public LongValue39 As Long = 0
    Public LongValue40 As Long = 0
    Public LongValue41 As Long = 0
    Public LongValue42 As Long = 0
    Public LongValue43 As Long = 0
    Public LongValue44 As Long = 0
    Public Text137 As String = ""
    Public Text138 As String = ""
    Public Text139 As String = ""
    Public LongValue45 As Long = 0
    Public Flag50 As Boolean = False
    Public Number99 As Integer = 0
    Public Flag51 As Boolean = False
    Public Number100 As Integer = 0
    Public Number101 As Integer = 0
    Public Number102 As Integer = 0
    Public Number103 As Integer = 0
    Public Number104 As Integer = 0
    Public Text140 As String = ""
    Public Number105 As Integer = 0
    Public Number106 As Integer = 0
    Public Text141 As String = ""
    Public Number107 As Integer = 0
    Public Number108 As Integer = 0
    Public Number109 As Integer = 0
    Public Number110 As Integer = 0
    Public Number111 As Integer = 0
    Public Flag52 As Boolean = False
    Public Number112 As Integer = 0
    Public Flag53 As Boolean = False
    Public Number113 As Integer = 0
    Public Number114 As Integer = 0

    Public Text142 As String = ""
    Public LastResult As String = ""
    Public Text143 As String = ""
    Public Text144 As String = ""
    Public Text145 As String = ""

    Public Text146 As String = ""
    Public Number115 As Integer = 0
    Public Number116 As Integer = 0
    Public Flag54 As Boolean = False
    ''' <summary>
    ''' This instance is created by New when the module is first used, and every caller shares it.
    ''' Assigning a new one here replaces it for all screens at once.
    ''' </summary>
    Public ConnectionManager As New SerialMonitorSupport
    Public Text147 As String = ""
    Public Text148 As String = ""
    Public Text149 As String = ""
    Public Flag55 As Boolean = False
    Public Number117 As Integer = 0
    Public Text150 As String = ""
    Public Text151 As String = ""
    Public Text152 As String = ""
    Public Text153 As String = ""
    Public Text154 As String = ""
    Public Text155 As String = ""
    Public Text156 As String = ""
    ''' <summary>
    ''' Writing = Nothing gives the same start value as OrderMapForm1, which has no initializer. The
    ''' same open-or-closed caution applies.
    ''' </summary>
    Public OrderMapForm2 As frm_E상점주문지도포함_POS = Nothing
    Public Flag56 As Boolean
    Public LongValue46 As Long
    Public Flag57 As Boolean
    Public Flag58 As Boolean
    Public Number118 As Integer
    Public Number119 As Integer
    Public Text157 As String = ""
    Public OrderMapForm3 As frm_E상점주문지도포함_POS = Nothing
    Public Text158 As String = ""
    Public Text159 As String = ""
    Public LongValue47 As Long
    Public Number120 As Integer
    Public Number121 As Integer

    Public Number122 As Integer = 0
    Public Text160 As String = ""
    Public Number123 As Integer = 0
    Public Number124 As Integer = 0
    Public Text161 As String = ""
    Public Text162 As String = ""
    Public Text163 As String = ""
    Public Flag59 As Boolean = False
    Public Number125 As Integer = 0
    Public Flag60 As Boolean = False

    Public Flag61 As Boolean = False
    Public Number126 As Integer = 0
    Public ColorMode As Integer = 0
    Public Number127 As Integer = 0
    Public Text164 As String = ""
    Public Number128 As Integer = 300
    Public Number129 As Integer = 0
    Public Number130 As Integer = 0
    Public Flag62 As Boolean = False

    Public Number131 As Integer
    Public Number132 As Integer
    Public Number133 As Integer
    Public LongValue48 As Long
    Public LongValue49 As Long
    ''' <summary>
    ''' The bound 20 is an upper index, so this array holds 21 entries, 0 to 20. Each entry is
    ''' Nothing until filled, and index 21 throws IndexOutOfRangeException.
    ''' </summary>
    Public TextSlots(20) As String
    Public Text165 As String = ""
    Public Text166 As String = ""

    Public Number134 As Integer = 1

    Public Number135 As Integer = 0
    Public Number136 As Integer = 0
    Public Number137 As Integer = 0


    Public ChangeConfirmed As Boolean
    Public SelectedDelayMinutes As Integer
    Public Number138 As Integer
    Public Number139 As Integer
    Public Number140 As Integer
    Public Flag63 As Boolean
    Public Flag64 As Boolean
    Public Text167 As String = ""
    Public Flag65 As Boolean
    Public Number141 As Integer
    Public Text168 As String = ""
    Public Text169 As String = ""
    Public LongValue50 As Long
    Public Text170 As String = ""
    Public LongValue51 As Long
    Public Number142 As Integer
    Public Text171 As String = ""
    Public Number143 As Integer
    Public Number144 As Integer
    Public Number145 As Integer
    Public Number146 As Integer
    Public Number147 As Integer
    Public Number148 As Integer
    Public Number149 As Integer
    Public Number150 As Integer
    Public Number151 As Integer
    Public Number152 As Integer
    Public Number153 As Integer
    Public Number154 As Integer
    Public Flag66 As Boolean
    Public Weight As Integer
    Public Number155 As Integer
    Public Number156 As Integer
    Public Number157 As Integer
    Public Text172 As String = ""
    ''' <summary>
    ''' Height is hidden the same way as Width. Code inside a form gets its own Height unless it
    ''' writes SessionState.Height.
    ''' </summary>
    Public Height As Integer = 0
    Public Flag67 As Boolean = False
    Public Flag68 As Boolean = False
    Public Text173 As String = ""
    Public Number158 As Integer
    Public Text174 As String = ""
    Public Number159 As Integer
    Public Number160 As Integer
    Public Number161 As Integer
    Public Number162 As Integer
    Public Number163 As Integer
    Public Number164 As Integer
    Public Number165 As Integer = 10
    Public Number166 As Integer = 10
    Public Flag69 As Boolean = False
    Public Number167 As Integer = 0
    Public Number168 As Integer = 0
    Public Number169 As Integer = 0
    Public Number170 As Integer = 0
    Public Number171 As Integer = 0
    Public Number172 As Integer = 0
    Public Text175 As String = ""
    Public Text176 As String = ""
    ''' <summary>
    ''' This Single starts at 1, so multiplying a size by it leaves the size unchanged until another
    ''' value is stored.
    ''' </summary>
    Public ScaleFactor As Single = 1
    Public Text177 As String = ""
    Public Text178 As String = ""
    Public Text179 As String = ""

End Module
End Namespace
