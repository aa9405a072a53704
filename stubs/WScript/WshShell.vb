' Stand-in for the Windows Script Host shell object (COM ProgId "WScript.Shell"), which needs
' Windows. CreateObject("WScript.Shell") finds this class by its ProgId. It offers the members the
' program uses: SpecialFolders, ExpandEnvironmentStrings and CreateShortcut with a shortcut object
' whose Save writes the shortcut's settings as a small text file.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

<ProgId("WScript.Shell")>
Public Class WshShell

    ''' <summary>
    ''' The folder for a WSH special-folder name ("Desktop", "Programs", "StartMenu", "Startup",
    ''' "MyDocuments", "AllUsersDesktop", ...); an unknown name gives "", as in WSH.
    ''' </summary>
    Public ReadOnly Property SpecialFolders(ByVal name As Object) As String
        Get
            Dim folderName As String = CStr(name)
            Dim folder As Environment.SpecialFolder
            If folderName.StartsWith("AllUsers", StringComparison.OrdinalIgnoreCase) Then
                folderName = "Common" & folderName.Substring("AllUsers".Length)
            End If
            If folderName.Equals("MyDocuments", StringComparison.OrdinalIgnoreCase) Then folderName = "Personal"
            If [Enum].TryParse(folderName, True, folder) Then
                Return Environment.GetFolderPath(folder)
            End If
            Return ""
        End Get
    End Property

    Public Function ExpandEnvironmentStrings(ByVal text As String) As String
        Return Environment.ExpandEnvironmentVariables(text)
    End Function

    ''' <summary>
    ''' As in WSH, the path must end in .lnk or .url; nothing is written until Save.
    ''' </summary>
    Public Function CreateShortcut(ByVal pathName As String) As WshShortcut
        Dim extension As String = Path.GetExtension(pathName).ToLowerInvariant()
        If extension <> ".lnk" AndAlso extension <> ".url" Then
            Throw New ArgumentException("The shortcut pathname must end with .lnk or .url.", NameOf(pathName))
        End If
        Return New WshShortcut(pathName)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly _fullName As String

    Public Sub New(ByVal fullName As String)
        _fullName = fullName
    End Sub

    Public ReadOnly Property FullName As String
        Get
            Return _fullName
        End Get
    End Property

    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property WorkingDirectory As String = ""
    Public Property WindowStyle As Integer = 1
    Public Property Description As String = ""

    ''' <summary>
    ''' Writes the shortcut as an INI-style text file (the .url layout), so it can be read back.
    ''' </summary>
    Public Sub Save()
        Dim lines As New List(Of String) From {
            "[InternetShortcut]",
            "URL=file:///" & TargetPath.Replace("\", "/"),
            "TargetPath=" & TargetPath,
            "Arguments=" & Arguments,
            "WorkingDirectory=" & WorkingDirectory,
            "WindowStyle=" & WindowStyle.ToString(),
            "Description=" & Description
        }
        File.WriteAllLines(_fullName, lines)
    End Sub
End Class

End Namespace
