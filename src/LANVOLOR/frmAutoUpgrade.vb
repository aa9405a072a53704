Imports System.IO
Imports System.Net

Namespace LANVOLOR
''' <summary>
''' The automatic upgrade check: reads the version file the update server publishes and, when it
''' names a newer version than this program's, starts AutoUpgrade.exe beside the program. It also
''' keeps the last login, so a login as another store can run the check again. A failed download
''' only means no upgrade; nothing is shown.
''' </summary>
Public Class frmAutoUpgrade
    Inherits System.Windows.Forms.Form

    Private Const 마지막로그인파일 As String = "LastLogin_{0}.dat"

    ''' <summary>
    ''' Fetches http://{sHost}/{sAccount}/{sXmlName}; when its version is newer than this program's,
    ''' runs AutoUpgrade.exe with the application name, the new version and sKey. Returns True when
    ''' the updater was started.
    ''' </summary>
    Public Shared Function HttpAutoUpgrade(ByVal sAccount As String, ByVal sXmlName As String, ByVal sHost As String, ByVal sAppName As String, ByVal sKey As String) As Boolean
        Dim sXml As String = ""
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create("http://" & sHost & "/" & sAccount & "/" & sXmlName), HttpWebRequest)
            request.Timeout = 5000
            request.ReadWriteTimeout = 5000
            Using response As WebResponse = request.GetResponse()
                Using sr As New StreamReader(response.GetResponseStream())
                    sXml = sr.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try

        Dim newVersion As Version = Nothing
        Try
            Dim doc As XDocument = XDocument.Parse(sXml)
            For Each el As XElement In doc.Descendants()
                If String.Equals(el.Name.LocalName, "Version", StringComparison.OrdinalIgnoreCase) AndAlso Not el.HasElements Then
                    newVersion = New Version(el.Value.Trim())
                    Exit For
                End If
                Dim attr As XAttribute = el.Attributes().FirstOrDefault(Function(a) String.Equals(a.Name.LocalName, "Version", StringComparison.OrdinalIgnoreCase))
                If attr IsNot Nothing Then
                    newVersion = New Version(attr.Value.Trim())
                    Exit For
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        If newVersion Is Nothing Then Return False
        If newVersion <= New Version(Application.ProductVersion) Then Return False

        Dim updater As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "AutoUpgrade.exe")
        If Not File.Exists(updater) Then Return False
        Try
            Process.Start(updater, """" & sAppName & """ """ & newVersion.ToString() & """ """ & sKey & """")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records the store (title and branch code) of this login for the program kind sKind. Returns
    ''' True when it differs from the one recorded before (or none was), False when it is the same.
    ''' </summary>
    Public Shared Function SaveLastLoginWhenDiffernt(ByVal sKind As String, ByVal sTitle As String, ByVal sCode As String) As Boolean
        Dim fileName As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), String.Format(마지막로그인파일, sKind))
        Dim current As String = sTitle & vbTab & sCode
        Dim previous As String = Nothing
        Try
            If File.Exists(fileName) Then previous = File.ReadAllText(fileName)
        Catch ex As Exception
        End Try
        If previous = current Then Return False
        Try
            File.WriteAllText(fileName, current)
        Catch ex As Exception
        End Try
        Return True
    End Function

End Class
End Namespace
