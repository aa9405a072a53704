' Finds serial ports on the local machine through WMI and picks one for printing. GetCOMPortsInfo
' connects to the CIMV2 namespace through the nested WmiConnection helpers and lists Plug and Play
' devices that report no configuration error. It turns each caption containing "(COM" into a
' name/description pair. AutoDetectPrintPort walks that list, preferring a USB serial port by
' description, then the first port IsPortAvailable can open, then the first listed port. No state
' is kept between calls; each call queries WMI afresh.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Collections.Generic
Imports System.Management

Namespace SerialMonitor
Public Class COMPortInfo

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
    Private m_Name As String

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    Private m_Description As String

    Sub New()
    End Sub

    'returns a list of available COM ports
    Public Shared Function GetCOMPortsInfo() As List(Of COMPortInfo)

        Dim comPortsInfo As New List(Of COMPortInfo)()

        Dim Options As ConnectionOptions = WmiConnection.CreateConnectionOptions()
        ' The scope is connected inside CreateScope, so a WMI connection failure surfaces as an
        ' exception from this method rather than as an empty list.
        Dim connectScope As ManagementScope = WmiConnection.CreateScope(Environment.MachineName, Options, "\root\CIMV2")

        ' ConfigManagerErrorCode = 0 keeps only devices Windows reports as working, so disabled or
        ' driverless ports are not listed.
        Dim objectQuery As ObjectQuery = New ObjectQuery("SELECT * FROM Win32_PnPEntity WHERE ConfigManagerErrorCode = 0")
        Dim comPortSearcher As ManagementObjectSearcher = New ManagementObjectSearcher(connectScope, objectQuery)

        Using (comPortSearcher)
            Dim caption As String = Nothing
            Using comPortResults As ManagementObjectCollection = comPortSearcher.Get()
            For Each obj As ManagementObject In comPortResults
                Using obj
                If (obj Is Nothing) Then
                    Continue For
                End If

                Dim captionObj = obj("Caption")
                If (captionObj Is Nothing) Then
                    Continue For
                End If

                caption = captionObj.ToString()
                ' A "(COM" in the caption is how a serial port is recognized; other devices are
                ' ignored.
                If (caption.Contains("(COM")) Then
                    Dim comPortInfo As New COMPortInfo()
                    ' Taking the text from the last "(COM" and stripping parentheses turns "USB
                    ' Serial Port (COM3)" into "COM3"; any text after the closing parenthesis
                    ' stays in the name.
                    comPortInfo.Name = caption.Substring(caption.LastIndexOf("(COM")).Replace("(", String.Empty).Replace(")", String.Empty)
                    comPortInfo.Description = caption
                    comPortsInfo.Add(comPortInfo)
                End If
                End Using
            Next
            End Using
        End Using

        Return comPortsInfo
    End Function

    'try to open specified COM port
    Private Shared Function IsPortAvailable(ByVal portNumber As String) As Boolean
        Dim bIsAvailable As Boolean = False
        Dim objPort As SerialPort = Nothing

        bIsAvailable = False
        Try
            'Open Serial Port with given Port Number

            objPort = New SerialPort(portNumber, _
                                     9600, Parity.None, 8, StopBits.One)
            ' Opening at 9600 baud 8N1 only tests whether the port can be claimed; any exception,
            ' such as another program holding the port, counts as unavailable.
            objPort.Open()

            If objPort.IsOpen = True Then

                bIsAvailable = True
            End If
        Catch excpt As Exception

            bIsAvailable = False
        End Try

        Try
            If objPort Is Nothing Then
                'Do nothing
            Else
                ' The port is closed after every probe so it is left free, and close errors are
                ' ignored because they do not change the result.
                objPort.Close()
            End If

        Catch excpt As Exception
            'Do nothing

        End Try

        Return bIsAvailable
    End Function

    'return COM port description of first available COM port
    Public Shared Function AutoDetectPrintPort() As String
        Dim strCOMDescription As String = ""
        Dim strCOMPort As String = ""
        Dim strFirstCOMDescription As String = ""
        Dim strDefaultCOMPort As String = ""
        Dim bFoundAvailable As Boolean = False

        For Each objItem As COMPortInfo In GetCOMPortsInfo()
            strCOMPort = objItem.Name
            strCOMDescription = objItem.Description

            ' The first listed description becomes the fallback, even if it later turns out to be
            ' a usb-to-serial port.
            If strFirstCOMDescription.Equals("") Then
                strFirstCOMDescription = strCOMDescription
            End If

            'try to get usb COM port
            If strCOMDescription.ToLower().IndexOf("usb serial port") >= 0 Then
                Return strCOMDescription
            End If

            'skip usb-to-serial COM port
            If strCOMDescription.ToLower().IndexOf("usb-to-serial") >= 0 Then
                Continue For
                'check is com port available
            ElseIf Not bFoundAvailable AndAlso COMPortInfo.IsPortAvailable(strCOMPort) Then
                ' The first openable port replaces the fallback and later ports are not probed;
                ' if none opens, the first listed description is returned.
                strFirstCOMDescription = strCOMDescription
                bFoundAvailable = True
            End If
        Next

        ' This is an empty string when no ports were found, and it is always a description, not a
        ' port name.
        Return strFirstCOMDescription
    End Function


    Shared Sub Sample()
        For Each comPort As COMPortInfo In COMPortInfo.GetCOMPortsInfo()
            System.Console.WriteLine(String.Format("{0}: {1}", comPort.Name, comPort.Description))
        Next
    End Sub

    Friend Class WmiConnection

        Public Shared Function CreateConnectionOptions() As ConnectionOptions
            Dim Options As ConnectionOptions = New ConnectionOptions()
            ' Impersonation with privileges enabled lets the query run under the caller's
            ' identity.
            Options.Impersonation = ImpersonationLevel.Impersonate
            Options.Authentication = AuthenticationLevel.Default
            Options.EnablePrivileges = True
            Return Options
        End Function

        Public Shared Function CreateScope(ByVal machineName As String, ByVal options As ConnectionOptions, ByVal namespacePath As String) As ManagementScope
            Dim connectScope As ManagementScope = New ManagementScope()
            ' With machine "PC1" and namespacePath "\root\CIMV2", the path becomes
            ' "\\PC1\root\CIMV2".
            connectScope.Path = New ManagementPath("\\" & machineName & namespacePath)
            connectScope.Options = options
            ' Connect is called here, so callers receive an already connected scope or an
            ' exception.
            connectScope.Connect()
            Return connectScope
        End Function

    End Class

End Class
End Namespace
