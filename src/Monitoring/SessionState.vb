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
    ''' <summary>
    ''' Because SessionState is a Module, its members are promoted to the namespace Monitoring. Code
    ''' inside that namespace, or code that imports it, can write LongValue2 without the module
    ''' name, and code elsewhere must qualify it as Monitoring.SessionState.LongValue2. An
    ''' unqualified name still binds first to any closer declaration with the same name, such as a
    ''' local variable, parameter or class member. A local LongValue2 therefore hides this field
    ''' inside that method without any warning.
    ''' </summary>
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
    ''' <summary>
    ''' Arithmetic between two Integer fields stays Integer, so the result must fit the Integer
    ''' range even when it is assigned to a Long. For example, 50,000 * 50,000 = 2,500,000,000
    ''' throws OverflowException under the default overflow checks before any assignment happens.
    ''' Converting one operand first, as in CLng(Number1) * Number2, makes the multiplication Long
    ''' and gives the full value.
    ''' </summary>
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
    ''' <summary>
    ''' Writing = False here gives the same start value as Flag2, Flag3 and the other Booleans that
    ''' have no initializer. The explicit False changes nothing at run time.
    ''' </summary>
    Public Flag5 As Boolean = False
    ''' <summary>
    ''' A DateTime with no start value begins at DateTime.MinValue. Subtracting it from Now before
    ''' it is set gives a span of about two thousand years, not zero.
    ''' </summary>
    Public Time1 As DateTime
    Public Number8 As Integer
    ''' <summary>
    ''' Time2 also starts at DateTime.MinValue. In VB, Nothing assigned to or compared with a
    ''' DateTime means that same minimum. So Time2 = Nothing is True until a real time is stored,
    ''' and storing Nothing into it later puts it back to that start value instead of clearing it.
    ''' </summary>
    Public Time2 As DateTime
    Public Number9 As Integer
    ''' <summary>
    ''' An explicit = 0 gives the same start as Number9 just above, which has no initializer, so
    ''' both read 0 on first use.
    ''' </summary>
    Public Number10 As Integer = 0
    Public Text14 As String = ""
    Public IsKindMatch As Boolean = False
    Public Number11 As Integer = 0
    Public Label2 As String = ""
    Public Flag6 As Boolean = False
    Public Position2 As Integer = 0
    ''' <summary>
    ''' String = in VB follows Option Compare, which is Binary unless the project or file sets Text.
    ''' Under Binary, "a1" = "A1" is False, and trailing spaces count, so "A1 " differs from "A1".
    ''' String.Equals with StringComparison.OrdinalIgnoreCase ignores case whatever the Option
    ''' Compare setting, and Trim removes the spaces.
    ''' </summary>
    Public Code As String = ""
    Public Flag7 As Boolean = False
    Public Number12 As Integer = 0
    Public Flag8 As Boolean = False
    Public Number13 As Integer = 0
    Public Flag9 As Boolean = False
    Public Flag10 As Boolean = False
    Public Flag11 As Boolean = False
    Public Flag12 As Boolean = False
    ''' <summary>
    ''' DelayThreshold starts at 1, so a division by it before any assignment divides by 1. Once 0
    ''' is stored, integer division with \ throws DivideByZeroException. The / operator instead
    ''' converts both sides to Double and returns Infinity, or NaN for 0 / 0, and storing that
    ''' Infinity back into an Integer throws OverflowException.
    ''' </summary>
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
    ''' <summary>
    ''' Text16 is one of the few strings in this group declared without = "". It starts as Nothing,
    ''' while Text17 and the fields beside it start as the empty string.
    ''' String.IsNullOrEmpty(Text16) is True in both starting states, so it covers a check that must
    ''' work before and after assignment.
    ''' </summary>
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
    ''' <summary>
    ''' Time3 sits among fields that begin as Nothing, but DateTime is a value type and can never
    ''' hold Nothing. It starts at 1 January 0001, 00:00, so Time3.Year returns 1 instead of
    ''' throwing. That makes an unset value easy to mistake for a real one, and testing Time3 =
    ''' DateTime.MinValue is how to tell.
    ''' </summary>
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
    Public AgencyId As Long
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
    ''' <summary>
    ''' Storing an Integer, DateTime or other value type in Item1 or Item2 boxes a copy, so later
    ''' changes to the original variable leave the stored value as it was. A class instance is
    ''' stored by reference instead. Changes made through the field and through any other variable
    ''' holding that instance then act on the same object.
    ''' </summary>
    Public Item2 As Object
    Public LongValue21 As Long
    ''' <summary>
    ''' Short fields hold -32,768 to 32,767. Assigning a larger Integer, for example 40000, throws
    ''' OverflowException unless the project turns off integer overflow checks.
    ''' </summary>
    Public RetryCount As Short
    Public ShortValue1 As Short
    ''' <summary>
    ''' RecordFound, StatusCode and ErrorCode are Short. If a Boolean is assigned to one of them, VB
    ''' converts True to -1 and False to 0, so a later test for = 1 does not match a stored True.
    ''' Converting a Short back to Boolean gives True for any nonzero value, -1 and 1 alike.
    ''' </summary>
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
    ''' <summary>
    ''' queryText has no initializer and starts as Nothing, while Text42 on the next line starts as
    ''' "". Len(queryText) returns 0 for Nothing and does not throw. Member calls such as
    ''' queryText.Contains need a value assigned first.
    ''' </summary>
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
    ''' <summary>
    ''' Number55 starts at 1, as do Number67, Number134 and DelayThreshold, while most other
    ''' Integers here start at 0. Code that treats 0 as meaning "not yet set" will see these four as
    ''' already set from the first read.
    ''' </summary>
    Public Number55 As Integer = 1
    Public Text56 As String = ""
    Public Text57 As String = ""
    Public Limit As Integer = 0
    Public LongValue25 As Long = 0
    Public Flag35 As Boolean = False
    Public Flag36 As Boolean = False
    ''' <summary>
    ''' Category has no = "", although the fields around it have initializers and Name below starts
    ''' as "". Category therefore begins as Nothing. Writing Category &amp; "" returns "" in that
    ''' case, which turns it into an empty string before members are called on it.
    ''' </summary>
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
    ''' <summary>
    ''' OrderMapForm1, OrderMapForm2, OrderMapForm3 and 주문화면 share one type but are four separate
    ''' variables. Assigning an instance to one leaves the others Nothing. If the same instance is
    ''' stored in two of them, setting one to Nothing still leaves the object reachable through the
    ''' other.
    ''' </summary>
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
    ''' <summary>
    ''' Number128 starts at 300 rather than 0, so a sum or comparison that uses it before any
    ''' assignment already includes 300. For example, Number128 + Number129 reads 300 on first use,
    ''' with Number129 still at 0.
    ''' </summary>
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
    ''' <summary>
    ''' Number165 and Number166 both start at 10, while Number164 above and Number167 below start at
    ''' 0. Before either is assigned, Number165 - Number166 is 0 and Number165 * Number166 is 100.
    ''' </summary>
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

    Public 출처접수여부 As Boolean
    Public BranchCode As String = ""
    Public DeliveryFee As Long
    Public FeeAdjusted As Boolean
    Public FeeMode As Integer
    Public FeeNote As String = ""
    Public FareCode As String = ""
    Public FareLevel As String = ""
    Public OrderType As Integer

    Public OperationType As Integer
    ''' <summary>
    ''' OperationType, UseInstantPrint and UsePrinterSave are Integers, not Booleans. If a Boolean
    ''' is stored in one, True becomes -1, so a test for = 1 misses it. With Option Strict Off,
    ''' using one of them directly as an If condition treats any nonzero value, such as 2 or -1, as
    ''' True.
    ''' </summary>
    Public UseInstantPrint As Integer
    Public UsePrinterSave As Integer
    Public NetXml As String = ""
    Public StartPrintThread As Boolean
    Public PrintNonOrders As Boolean

    Public LastStatus As String = ""
    Public LastDetail As String = ""
    Public LastCode As String = ""
    Public RequestCount As Integer

    Public ExcludedText As String = ""
    Public SecondaryAddress As String = ""
    Public PrimaryAddress As String = ""

    Public SelectedDetail As String = ""
    Public SelectedSearch As String = ""
    Public SelectedMatch As String = ""
    Public SelectedNote As String = ""
    Public SelectedFirstPart As String = ""
    Public SelectedExtraInfo As String = ""
    Public SelectedRemark As String = ""
    Public ChargeAmount As Long
    Public BaseThreshold As Long
    ''' <summary>
    ''' StepSize, StepCharge and the other amounts in this group are Long. Dividing two Longs with /
    ''' yields a Double, and converting that back with CLng rounds half to even: 250 / 100 = 2.5
    ''' becomes 2, while 350 / 100 = 3.5 becomes 4. Integer division with \ truncates instead,
    ''' giving 2 and 3, and Mod gives the remainders 50 and 50.
    ''' </summary>
    Public StepSize As Long
    Public StepCharge As Long
    Public HasSurcharge As Boolean
    Public BaseCharge As Long
    Public Surcharge As Long
    Public RouteMode As Integer
    Public UseStraightLine As Boolean
    Public DefaultCharge As Long

    Public ActionName As String = ""

    Public RoadAddress As String = ""
    Public LotAddress As String = ""

    Public SessionId As String = ""

    Public SelectedButtonName As String = ""
    Public PendingCount As Integer
    Public ActiveCount As Integer
    Public ZeroMode As Integer
    Public DoseLevel As Integer
    Public ResetRequested As Boolean
    Public CycleValue As String = ""
    Public IsBusy As Boolean

    Public CompanyId As String = ""

    Public ActiveCode As Integer

    ''' <summary>
    ''' ServerTime is held as text. CDate and DateTime.Parse read it with the current culture, so
    ''' "03/04" can become 3 April on one machine and 4 March on another. CDate("") throws
    ''' InvalidCastException while the field still holds its start value. DateTime.ParseExact with
    ''' CultureInfo.InvariantCulture reads a fixed format the same way everywhere.
    ''' </summary>
    Public ServerTime As String = ""
    Public DpId As Integer
    Public AnalysisNumber As Integer
    Public AnalysisWell As String = ""
    Public AnalysisNote As String = ""

    Public cellCode As String = ""
    Public packetTimestamp As Long
    Public packetCode As String = ""
    Public operatorName As String = ""
    Public ipdp2 As Integer
    Public ipGama31 As Integer
    Public ipGama30 As Integer
    Public ipEventCode As Integer
    Public settingText As String = ""
    Public settingValue As Integer
    Public settingFlag As Integer
    Public settingNote As String = ""

    Public systemNumber As String = ""
    Public dbPort As Integer
    Public dbServer As String = ""
    Public dbLogin As String = ""
    Public dbLanguage As String = ""
    Public dbOptions As String = ""

    Public BprId As Integer
    Public SerialNumberId As Integer
    ''' <summary>
    ''' OrderedKilos and the other Double fields hold binary floating point, which cannot represent
    ''' most decimal fractions exactly. For example, 0.1 + 0.2 gives 0.30000000000000004, so testing
    ''' that sum with = against 0.3 returns False. Comparing Math.Round of both sides, or checking
    ''' the absolute difference against a small tolerance, avoids that.
    ''' </summary>
    Public OrderedKilos As Double
    Public ReceptionDate As String = ""
    Public MachineName As String = ""
    Public ReceptionId As String = ""
    Public FreshnessCheck As Integer
    Public LotDate As String = ""
    Public NetKilos As Double
    Public PokeCode As String = ""
    Public PlantId As Integer
    Public HologramAtReception As Boolean
    Public IsFresh As Boolean
    Public PrintFlag As Integer
    Public PunchMode As Integer
    Public PrintDetail As Integer
    Public HologramFrom As Integer
    Public HologramTo As Integer
    Public HologramLabel As Integer
    Public HumidityPercent As Double
    Public MatTotal As Integer
    Public MatDetail As Integer
    Public ResultId As Integer
    Public StandardId As Integer
    Public ReturnPunch As Boolean
    Public StandardCodeFlag As Integer
    Public StandardResult As String = ""
    Public Result As String = ""
    Public CalibrationCode As Integer
    Public ReceptionSelection As Integer
    Public Frequency As String = ""
    Public UsageCode As Integer
    Public DcdfrCode As String = ""
    Public CohesionCode As Integer
    Public Cohesion As String = ""
    Public Energy As String = ""
    Public CamCode As String = ""
    Public ReceptionComment As String = ""
    Public HourText As String = ""
    Public Mphc1 As Double
    Public Mphc2 As Double
    Public Mphc3 As Double
    Public OhText As String = ""
    Public Dopm As String = ""
    Public Doa As String = ""
    Public Dovh1 As String = ""
    Public Dovh2 As String = ""
    Public Dovh3 As String = ""
    Public HoursWorked As Integer
    Public TapeId As Integer
    Public PalletsId As Integer
    Public StaplerId As Integer
    Public Seller As String = ""
    Public EntryScale As String = ""
    Public Tpv As Integer
    Public CertifiedLot As String = ""
    Public EquipmentNumber As Integer
    Public LaminationEndTime As String = ""
    Public LaminationShiftId As Integer
    Public ConaferMode As Integer
    Public GrossWeightConditioned As Double
    Public GrossWeightTapes As Double
    ''' <summary>
    ''' Subtraction between these Double fields carries the same error: 10.1 - 10.0 gives
    ''' 0.0999999999999996, not 0.1. Formatting with fixed decimals, such as ToString("0.00") giving
    ''' "0.10", hides the tail on screen. A comparison like NetWeight &gt;= 0.1 is still False for
    ''' that result.
    ''' </summary>
    Public NetWeight As Double
    Public InternalNetWeight As Double
    Public NetWeightConditioned As Double
    Public TapeTare As Double
    Public BoxTare As Double
    Public MaterialTare As Double
    Public RemainingTapeTare As Double
    Public RemainingTapesTare As Double
    Public StowageCount As Integer
    ''' <summary>
    ''' ExternalBundleFactor is a Single, which keeps about seven significant digits. Whole numbers
    ''' above 16,777,216 are no longer all representable, so 16,777,217 stored in a Single reads
    ''' back as 16,777,216. Widening a Single to Double keeps the Single's already rounded value, so
    ''' precision lost here is not recovered later.
    ''' </summary>
    Public ExternalBundleFactor As Single
    Public ExternalSequence As Integer
    Public EventVariation As String = ""
    Public EventName As String = ""
    Public EventResult As String = ""

    Public StationName As String = ""
    Public RefreshCount As Integer
    Public FileVersion As Integer
    Public FileHeader As String = ""
    ''' <summary>
    ''' CurrentName and PreviousName are independent strings, as are the other Current and Previous
    ''' pairs below, and nothing here copies one into the other. For PreviousName to keep the
    ''' earlier value, it must be assigned from CurrentName before CurrentName is overwritten. After
    ''' the overwrite, the old text is gone.
    ''' </summary>
    Public CurrentName As String = ""
    Public PreviousName As String = ""
    Public CurrentTitle As String = ""
    Public PreviousTitle As String = ""
    ''' <summary>
    ''' CurrentDate and PreviousDate are strings, so &lt; and &gt; compare them character by
    ''' character, not as dates. "10/01" sorts before "9/01" because "1" comes before "9". Only a
    ''' fixed-width year-month-day layout with leading zeros compares in date order as text; other
    ''' layouts need parsing first.
    ''' </summary>
    Public CurrentDate As String = ""
    Public PreviousDate As String = ""
    Public CurrentCode As String = ""
    Public PreviousCode As String = ""
    Public Option1 As Integer
    Public Option2 As Integer
    Public Option3 As Integer
    Public Option4 As Integer
    Public Option5 As Integer
    Public Option6 As Integer
    Public Option7 As Integer
    Public ViewMode As Integer
    Public SortMode As Integer
    Public FontSize As Integer
    Public ShowGrid As Integer
    Public AutoRefresh As Integer
    ''' <summary>
    ''' Inside a form, a bare WindowState means the form's own WindowState property, a
    ''' FormWindowState value, not this Integer. Code there must write SessionState.WindowState to
    ''' reach this field. WindowLeft, WindowTop, WindowWidth and WindowHeight do not share a name
    ''' with Form members, so they resolve to these fields directly.
    ''' </summary>
    Public WindowState As Integer
    Public WindowLeft As Integer
    Public WindowTop As Integer
    Public WindowWidth As Integer
    Public WindowHeight As Integer
    Public SourceName As String = ""
    Public SourceCode As String = ""
    Public SourceDate As String = ""
    Public DatabaseName As String = ""
    Public LoginName As String = ""
    Public Department As String = ""
    Public TeamName As String = ""
    Public LocationName As String = ""
    Public CallMode As Integer
    Public LanguageName As String = ""
    Public ThemeName As String = ""
    Public DisplayTitle As String = ""
    Public ExtraSetting1 As String = ""
    Public ExtraSetting2 As String = ""
    Public ExtraSetting3 As String = ""
    Public ExtraSetting4 As String = ""

    Public UserRole As String = ""
    Public GroupCode As String = ""
    Public PermissionFound As Boolean
    Public RemainingHours As Integer
    Public RemainingMinutes As Integer
    Public RemainingSeconds As Integer
    Public IsFlagged As Boolean
    Public SelectionId As String = ""
    Public IsMultiDay As Boolean

    Public MinBarcodeNum As Integer
    Public VendorLen As Integer
    Public UserPath As String = ""
    Public DbSystem As String = ""
    Public OperatingCode As Integer
    Public SystemFileName As String = ""
    Public LineCode As Integer
    Public MsgCode As String = ""
    Public M1Len As Integer
    Public InvoiceLen As Integer
    Public IsSfisServer As Boolean
    Public LastBarcodeNum As Long
    Public IsDayWorkNew As Boolean
    Public DayStartTime As String = ""
    Public IsLastShip As Integer

    Public Ord_Menu As Integer
    Public Ord_Menu_Net As Integer

    Public OptionCode As Integer
    Public TimeValue As Long
    Public ReferenceText As String = ""
    Public SourceText As String = ""
    Public TypeCode As Integer
    Public OwnerText As String = ""
    Public NumberText As String = ""
    Public PriorityCode As Integer
    Public IsConfirmed As Boolean
    Public LinkedId As Long
    Public ReleaseNo As Integer
    Public LastTrackNo As Long

    Public IsModeMatch As Boolean
    Public Address As String = ""

    Public Quantity As Integer
    Public Sequence As Integer
    Public Contact As String = ""
    Public CustomerCode As String = ""

    Public GroupId As Integer
    Public AccountNumber As String = ""
    Public UserLevel As String = ""
    Public AccountName As String = ""
    Public DisplayName As String = ""
    Public CampaignId As String = ""
    ''' <summary>
    ''' Inside a form or control, a bare Location is the object's own Location property, a position.
    ''' Assigning a string to it there does not reach this field and does not compile, so
    ''' SessionState.Location must be written to name this String.
    ''' </summary>
    Public Location As String = ""
    Public ShiftId As Integer
    Public TeamId As Integer
    Public IsSupervisor As Boolean
    Public CanEdit As Boolean

    Public PortName As String = ""
    Public ConnectionMode As String = ""
    ''' <summary>
    ''' BaudRate, like BaudRate2, is text that starts as "". CInt(BaudRate) throws
    ''' InvalidCastException while it is empty or holds something like "9600 bps".
    ''' Integer.TryParse(BaudRate, value) handles the same cases by returning False and setting
    ''' value to 0 instead of throwing.
    ''' </summary>
    Public BaudRate As String = ""
    Public PortName2 As String = ""
    Public ConnectionMode2 As String = ""
    Public BaudRate2 As String = ""
    Public SubTitle As String = ""
    Public Config1 As Integer
    Public Config2 As Integer
    Public Config3 As Integer
    Public Config4 As Integer
    Public Config5 As Integer
    Public Config6 As Integer
    Public Config8 As Integer
    Public Config10 As Integer
    Public Config11 As Integer
    Public Config13 As Integer
    Public Config14 As Integer
    Public Config15 As Integer
    Public Config16 As Integer
    Public Config17 As Integer
    Public Config18 As Integer
    Public Config19 As Integer
    Public RsPulse As Integer
    Public FvaEnabled As Boolean
    Public ActiveRsPulse As Integer
    Public FvaInUse As Boolean

    Public HostName As String = ""
    Public ModuleNo As String = ""
    Public CurrentMode As String = ""
    Public ContainerName As String = ""

    Public CurrentUser As String = ""
    Public ScreenName As String = ""

    Public UseArsPos As Integer
    ''' <summary>
    ''' Each Search field and its Original partner are separate strings. Strings are immutable, so
    ''' assigning SearchCity later never changes SearchCityOriginal. As a result, SearchCity
    ''' &lt;&gt; SearchCityOriginal becomes True as soon as only one of the pair is given a new
    ''' value.
    ''' </summary>
    Public SearchCity As String = ""
    Public SearchCityOriginal As String = ""
    Public SearchDong As String = ""
    Public SearchDongOriginal As String = ""
    Public SearchLotNumber As String = ""
    Public SearchLotNumberOriginal As String = ""
    Public SearchBuilding As String = ""
    Public SearchBuildingOriginal As String = ""
    Public SearchDong2 As String = ""
    Public SearchDong2Original As String = ""
    Public SearchLotNumber2 As String = ""
    Public SearchLotNumber2Original As String = ""
    Public SearchBuildingName As String = ""
    Public SearchBuildingNameOriginal As String = ""
    Public DefaultSearchAddress As String = ""
    Public SelectedPhone As String = ""
    Public PhoneInputState As Integer
    Public SelectedLotRowId As Long
    Public AutoMatchDistance As Long

    Public gloginID As String = ""

    Public ShopSubCode As String = ""
    Public OperatorCode As String = ""
    Public TerminalCode As String = ""

    Public loginDate As Integer
    Public pid As String = ""
    Public tid2 As String = ""

    Public KindId As String = ""
    Public DeviceId As String = ""

    Public UserCode As String = ""
    Public SelectResult As Integer

    Public LastJibunAddress As String = ""
    Public LastRoadAddress As String = ""
    Public LastBuildingNumber As String = ""
    Public ForwardingServerId As String = ""
    Public ServerId As String = ""
    Public IsConnected As Boolean
    ''' <summary>
    ''' OrderNumber is Long, but LinkedOrderNumber right below it is Integer. A value such as
    ''' 3,000,000,000 fits the first and cannot be stored in the second.
    ''' </summary>
    Public OrderNumber As Long
    Public LinkedOrderNumber As Integer
    Public UseBrowserMap As Boolean
    Public IsInitialScreen As Boolean
    Public InputMode As Integer

    Public IsCompactLayout As Boolean
    Public LayoutMode As Integer
    Public DefaultDestination As String = ""
    Public RequestMemo As String = ""

    Public DisplayScale As Integer
    Public 강제취소_승차지_변경전_기존주문번호 As String = ""

    Public 방식 As String = ""
    Public 저장암호 As Integer
    Public readMode As Integer
    Public 전국지사구분 As String = ""
    Public 전국지사암호 As String = ""
    Public 각사명 As String = ""
    Public 전국지사명 As String = ""
    Public addname As Integer
    Public formloadOK As Boolean
    Public 상점방식 As Boolean
    Public 시작년도 As Integer
    Public 내선번호기억 As Integer
    Public 내아이디 As String = ""
    Public MASTER아이디 As String = ""
    Public MASTER지점번호 As String = ""
    Public m아이디 As Integer
    Public 마스터암호 As String = ""
    Public 방식내용 As String = ""
    Public 내취급번호 As Integer
    Public T대리점확인 As Integer
    Public 그리드설정 As Integer
    Public 그리드크기 As Integer
    Public 기본그리드크기 As Integer
    Public 지사코드 As String = ""
    Public 기록사용 As Integer
    Public 기록정보 As String = ""

    Public STNum As String = ""


    Public PayRingMerchantId As String = ""

    Public CurrentTime As String = ""
    Public 카드충전발행구분 As String = ""

    Public nint_현재여유중인_공지사항_갯수 As Integer
    Public gstr_주문시_지점명 As String = ""
    Public StoreNumber As Long
    Public Nint_영업시간_사용 As Integer
    Public Nint_영업시작_시간 As Integer
    Public Nint_영업시작_분 As Integer
    Public Nint_영업마감_시간 As Integer
    Public Nint_영업마감_분 As Integer
    Public CurrentDistance As Integer
    Public CalculatedFee As Long
    Public BaseDistance As Integer
    Public gint_거리요금제2_몇yard_당 As Long
    Public gint_거리요금제2_추가요금 As Long
    Public gint_계산금액에_추가금을더하기 As Boolean
    Public BaseFee As Long
    Public OwnerSurcharge As Long

    Public g_iJanguView_Biz_Default_Data As Integer
    Public Value_Business_Initial As String = ""
    Public g_Address_GPS As String = ""
    Public g_OptionName_GPS As String = ""
    Public g_text_search As String = ""
    Public g_Customer_Number As Long
    Public g_Jaro_Basic_Cost As Long
    Public g_Jaro_Basic_Cost3 As Long
    Public g_Jaro_Basic_Cost2 As Long
    Public g_ComPort_Use As Integer

    Public AllowEarlyDelivery As Integer
    Public IsOrderPending As Boolean
    Public ViewOnlyMode As Integer
    Public SelectedCustomer As String = ""
    Public SelectedAmount As Long
    Public PaymentChoice As Integer
    Public IsOverLimit As Boolean
    Public LookupResult As String = ""
    Public CompletionMode As Integer

    Public App_DB As String = ""

    Public 변경배달요금 As Long
    Public 배달요금 As Long

    Public UseRouteButton As Integer
    Public UseInterfaceMenu As Integer
    Public UseAutoLinkOnReceipt As Integer

    Public SelectedCode As String = ""
    Public MapColor As String = ""

    Public ReprintFlag As Integer
    Public CurrentLatitude As String = ""
    Public CurrentLongitude As String = ""
    Public CurrentAddressName As String = ""
    Public SelectedAddressValue As Long

    Public SangtapInfo_조회완료 As Boolean
    Public ServerPort As String = ""
    Public AddMinusConfig_분단위 As Integer
    Public 추가_상점_처리시간값 As Integer
    Public 배차대기문구 As String = ""
    Public 상점정보_조회됨 As Boolean
    Public 할증정보 As String = ""
    Public 할증브랜드콜정보 As String = ""
    Public UseFlagRC As Integer
    Public OK_UseBaeMin As Boolean

    Public SettingsPermission As Integer
    Public PermissionItem As String = ""
    Public AccessLevel As String = ""
    Public CompanyNumber As String = ""
    Public AppVersion As String = ""
    Public DistanceCounter As Integer
    Public NoticeWindow As Integer
    Public ServerAddress As String = ""

    Public DepartureText As String = ""
    Public SelectedRateValue As Long

    Public JibunAddress As String = ""
    Public RoadNameAddress As String = ""
    Public BuildingName As String = ""

    Public LastOutputText As String = ""
    Public DisplayText As String = ""

    Public FirstBundleCallNumber As Integer
    Public RepeatRing As Boolean
    Public ManagementNumber As String = ""
    Public ServerMode As Integer
    Public CidMode As Integer
    Public LoadTimeLog As String = ""
    Public CallManager As String = ""

    Public SelectedStatus As String = ""
    Public SelectedShopId As String = ""
    Public OriginAddress As String = ""
    Public ReceiptOriginAddress As String = ""
    Public OriginContact As String = ""
    Public ReceiptTitle As String = ""
    Public MapLongitude As String = ""
    Public MapLatitude As String = ""
    Public OriginJibunAddress As String = ""
    Public OriginBuildingName As String = ""
    Public AddressConfirmed As Boolean
    Public CenterLatitude As String = ""
    Public CenterLongitude As String = ""
    Public DestinationRoadAddress As String = ""
    Public AmountLimit As Integer
    Public LastContactPhone As String = ""

    Public ProgramType As String = ""
    Public ConfigPassword As String = ""
    ''' <summary>
    ''' RefreshInterval is a Decimal, so base-ten fractions such as 0.1 are exact and 0.1D + 0.2D =
    ''' 0.3D holds. CInt rounds it half to even, so 2.5D becomes 2 and 3.5D becomes 4. The field
    ''' starts at 0D.
    ''' </summary>
    Public RefreshInterval As Decimal
    Public UsePassword As Integer
    Public SoundNotify As Integer
    Public ServerType As String = ""
    Public BankName As String = ""
    Public ConnectionState As Integer
    Public IpAddress As String = ""

    Public g공지보내기시작번호 As Integer
    Public g운영모드 As String = ""
    Public gServerSetting As String = ""

    Public MapPanelWidth As Integer

    Public MapSearchKind As Integer
    Public UseCidGps As Boolean
    Public SearchIdValue As Long
    Public SearchIdFlag As Integer
    Public BaseLatitude As String = ""
    Public TelNumber As String = ""
    Public FinanceCardInput As Integer
    Public OfficeAddress As String = ""
    Public BaseLongitude As String = ""
    Public SavedCoordinates As String = ""
    Public CarLatitude As String = ""
    Public CarLongitude As String = ""

    Public V_거꾸로입력의_숫자_test As Integer
    Public V_로그인POS코드 As String = ""

    Public G시스템구분 As Integer
    Public G쇼핑몰코드 As String = ""
    Public G지도조회시전체 As Boolean
    Public G_사용모드 As Integer

    Public CallInput As String = ""
    Public TerminalHost As String = ""
    Public TerminalPort As Integer

    Public CallKind As String = ""
    Public ReceivedCount As Integer
    ''' <summary>
    ''' TotalCallCount and most of the other call counts below are Long, while DirectCallCount and
    ''' ReceivedCount are Integer. An expression mixing them, such as TotalCallCount +
    ''' DirectCallCount, is widened to Long. Storing that result in an Integer field then requires
    ''' the value to fit the Integer range.
    ''' </summary>
    Public TotalCallCount As Long
    Public DirectCallCount As Integer
    Public KkcCallCount As Long
    Public SmCallCount As Long
    Public TkCallCount As Long
    Public HeadOfficeCallCount As Long
    Public CsCallCount As Long
    Public DisplayedFare As Integer
    Public FixedFare As Integer
    ''' <summary>
    ''' These start, end and waypoint fields are Strings, so equality compares text. "37.5" and
    ''' "37.50" are different values even though they denote the same number. Code that needs
    ''' numeric equality has to parse both sides first.
    ''' </summary>
    Public StartLatitude As String = ""
    Public StartLongitude As String = ""
    Public EndLatitude As String = ""
    Public EndLongitude As String = ""
    Public Origin1 As String = ""
    Public Origin2 As String = ""
    Public Origin3 As String = ""
    Public Destination1 As String = ""
    Public Destination2 As String = ""
    Public Destination3 As String = ""
    Public Waypoint1 As String = ""
    Public Waypoint2 As String = ""
    Public Waypoint3 As String = ""
    Public Waypoint4 As String = ""
    Public ExtraWaypoint1 As String = ""
    Public AgentBranchName1 As String = ""
    Public AgentBranchName2 As String = ""
    Public AgentBranchName3 As String = ""
    Public AgentBranchName4 As String = ""
    Public Waypoint5 As String = ""
    Public ExtraWaypoint2 As String = ""
    Public ExtraWaypoint3 As String = ""
    Public EmployeeCode As String = ""
    Public CustomerViewMode As Integer

    Public KtLoginId As String = ""
    Public KtLoginPassword As String = ""
    Public KtAccountId As String = ""
    Public KtAccountKey As String = ""
    Public KtLoginResult As Integer
    Public MapDisplayMode As Integer
    Public DistrictDoubleClickPending As Boolean
    Public FixedLayoutMode As Integer

    Public 다국어_기본언어 As String = ""
    Public 주소데이타구분별표 As String = ""
    Public 읽은주소 As String = ""
    Public 매칭된주소 As String = ""
    Public X좌표 As String = ""
    Public Y좌표 As String = ""
    Public 업종 As String = ""
    Public 지도확인여부 As Boolean
    Public 배달건_업종 As String = ""
    Public 배달건_읽은주소 As String = ""
    Public 도로명주소 As String = ""
    Public 배달건_도로명주소 As String = ""
    Public 배달건_구분별표 As String = ""
    Public 배달건_매칭주소 As String = ""
    Public 건물명 As String = ""
    Public 배달건_건물명 As String = ""
    Public 배달건_X좌표 As String = ""
    Public 배달건_Y좌표 As String = ""
    Public 정확지명선택 As Boolean
    Public 지명설정값 As String = ""

    Public 별표추가할증여부 As Boolean
    Public 동이름 As String = ""
    Public 상점아이디 As Long
    Public 현금사용_당일_최대허용콜수 As Integer
    Public 현금사용_당일_최소허용콜수 As Integer
    Public 가맹점아이디 As String = ""
    Public 가맹점비번 As String = ""
    Public 전국가맹점UID As String = ""

    Public AccountId As String = ""
    Public CidPriority As Integer

    Public AddressBuildingOrder As Integer
    Public CallerPhone As String = ""
    Public AgentId As String = ""
    Public PosButtonWidth As Integer
    Public PosButtonHeight As Integer
    Public PosAreaHeight As Integer
    Public PosAreaWidth As Integer
    Public PosListWidth As Integer

    Public SearchClause As String = ""

    Public g_sangho1 As String = ""
    ''' <summary>
    ''' Date is the VB keyword for System.DateTime, so g_ddate starts at 1 January 0001, like Time1
    ''' and Time2. g_ddate.AddDays returns a new value and leaves g_ddate unchanged unless the
    ''' result is assigned back to it.
    ''' </summary>
    Public g_ddate As Date
    Public g_old_penalty As Integer
    Public g_add_ddate As Integer
    Public g_add_penalty_cancel As Boolean
    Public g_prepaid_balance As Long

    Public ButtonMode As Integer

    Public gUSE_BLACK_BTN As Integer

    Public IsLargeScreen As Boolean
    Public CurrentDongName As String = ""
    Public ScreenCode As String = ""

    ''' <summary>
    ''' PUB_CUST_NO and the other PUB_ fields are text. Turning them into numbers drops leading
    ''' zeros: CLng("007") is 7 and 7.ToString() is "7", so a round trip through a number changes
    ''' the stored text. CLng("") throws InvalidCastException.
    ''' </summary>
    Public PUB_CUST_NO As String = ""
    Public PUB_DEAL_SER As String = ""
    Public PUB_CUST_CO As String = ""
    Public PUB_CAR_NO As String = ""
    Public PUB_CUST_AREA As String = ""
    Public PUB_CUST_GRP As String = ""
    Public PUB_CUST_SAYOU As String = ""
    Public DI_ADDR01 As String = ""
    Public DI_ADDR02 As String = ""
    Public PUB_CUST_ADDR As String = ""
    Public PrintPortName As String = ""
    Public PhoneWindowActive As Boolean
    Public CardPayAmount As Long
    Public CardPayConfirmed As Boolean
    Public CardPayCoupon As Boolean
    Public CardPayMinutes As Integer
    Public CardPayMode As Integer
    Public CardPayDelay As Boolean

    Public CurrentDong As String = ""
    Public FullAddress As String = ""
    Public LotNumber As String = ""
    Public AlternateBuildingName As String = ""

    Public AA030_권장검색리스트_사용 As Boolean
    Public 정식프로그램_등급 As Integer
    Public 공업지역_여부 As Integer
    Public 거리요금구간설정 As Integer
    Public 후불_여부 As Boolean
    Public 선택거리 As String = ""

    Public BranchNumberMode As Integer
    Public StoreName As String = ""
    Public CoordX As String = ""
    Public CoordY As String = ""
    Public LinkedOrderNo As Integer
    Public LinkedMateNo As Integer

    Public AddressMode As Integer
    Public UseRegionPrefix As Boolean
    Public DistanceMeters As Long
    Public AutoReturnToStart As Boolean
    Public OpenExtraInput As Integer

    Public 국내_해외_지도_구분용_1이면_국내_그외면_해외 As Integer
    Public 접속단말기_고유식별키_대문자 As String = ""
    Public 고객센터_주문화면구분_2종류_基本 As Integer
    Public 예약콜_사용여부 As Boolean
    Public 출발지_도착지_주소_및주소검색_사용함 As Boolean
    Public 대표번호_구분용_100보다큰수 As Integer
    Public 경로거리계산_사용여부 As Integer
    Public 배차화면요금계산을_로드밸런스서버_사용 As Integer
    ''' <summary>
    ''' 거리_배율 is a Single with no initializer, so it starts at 0, unlike ScaleFactor, which starts
    ''' at 1. Multiplying a value by it before a factor is stored gives 0, not the unchanged value.
    ''' </summary>
    Public 거리_배율 As Single

    Public IsMapEnabled As Boolean
    Public MapType As Integer
    Public IsPosDongSelect As Boolean
    Public PanelHeight As Integer
    Public BuildingDetail As String = ""
    Public LastRegionText As String = ""

    Public Str_RCPTPrinter As String = ""
    Public Use_POS_RCPTprinter As Integer
    Public strCallType As String = ""
    Public Use_POS_KITCHprinter As Integer
    Public Str_KICHPrinter As String = ""
    Public Str_RCPTPrinterName As String = ""
    Public Str_KICHPrinterName As String = ""
    Public 지출증빙데이타가열려있나 As Integer
    Public strLastCallType As String = ""
    Public nStep3_완료전표출력 As String = ""

    Public sz_기존저장된_프린터이름 As String = ""
    Public sz_상점상호 As String = ""
    Public i_선불차감방식 As Integer
    Public i_정액제선불차감금액 As Long
    Public i_기존저장된_고객콜번호 As Integer
    Public i_기존저장된_시리얼프린터번호 As Integer
    Public sz_기존저장된_시리얼프린터종류 As String = ""
    Public sz_기존저장된_고객콜속도 As String = ""
    Public sz_기존저장된_프린터속도 As String = ""
    Public sz_관리자비번 As String = ""
    Public sz_매장비번 As String = ""
    Public sz_변경전_상점구분 As String = ""
    Public sz_관리자아이디 As String = ""
    Public sz_환경설정_기본값 As String = ""
    Public sz_환경설정_선택값 As String = ""
    Public g_선택_프로그램코드 As String = ""
    Public sz_관리자비번_변경 As String = ""
    Public sz_관리자아이디_변경 As String = ""
    Public sz_환경설정_현재값 As String = ""
    Public sz_설정_상점구분 As String = ""
    Public sz_매장아이디 As String = ""

    Public WorkingSystem As Integer
    Public GV_Long_공휴비배차_콜수 As Long
    Public GV_Long_당월이전_배차_콜수 As Long
    Public GV_Long_당월취소_배차_콜수 As Long
    Public 제한_콜수 As Long
    Public 회사제한_KT콜수 As Long
    Public KT제한여부 As Integer
    Public GPS사수_최대 As Integer
    Public GPS사수_최소 As Integer
    Public 선결제_이용개수 As Integer
    Public 사업자 As String = ""
    Public Login사번ID As String = ""
    Public GV_INTEGER_유료OPTION_전체금액 As Integer
    ''' <summary>
    ''' This field is declared As Integer, so its range is -2,147,483,648 to 2,147,483,647 whatever
    ''' its name says. The field above it is also Integer, while the GV_Long fields a few lines up
    ''' are Long.
    ''' </summary>
    Public GV_Long_고정요금제사전결제_결제금액 As Integer
    Public 카드식별여부 As Integer
    Public 스마트콜구분 As Integer
    Public 카드사용불가 As Boolean
    Public 브라우저경유진행방식_결제금액_카드 As Integer
    Public 정식주문전평가_예약구간제할증_콜이동_주문수정 As Integer
    Public GM_BSTR_작은콜_구간제할증적용여부 As Boolean

    Public s_인터넷전화번호 As String = ""
    Public s_인터넷전화번호9 As String = ""
    Public s_컴퓨터명칭 As String = ""
    Public s_컴퓨터명칭_인터넷전화기 As String = ""
    Public s_콜센터번호 As String = ""
    Public s_콜센터번호9 As String = ""
    Public n_고객유형 As Integer
    Public s_사업장명칭 As String = ""
    Public s_전화번호 As String = ""
    Public s_매니저연락처 As String = ""
    Public s_부서담당자 As String = ""
    Public n_설정1 As Integer
    Public n_설정3 As Integer
    Public n_설정4 As Integer
    Public n_설정6 As Integer
    Public n_설정7 As Integer
    Public n_설정8 As Integer
    Public n_설정9 As Integer
    Public n_설정10 As Integer
    Public n_설정11 As Integer
    Public n_설정12 As Integer
    Public n_설정16 As Integer
    Public n_설정18 As Integer
    Public n_설정19 As Integer
    Public b_설정20 As Boolean
    Public n_설정21 As Integer
    Public n_설정22 As Integer
    Public n_설정23 As Integer
    Public n_설정24 As Integer
    Public s_직전전화번호 As String = ""
    Public n_직전고객유형 As Integer
    Public s_직전사업장명칭 As String = ""
    Public s_제목9 As String = ""
    Public s_직전매니저연락처 As String = ""
    Public s_직전부서담당자 As String = ""
    Public n_안심번호 As Integer
    Public n_목적지 As Integer
    ''' <summary>
    ''' n_현재목적지 is a String, while n_목적지 above it is an Integer. With Option Strict Off, assigning
    ''' n_목적지 to it turns 5 into "5". The reverse assignment throws InvalidCastException while
    ''' n_현재목적지 holds "" or any text that is not a number.
    ''' </summary>
    Public n_현재목적지 As String = ""

    Public 요금제구분 As Integer
    Public 거리요금금액 As Integer
    Public 기존요금제사용 As Integer
    Public 요금제 As Integer
    Public 배달시간 As Integer
    Public 기본지불구분 As String = ""
    Public 지불구분 As String = ""
    Public 선결제플레그 As Integer
    Public 카드결제요청진행 As Boolean
    Public 문자입금확인 As Integer
    Public 요금제_사용안함 As Boolean

    Public ChatGroupKey As String = ""
    Public ChatShopType As String = ""
    Public AmountChanged As Boolean
    Public RequestAmount As Long

    Public AccountKey As String = ""
    Public PreviousData As String = ""
    Public PrintAreaTableKind As Integer

    Public FaxNumber As String = ""

    Public FixValue As String = ""
    Public soOn휴일 As String = ""

    Public bFMS_ClearDone As Boolean

    Public RD_AREA_POSDB As String = ""

    Public PosConfirmEnabled As Boolean
    Public PosConfirmMode As Integer
    Public StorePhoneNumber As String = ""
    Public PaymentAmount As Integer
    Public PhoneCheckMode As Integer
    Public RiderDispatch As Boolean
    Public PrepaidAmount As Integer
    Public OrderEditRequested As Boolean

    Public IsPosMode As Boolean
    Public PendingRowId As Integer
    Public IsCallActive As Boolean
    Public RowType As String = ""
    Public TableCode As String = ""
    Public PreviousStoreCode As String = ""
    Public SelectedCellText As String = ""
    Public LongitudeText As String = ""
    Public LatitudeText As String = ""
    Public SearchKeyword As String = ""
    Public SearchResult As String = ""
    Public IsSearchDone As Boolean
    Public AddressText As String = ""
    Public ContactPhoneText As String = ""

    Public TOD_New As Integer
    Public TOD_Delivery As Integer
    Public TOD_Pickup As Integer
    Public TOD_Motor As Integer
    Public TOD_Ondal As Integer
    Public TOD_Kakao As Integer
    ''' <summary>
    ''' TOD_Web and TOD_cancel are Long, while the TOD fields around them are Integer. A sum such as
    ''' TOD_New + TOD_Web is therefore Long. TOD_New + TOD_Delivery stays Integer and can overflow
    ''' before it is widened.
    ''' </summary>
    Public TOD_Web As Long
    Public TOD_cancel As Long
    Public TOD_CancelCount As Integer

    Public ReadyDriverCount As Integer
    Public StoreWaitCount As Integer
    Public ExtraWaitMinutes As Integer
    Public ArsMode As Integer
    Public DestinationDecisionRate As Integer
    Public StoreDestinationAdd As String = ""
    Public DbDateValue As Long

    Public SysConfig As String = ""
    Public CustomerId As String = ""
    Public ContractAmount As Long
    Public PrepaidFee As Long

    Public SurchargeAmount As Integer
    Public DelayMinute As Integer
    Public ForceReload As Boolean
    Public MapSearchEnabled As Boolean
    Public MapSearchMode As Integer
    Public ClosingAmount As Integer
    Public FeeSectionMode As Integer
    Public RequireFeePlan As Boolean
    Public BranchNo2 As Integer
    Public Circle3Type As Integer
    Public BranchNo As String = ""
    Public TimeArea As String = ""
    Public TimeAmPm As Integer
    Public TimeStore As String = ""
    Public Circle3Value As Integer
    Public PhoneLinkYN As String = ""
    Public DelayTime As Integer
    Public StoreEnabled As Boolean
    Public StatusCount1 As Integer
    Public StatusCount2 As Integer
    Public StatusCount3 As Integer

    Public G할증음성출력 As Integer
    Public 자동설정창 As Integer
    Public 상점주소도로명 As Boolean
    Public SearchDistance As Long
    Public ExtraDistance As Integer
    Public CurrentArea As String = ""
    Public OrderCopyEnabled As Integer
    Public SavedAddress As String = ""
    Public CurrentAreaDetail As String = ""
    Public SavedArea As String = ""
    Public SavedMapX As String = ""
    Public SavedMapY As String = ""

    Public AgencyAddress As String = ""
    Public AgencyAddressDetail As String = ""
    Public AgencyExtraText As String = ""
    Public DongName As String = ""
    Public StoreList As String = ""
    ''' <summary>
    ''' Latitude and Longitude hold text. Double.Parse and CDbl read it with the current culture, so
    ''' "37.5" parses as 37.5 where the decimal mark is a point but fails or gives another number
    ''' where it is a comma. Passing CultureInfo.InvariantCulture to Double.Parse reads a point the
    ''' same way on every machine.
    ''' </summary>
    Public Latitude As String = ""
    Public Longitude As String = ""
    Public ResetScreenOnSearch As Boolean
    Public Fare As Integer
    Public PendingPhoneNumber As String = ""
    Public ExtraInputMode As Integer

    Public CustomerPhone As String = ""
    Public gs전화번호미등록전화건경우 As Boolean
    Public DelayAlertActive As Boolean
    Public ExtraPrintOption As Integer
    Public ShowMemoOption As Integer
    Public AnimationEnabled As Integer
    Public StandaloneMode As Integer
    Public OrderTypeText As String = ""
    Public UpdateProgramName As String = ""
    Public UpdateServer As String = ""
    Public CurrentVersion As String = ""
    Public LatestVersion As String = ""
    Public UpdateCode As String = ""
    Public PickupMinutes As Integer
    Public DefaultFontSize As Integer
    Public BusinessDate As String = ""
    Public RegionName As String = ""
    Public ConnectionStatus As String = ""

    Public gPosBaeFlag As Integer
    Public gBaeConfStatus As Boolean
    Public AutoMsgPrint As Integer
    Public AutoLemondFormPrint As Integer
    Public ScreenZoom As Integer
    Public ColorStatus As Integer
    Public MapIncludeUse As Integer
    Public GB_LicensePos7Use As Integer
    Public MsgPrintUse As Integer
    Public DineInUse As Integer
    Public POSScreenStatus As Integer

    Public CustomerName As String = ""
    Public Label1 As String = ""
    Public CardPhone As String = ""
    Public AccountType As String = ""
    Public AccountLevel As Integer

    Public StoreMemberId As Integer
    Public UserNo As String = ""
    Public ManagerPhone As String = ""
    Public StoreCode As String = ""
    Public IsPushBusy As Boolean
    Public ExternalCarrierResult As Integer
    Public IsLiquorOrder As Boolean
    Public OriginName As String = ""
    Public ReceiptType As Integer
    Public OriginLatitude As String = ""
    Public OriginLongitude As String = ""
    Public OriginalDiscount As Long
    Public OriginalFee As Long
    Public IsMapLoading As Boolean
    Public ScreenSize As Integer
    Public IsLabelMakerVisible As Boolean

    Public StoreStat1 As Integer
    Public StoreStat2 As Integer
    Public StoreStat3 As Integer
    Public StoreStat4 As Integer
    Public StoreStat5 As Integer

    Public 목적지변경 As Integer
    Public 출발지도착지변경구분 As Integer
    Public 변경화면제목 As String = ""
    Public 상점명 As String = ""
    Public 콜ID As Long
    Public 접수ID As Integer
    Public 주문자명 As String = ""
    Public 주문매장 As String = ""
    Public 주문메뉴 As String = ""
    Public 출발지명 As String = ""
    Public 출발지X As String = ""
    Public 실주행정산 As Integer
    Public 출발지Y As String = ""
    Public 할증금액 As Long
    Public 출발지변경필요 As Boolean
    Public 도착지콜센터ID As String = ""
    Public 도착지정보 As String = ""
    Public 도착지명 As String = ""
    Public 사용자강제배차 As Boolean
    Public 행선지동의구분 As Integer
    Public 기사전화번호 As String = ""
    Public 기사번호 As String = ""
    Public 기사상태 As String = ""
    Public 로그인키 As String = ""
    Public 바로전화저장 As Boolean
    ''' <summary>
    ''' 주문금액 is a String. With Option Strict Off, + between a numeric String and a number adds, so
    ''' "10" + 5 is 15, while "10" &amp; 5 is "105". Two Strings joined with + concatenate, so "10"
    ''' + "5" is also "105".
    ''' </summary>
    Public 주문금액 As String = ""
    Public 결제방법 As String = ""
    Public 회사명 As String = ""
    Public 결제방법2 As String = ""
    Public 추가요금 As Long
    Public 할증사유 As String = ""
    Public 인수자명 As String = ""

    Public 선택공급사코드 As String = ""

    Public CallCount1 As Integer
    Public CallCount2 As Integer
    Public CallCount3 As Integer
    Public CallCount4 As Integer
    Public CallCount5 As Integer
    Public CallCount6 As Integer
    Public CallCount7 As Integer
    Public CallCount8 As Integer
    Public CallCount9 As Integer
    Public CallCount10 As Integer
    Public CallCount11 As Integer
    Public CallCount12 As Integer
    Public CallCountLoaded As Boolean
    Public CallCountPeriod As Integer
    Public PeriodCount As Integer
    Public PeriodTotal As Integer

    Public PrintCheckOverride As Integer
    Public PrintCheckForced As Integer
    Public PendingPrintText As String = ""
    Public AutoAcceptEnabled As Integer
    Public AddressInputMode As Integer
    Public LoginId As String = ""

    Public DuplicateRegionMode As String = ""
    Public DistanceValue As Long
    Public DistanceValue2 As Integer
    Public IsRegionSearchOpen As Boolean

    Public ResultLimitMode As String = ""
    Public IsSearching As Boolean
    Public DistrictFareMode As Integer
    Public LookupCount As Integer
    Public IsDirectSearch As Boolean
    Public NaviMeasureFlag As Integer
    Public NaviTradeFlag As Integer
    Public AutoOpenExtraInput As Integer
    Public LastAddress As String = ""

    Public SmallLetterSelected As Boolean
    Public FranchiseCode As String = ""
    Public MapPositionFixed As Integer
    Public NaviMeasureMode1 As Integer
    Public NaviMeasureMode2 As Integer
    Public ProductPanelHidden As Integer
    ''' <summary>
    ''' GridFontSize is a Single that starts at 10. Whole numbers like 10 are exact in Single, but
    ''' most fractions are not: 0.1F widened to Double is 0.100000001490116. Comparing a Single
    ''' field with a Double literal such as 0.1 therefore gives False.
    ''' </summary>
    Public GridFontSize As Single = 10

    Public SearchString As String = ""
    Public StoreFilter As String = ""
    Public ListMode As Integer
    Public EditButtonMode As Integer
    Public ElapsedTimeMode As Integer
    Public ContractMode As Integer

    Public UseAlternateLayout As Boolean

    Public IsChainStoreGroup As Boolean

    Public PaymentType As Integer
    Public PrepaidBalance As Integer
    Public StoreSetting1 As Integer
    Public StoreSetting2 As Integer
    Public StoreSetting3 As Integer
    Public TaxOption As Integer
    Public gdtp_date_endDay As String = ""
    Public gdtp_date_startDay As String = ""

    Public LC_주문시간1_주문후시간 As Integer
    Public BASIC설정_배달대행비용_start_SNUFFER_USE As Integer
    Public 폰주문포장콜0사용1 As Integer
    Public Get배차_From포장_콜사용0_1 As Integer

    Public FormLAYcount As Integer
    Public FormFont_reDim As Boolean
    Public 운임공제_운임표공제 As Integer
    Public StoreKey As String = ""

    Public SuppressLayout As Boolean
    Public IsDongSelected As Boolean

    Public DeliveryAreaText As String = ""

    Public 진행로그 As String = ""
    Public 실행중 As Integer
    Public 주문접수중 As Boolean
    Public WV32LIVE As Boolean
    Public 자료읽기중 As Integer
    ''' <summary>
    ''' 주문화면 has no initializer, so it starts as Nothing, like OrderMapForm1. Comparing with Is
    ''' shows whether two of these fields hold the same instance. IsNot Nothing only shows that some
    ''' reference is stored.
    ''' </summary>
    Public 주문화면 As frm_E상점주문지도포함_POS
    Public 프로그램종류 As String = ""
    Public 지사명 As String = ""
    Public 대리점ID As String = ""
    Public 최종접수표시 As Integer
    Public 오늘 As String = ""
    Public ASD As Integer
    Public 전표_입력원본 As String = ""
    Public 전표_돈 As Long
    Public 주문일자 As String = ""
    Public 상품출력 As Integer
    Public P부터 As Integer
    Public 자체주문건수 As Integer
    Public 콜센터배달준비시간 As Integer
    Public 우선배차실행중 As Integer
    Public 콜센터dainput1 As String = ""
    Public 우선배차지역 As String = ""
    Public Asctg As Integer
    Public 매장명 As String = ""
    Public 매장전화번호 As String = ""
    Public 매장연결번호 As String = ""
    Public 서비스번호 As String = ""
    Public 카카오내역표시 As Boolean

    Public KeepPreviousDong As Boolean
    Public ShopPanelMode As Integer
    Public SelectedFareType As Integer
    Public SimpleMode As Integer

    Public IsDongListVisible As Boolean
    Public m_bNowAddressChange As Boolean
    Public m_sNowAddressChange As String = ""

    Public PrintNote As String = ""
    Public OperatorId As String = ""
    Public IsRegisteredDriver As Boolean
    Public CompanyType As String = ""
    Public PaymentMode As Integer
    Public SkipDepositCheck As Integer
    Public DriverShareMode As Integer
    Public DriverShareAmount As Long
    Public AppliedDriverShare As Long
    Public InterCallAmount As Integer
    Public DepositMode As Integer
    Public DailyDepositAmount As Integer
    ''' <summary>
    ''' DailyMaxCalls and DailyMinCalls both start at 0. Until they are assigned, a check that a
    ''' count lies between DailyMinCalls and DailyMaxCalls passes only for 0. Nothing here keeps the
    ''' minimum at or below the maximum.
    ''' </summary>
    Public DailyMaxCalls As Integer
    Public DailyMinCalls As Integer
    Public SoundEnabled As Integer
    Public CancelAmount As Integer
    Public IsEditing As Boolean
    Public FeeStep As Integer
    ''' <summary>
    ''' BaseDelayMinutes and ExtraDelayMinutes are Integer. For Integers, 125 \ 60 = 2 and 125 Mod
    ''' 60 = 5, while 125 / 60 yields the Double 2.0833, which CInt turns back into 2. Halves round
    ''' to even, so 150 / 60 = 2.5 becomes 2, but 210 / 60 = 3.5 becomes 4.
    ''' </summary>
    Public BaseDelayMinutes As Integer
    Public ExtraDelayMinutes As Integer
    Public DelaySeconds As Integer

    Public C_newday As Integer
    Public CompanyCode As String = ""
    Public MapMode As Integer
    Public SortDirection As Integer
    Public RefreshFlag As Integer

    Public OrderSequence As Integer
    Public IsPrepaidPhone As Boolean
    Public CallNumberTag As String = ""
    Public CallHistoryMode As Integer
    Public ExtraDeliveryMinutes As Integer
    Public AllCallMode As Integer
    Public EventCallLimit As Long
    Public RegularCallLimit As Long
    Public ContractType As String = ""
    Public IsVoucherEnabled As Boolean
    Public GroupCallVisible As Integer
    Public AgencyCode As String = ""
    Public AgencyFreeFlag As Integer
    Public IsDeductionExempt As Integer
    Public MinimumBalanceCheck As Integer
    Public MinimumBalance As Long
    Public AppliedDeduction As Long
    Public PayCallMode As Integer
    Public PerCallCharge As Integer
    Public RangeCharge As Integer
    Public RangeEndCount As Integer
    Public RangeStartCount As Integer
    Public IsBundleCall As Boolean
    Public RegistrationNo As String = ""
    Public SoundMode As Integer
    Public PendingAmount As Integer
    Public BaseDeliveryMinutes As Integer
    Public CallMinutes As Integer
    Public PhoneCallMinutes As Integer

    Public BranchName As String = ""
    Public DispatchDeadline As Integer
    Public DispatchDelay As Long
    Public OrderState As Integer
    Public DispatchRiderId As Integer
    Public CallType As Integer
    Public MenuText As String = ""
    Public CallFlag As Boolean
    Public AgentName As String = ""
    Public ReceiverName As String = ""
    Public CookingTime As String = ""

    Public PollRestart As Integer
    Public ProgramMode As Integer
    Public AlertOnOrder As Integer
    Public AlertOnAssign As Integer
    Public AlertOnPickup As Integer
    Public AlertDetail As Integer
    Public AlertOnComplete As Integer
    Public ShowMousePanel As Boolean
    Public LastStoreCode As String = ""

    Public OrderViewFontSize As Integer

    Public strTEL As String = ""
    Public CallCountChanged As Boolean

    Public PrevStoreId As String = ""
    Public StoreId As String = ""
    Public SelectedOrderKey As String = ""
    Public GroupOrderNum As String = ""
    Public PrevTitle As String = ""
    Public OriginalAmount As Long
    Public ReturnPoint As Long
    Public PaymentSource As String = ""
    Public AdminMode As Integer
    Public NewContact2 As String = ""
    Public NewContact1 As String = ""
    Public OrigContact1 As String = ""
    Public OrigContact2 As String = ""
    Public LoadMode As Integer
    Public ConvertType As Integer
    Public BasePrice As Long
    Public PriceOverridden As Boolean
    Public ActiveUserName As String = ""
    Public ActiveUserCode As String = ""
    Public DestName As String = ""
    Public LayoutIndex As Integer
    Public OrderNumText As String = ""
    Public OrigBranchName As String = ""
    Public ChargeType As Integer
    Public BasicPriceType As Integer
    Public DestSeq As Integer
    Public ItemCode As String = ""
    Public OrigAddress1 As String = ""
    Public OrigAddress2 As String = ""
    Public OrigDestPhone As String = ""
    Public ReadOnlyMode As Boolean
    Public OrderAmount As Long
    Public PrevFeeAddress As String = ""
    Public RegionFeeAuto As Integer
    Public NewAddress2 As String = ""
    Public NewAddress1 As String = ""
    Public NewPlaceName As String = ""
    Public NewBranchName As String = ""
    Public NewMemo As String = ""
    Public DeliveryKind As Integer
    Public HasViaPoint As Boolean
    Public ViaFee As Integer
    Public ForceStoreKind As Boolean
    Public OverridePrice As Integer
    Public DeptName As String = ""

    Public DesignatedRateMode As Integer
    Public DeliveryAreas As String = ""
    Public DesignatedAreaCount As Integer

    Public Edition As String = ""
    Public UserId As String = ""
    Public UserPassword As String = ""
    Public AutoSearchOption As Integer
    Public CompanyNo As Long
    Public DefaultHours As Integer
    Public DefaultMinutes As Integer
    Public DeliveryTime As Integer
    Public InsertDeliveryTime As Integer
    Public StatusText As String = ""
    Public TotalText As String = ""
    Public DbHost As String = ""
    Public DbUserName As String = ""

    Public g거점코드 As String = ""
    Public g상점코드 As String = ""
    Public pubRiderTelnum As String = ""
    Public g충전선택구분 As Integer
    Public g신청완료여부 As Integer

    Public 접속_전화번호 As String = ""
    Public 접속_지점코드 As String = ""
    Public 접속시_WEB주소 As String = ""
    Public 사용자코드 As String = ""
    Public 접속_정보1 As String = ""
    Public 접속_정보2 As String = ""
    Public 접속_정보3 As String = ""
    Public 접속_정보4 As String = ""

    Public CallLimitSetting As Integer
    Public EmployeeNo As String = ""
    Public DeliveryReserved As Integer
    Public DeliveryType As Integer
    Public PaymentStatus As String = ""
    Public DepositCheck As Integer
    Public ShopCallLimitSetting As Integer
    Public AccountHolder As String = ""

    Public Separator As String = ""

    Public PosMode As Boolean

    Public AccountCode As String = ""

    Public PubNew_Version As Integer
    Public jehu_debug_mode As String = ""
    Public GBN_WebSmsSend As String = ""
    Public JOB_GB As Integer
    Public PubNew_Version_url As String = ""
    Public pubUpdate_urlCase As String = ""
    Public global_kvancatid As Integer
    Public brand_info_fp As String = ""
    Public global_kvan_brand_name As String = ""
    Public pub_kvan_info As String = ""

    Public NewCheckFlag As Integer
    Public PosLinkMode As Integer
    Public SettlementMode As Integer
    Public StartupLog As String = ""
    Public SerialMode As Integer
    Public GridHeightSetting As Integer
    Public UseDispatchProgram As Boolean
    Public DpiScale As Integer
    Public DisplayOption As Integer
    Public CustomerToken As String = ""
    Public UseTotalAmount As Boolean
    Public OptionFlag1 As Integer
    Public PendingRefreshCount As Integer
    Public StoreOptionFlag As Integer
    Public WidgetDisabled As Integer
    Public MapEnabled As Integer
    Public RowLayoutMode As Integer
    Public UseLargeRows As Boolean
    Public DistanceModeA As Integer
    Public DistanceModeB As Integer
    Public AutoRefreshEnabled As Boolean
    Public SeedKeyCheck As Integer

    Public gTALMETRA_Code As String = ""
    Public IsChatOpen As Boolean
    Public ChatPartnerName As String = ""
    Public ChatMode As Integer
    Public LastMessageIndex As Long
    Public IsSoundMuted As Integer
    Public SoundPath As String = ""
    Public IsTrayPopupDisabled As Integer
    Public CustomerMapX As String = ""
    Public CustomerMapY As String = ""
    Public CustomerGuideFlag As Integer
    ''' <summary>
    ''' Distance is a Double, while DistanceMeters, DistanceValue and SearchDistance are Long. CLng
    ''' rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4. Math.Round(Distance,
    ''' MidpointRounding.AwayFromZero) gives 3 and 4 for the same inputs, and Fix(Distance) drops
    ''' the fraction instead.
    ''' </summary>
    Public Distance As Double
    Public FareCalcMode As Integer
    Public AddressError As Boolean

    Public CurrentUserId As String = ""

    Public OrderContent As String = ""
    Public DeliveryAddress As String = ""
    Public PaymentInfo As String = ""
    Public MartMatchNo As String = ""
    Public PhoneNumber As String = ""
    Public SlipSaved As Boolean
    Public SlipChanged As Boolean
    Public StaffSettingMode As Integer
    Public InputBlockMode As Integer

    Public 프로그램운영형태 As Integer
    Public 배달시간수정중일경우 As Boolean
    Public 배달시간표시옵션값 As Integer
    Public 배달시간표시옵션표시여부 As Boolean
    Public 배달시간설정옵션_수정중 As Boolean
    Public 배달시간표시옵션트롤바 As Integer
    Public 배달시간기본값변경값 As Integer

    Public int배차상태 As Integer
    Public S어플_접속_GPS좌표 As String = ""
    Public S어플_접속_상세주소 As String = ""
    Public S어플_접속_주소 As String = ""
    Public S어플_접속_고객번호 As String = ""
    Public s도착지보관_위도 As String = ""
    Public s도착지보관_경도 As String = ""
    Public s도착지보관_좌표 As String = ""
    Public n고객번호_직접입력 As Long
    Public n설정고객좌표x As Integer
    Public n설정고객좌표y As Integer
    Public n설정_GPS제어점좌표_X As Integer
    Public n설정_GPS제어점좌표_Y As Integer


    Public CenterCode As String = ""
    Public ReservationMode As Integer
    Public DefaultCustomerId As String = ""
    Public PosNumber As Integer

    Public IsChatFormOpen As Boolean
    Public IsChatOpenRequested As Boolean
    Public vTmpNname As String = ""
    Public vTmpPhone As String = ""
    Public lTmpNno As String = ""
    Public vTmpBunhal As String = ""
    Public vPushChannelNo As Integer
    Public lLastPushMsgNo As Long
    Public IS_Sound_Off_Flags As Integer
    Public vAppPath As String = ""
    Public IS_Pop_Balloon_Flags As Integer
    Public iChatShowMode As Integer

    Public WidgetWidth As Integer
    Public WidgetOpacity As Integer
    Public WidgetHeight As Integer
    Public WidgetLeft As Integer
    Public WidgetTop As Integer

    Public RIDER_GU As Integer
    Public RiderName As String = ""

    Public g_str입력사용자암호 As String = ""
    Public G_int처리상점갯수 As Integer

    Public m_bS_IS_AGENT_AB As Boolean

    Public SkipForToday As Boolean
    Public OrderDelayMinutes As Integer
    Public CanChangeDelay As Boolean
    Public ScreenMode As Integer
    Public OrderDelayApplied As Boolean
    Public InitialDelayMinutes As Integer
    Public DeliveryDelayMinutes As Integer
    Public ScreenHeightOption As Integer
    Public AlternateTitle As Boolean
    Public WaitingOrderCount As Integer
    Public AcceptedOrderCount As Integer
    Public IsReceiptOnlySelected As Boolean
    Public IsDelayChanged As Boolean

    Public UseAlternateQuery As Boolean
    Public LinkedDbName As String = ""
    Public IntLgsWiseOffice As Integer
    Public gs_Map_Doo_Point_Setting As Integer
    Public SelectedCallCode As Integer
    Public ResidentInputMode As Integer

    Public SearchAddress As String = ""
    Public Sigungu As String = ""
    Public BName As String = ""
    Public Jibun As String = ""
    Public AddressDetail As String = ""
    Public AddressFound As Boolean
    Public AddressSearchMode As Integer

    Public MuteMode As Integer

    Public LinkType As String = ""
    Public ServerName As String = ""
    Public UserName As String = ""
    Public Port As Integer
    Public ConnectionOptions As String = ""
    Public ConnectionString As String = ""

    ''' <summary>
    ''' One list of 21 slots (0 to 20) under two names: the POS exception screen fills
    ''' g_POS예외목록 and the order check reads it, ExportStringsToFile and ImportStringsFromFile
    ''' write and read it as StoredValues. The slots start as "" because the readers call Trim on
    ''' them.
    ''' </summary>
    Public g_POS예외목록() As String = Enumerable.Repeat("", 21).ToArray()
    ''' <summary>
    ''' StoredValues receives the array object itself, not a copy, so writing StoredValues(3) also
    ''' changes g_POS예외목록(3). Field initializers run in declaration order, so this line must stay
    ''' below the array it refers to; placed earlier, it would capture Nothing. Assigning a new
    ''' array to either name, including through ReDim or ReDim Preserve, splits them, and the other
    ''' name keeps the old array.
    ''' </summary>
    Public StoredValues() As String = g_POS예외목록

    ' WriteReportFile writes these last; ReadSettingsFile does not read them back.
    Public Setting33 As String = ""
    Public Setting34 As String = ""

End Module
End Namespace
