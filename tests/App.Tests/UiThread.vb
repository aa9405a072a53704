''' <summary>
''' The program has one user-interface thread; xunit may run each test on another. Every test that
''' touches a form runs its body (and its class's set-up and clean-up) on this one thread, as the
''' program would. Under Mono, Windows Forms posts (a BackgroundWorker's progress and completion,
''' BeginInvoke of the synchronization context) go to the first thread that made a control, so this
''' thread makes it first; the fixture StandIns starts it before any test.
''' </summary>
Friend NotInheritable Class UiThread
    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Shared Ended As Exception
    Private Shared ReadOnly Worker As Threading.Thread = StartWorker()

    Private Shared Function StartWorker() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                              For Each a In Work.GetConsumingEnumerable()
                                                  a()
                                              Next
                                          Catch ex As Exception
                                              Ended = ex
                                          End Try
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Shared Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            ' The test host lets a thread end on an exception without a word: a test then fails with it.
            Do Until done.Wait(1000)
                If Not Worker.IsAlive Then Throw New InvalidOperationException("The user-interface thread has ended.", Ended)
            Loop
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub
End Class
