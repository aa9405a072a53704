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
End Namespace
