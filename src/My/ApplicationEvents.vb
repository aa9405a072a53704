Namespace My
    ''' <summary>
    ''' On Windows an exception that escapes an event handler does not end the program: one thrown
    ''' in a form's Load leaves that handler and the form is shown, and any other shows the dialog
    ''' whose Continue keeps the program running. Mono would end the program instead, so the
    ''' exception is written to the error output and the program goes on.
    ''' </summary>
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Console.Error.WriteLine(e.Exception.ToString())
            e.ExitApplication = False
        End Sub
    End Class

    ''' <summary>
    ''' A Windows Forms timer whose failing tick ends in the timer alone. Mono raises Tick from
    ''' inside whatever message loop is running, with no guard: a timer whose tick has thrown never
    ''' ticks again (its busy mark stays set, also after Start), and the exception unwinds through
    ''' that loop, so a message box open at the time is left half closed, the forms it had disabled
    ''' stay disabled (Close does nothing on them), and closing the last window no longer ends the
    ''' program. This timer keeps the first and not the second: the exception goes to
    ''' Application.OnThreadException (so to UnhandledException above), and the box and the code
    ''' that opened it go on.
    ''' </summary>
    Friend Class GuardedTimer
        Inherits System.Windows.Forms.Timer

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Private _failed As Boolean

        Protected Overrides Sub OnTick(e As EventArgs)
            If _failed Then Return
            Try
                MyBase.OnTick(e)
            Catch ex As Exception
                _failed = True
                System.Windows.Forms.Application.OnThreadException(ex)
            End Try
        End Sub
    End Class
End Namespace
