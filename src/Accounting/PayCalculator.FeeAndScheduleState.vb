Namespace Accounting
''' <summary>
''' The names under which the screens and SettingsLoader reach the pay state.
''' </summary>
Partial Module PayCalculator

    ' Call and rule numbers the screens hand to the fee calculation; ApplySurcharge logs them.
    Public FeeMode As Integer = 0
    Public Rate As Integer = 0
    Public DefaultRate As Integer = 0
    Public PriceMode As Integer = 0
    Public RoundingMode As Integer = 0
    Public FareRule As Integer = 0
    Public DateTimeKind As Integer = 0

    Public ExtraFee As Long = 0
    Public CommissionFee As Long = 0

    ' Night start day and surcharge number of the schedule, and the values the order screen keeps
    ' for comparing them.
    Public NightStartDay As Integer = 0
    Public NightSurchargeNo As Integer = 0
    Public SurchargeA As Integer = 0
    Public SurchargeB As Integer = 0
    Public SurchargeState2 As Integer = 0
    Public SurchargeState3 As Integer = 0
    Public StateValue1 As Integer = 0
    Public StateValue2 As Integer = 0

    ' The agency's own check window, compared as "yyyyMMddHH" text, and its mode.
    Public 내대리점시작시간 As String = ""
    Public 내대리점체크끝시각 As String = ""
    Public 내대리점체크시작시각 As Integer = 0
    Public 로그인시고급기능적용 As Integer = 0
    Public 고급기능할증시간세부설정_활성화_창열기 As Integer = 0
    Public 처리건수 As Integer = 0

    ' The store record last read by SettingsLoader.LoadReadingRecord.
    Public CurrentStartTime As String = ""
    Public CurrentEndTime As String = ""
    Public CurrentRecordId As Long = 0
    Public CurrentGroupId As Long = 0
    Public CurrentTypeId As Integer = 0
    Public CurrentValue1 As Long = 0
    Public CurrentValue2 As Long = 0
    Public CurrentValue3 As Long = 0

    ' The settings row SettingsLoader.LoadSettingsRecord reads, and the copy it keeps as loaded.
    Public SanityRate As Integer = 0
    Public LimitAdjustFlag As Integer = 0
    Public LimitAdjustText As String = ""
    Public WellName As String = ""
    Public GasInjWellName As String = ""
    Public BlockMultiplier As String = ""
    Public FfdFlag As Long = 0
    Public GasInfluxFlag As String = ""
    Public PvtValue As Long = 0
    Public PhaseMode As Integer = 0
    Public Rse As Long = 0
    Public DpNumber As Integer = 0
    Public SavedGasInjWellName As String = ""
    Public SavedBlockMultiplier As String = ""
    Public SavedFfdFlag As Long = 0
    Public SavedPvtValue As Long = 0
    Public SavedPhaseMode As Integer = 0
    Public SavedRse As Long = 0
    Public OilFlow As Integer = 0
    Public WaterFlow As Integer = 0

    Partial Public Structure PayRecord
        Dim RecordId As Long
        Dim GroupId As Long
        Dim TypeId As Integer
        Dim StartTime As String
        Dim EndTime As String
        Dim Value1 As Long
        Dim Value2 As Long
        Dim Value3 As Long
        Dim Code As Integer
        Dim UseSaturday As Integer
        Dim SaturdaySurcharge As Long
        Dim UseFlatSurcharge As Integer
        Dim FlatSurcharge As Long
        Dim UseTimeSurcharge As Integer
        Dim TimeSurchargePerHour As Long
    End Structure

End Module
End Namespace
