Namespace Forms2
''' <summary>
''' The application object and the form instances under the names some screens use for them: they
''' are My.Application and My.Forms.
''' </summary>
Module Forms2
    Public ReadOnly Property AppEnvironment As My.MyApplication
        Get
            Return My.Application
        End Get
    End Property

    Public ReadOnly Property FormRegistry As My.MyProject.MyForms
        Get
            Return My.Forms
        End Get
    End Property
End Module
End Namespace
