Imports System.IO

Namespace DataAccess
Partial Friend Module SettingsLoader
#Region "自动升级"

    '自动升级，软件开启自动检查网络版本信息是否有已知版本，当前版本是否需要升级
    Public Sub RunAutoUpgrade(Data As String)
        '判断是否需要更新APP
        My.Forms.frmAutoUpgrade.HttpAutoUpgrade("UPDATE_ACCOUNT_PLACEHOLDER", "AppUpdataVersion.xml", "updates.example", "ICCP", Data)

        ' The relative path is resolved against the current working directory, which may differ
        ' from the executable's folder.
        If Not File.Exists("AutoUpgrade.exe") Then
            ApplicationExit.ValueConverter.Logger("自动升级失败，请将自动升级程序AutoUpgrade.exe拷贝到根目录下，重新升级起航软件。", "False")
        End If
        PrepareWorkFolder()
    End Sub

#End Region

End Module
End Namespace
