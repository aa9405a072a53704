Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

<Collection("program")>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartCreatesAndShowsTheLogin()
        UiThread.Run(Sub()
            Dim app As New Global.My.MyApplication()
            GetType(Global.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
            Dim main = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form)
            Assert.IsType(Of LANVOLOR.Frm_0_암호입력_상점)(main)
            main.Show()
            Application.DoEvents()
            Assert.True(main.Visible)
            main.Close()
        End Sub)
    End Sub
End Class
