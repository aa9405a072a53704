Imports System.Reflection

<Assembly: RestoresSharedState>

''' <summary>
''' The program keeps its session in the shared fields of its modules (SessionState and the few
''' others the tests set), and every screen reads them. Each test starts from the values the run
''' started with: Keep takes them before the first test (the fixture StandIns calls it), and they
''' are put back after every test, so no test sees what another one left.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
Public NotInheritable Class RestoresSharedStateAttribute
    Inherits Sdk.BeforeAfterTestAttribute

    Private Shared ReadOnly Modules As Type() = {GetType(Monitoring.SessionState), GetType(Bootstrap.Initializer), GetType(DeliveryConfig.ConnectionConfig), GetType(Accounting.PayCalculator)}
    Private Shared ReadOnly Started As New Dictionary(Of FieldInfo, Object)

    Public Shared Sub Keep()
        For Each m In Modules
            For Each f In m.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Where(Function(x) Not x.IsInitOnly AndAlso Not x.IsLiteral)
                Started(f) = f.GetValue(Nothing)
            Next
        Next
    End Sub

    Public Overrides Sub After(methodUnderTest As MethodInfo)
        For Each kept In Started
            kept.Key.SetValue(Nothing, kept.Value)
        Next
    End Sub
End Class
