' Stand-in for the Windows autostart entry (the current user's Run key in the registry). It
' writes and removes the same Run value through Microsoft.Win32.Registry; where that registry is
' not Windows' own (Mono keeps an emulated one), the entry only records the choice.
Imports Microsoft.Win32

Namespace ServiceHost
''' <summary>
''' Starts the program with Windows for the current user, or stops doing so.
''' </summary>
Module StartupRegistry
    Private Const 실행키 As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Private ReadOnly Property 등록이름 As String
        Get
            Return IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        End Get
    End Property

    ''' <summary>
    ''' Adds the program to the user's startup list.
    ''' </summary>
    Public Sub AddToStartup()
        Try
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(실행키)
                key.SetValue(등록이름, """" & Application.ExecutablePath & """")
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the program from the user's startup list.
    ''' </summary>
    Public Sub RemoveFromStartup()
        Try
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(실행키, True)
                If key IsNot Nothing Then key.DeleteValue(등록이름, False)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Module
End Namespace
