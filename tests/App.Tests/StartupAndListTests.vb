Imports System.Reflection

<Collection("program")>
Public Class StartupProbe
    <Fact>
    Public Sub Probe()
        Dim log As New Text.StringBuilder
        AddHandler Application.ThreadException, Sub(s, e) log.AppendLine("THREAD " & e.Exception.ToString())
        Try
            Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            f.Show()
            For i = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            Next
            log.AppendLine("shown " & f.Visible)
            Dim bmp As New Bitmap(f.Width, f.Height)
            f.DrawToBitmap(bmp, New Rectangle(0, 0, f.Width, f.Height))
            bmp.Save("/tmp/jobsA/form.png")
        Catch ex As Exception
            log.AppendLine(ex.ToString())
        End Try
        IO.File.WriteAllText("/tmp/jobsA/probe.txt", log.ToString())
    End Sub
End Class
