Imports System.Reflection

<Collection("program")>
Public Class CallCustomerAddressTests
    <Fact>
    Public Sub Probe()
        Dim log As New Text.StringBuilder
        AddHandler Application.ThreadException, Sub(s, e) log.AppendLine("THREAD " & e.Exception.ToString())
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If fm.Modal AndAlso Not TypeOf fm Is LANVOLOR.frm_E상점주문지도포함_POS Then log.AppendLine("MODAL " & fm.GetType().Name & " " & fm.Text) : fm.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            Dim f = Global.My.MyProject.Forms.frm_E상점주문지도포함_POS
            f.Show()
            For i = 1 To 10
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Next
            log.AppendLine("shown " & f.Visible)
        Catch ex As Exception
            log.AppendLine(ex.ToString())
        End Try
        IO.File.WriteAllText("/tmp/jobsB/probe.txt", log.ToString())
    End Sub
End Class
