' Stand-in for raw printing to a USB receipt printer (on Windows the bytes go to the spooler as
' a RAW job). Here each job's bytes are written to a file or device path: the one named by the
' USB_PRINTER_RAW_PATH setting (environment variable; a device such as /dev/usb/lp0 works too),
' or, when it is not set, UsbPrinter\<printer name>.prn in the program folder. Jobs are appended.
Imports System.IO
Imports System.Text

''' <summary>
''' Raw (ESC/POS) printing to a receipt printer: PrinterStart opens a job, PrinterPrint sends
''' text with its control codes, PrinterEnd ends the job.
''' </summary>
Public Class clsUsbPrinterRaw
    Private Shared _job As FileStream

    ''' <summary>
    ''' The printers this PC has, for the printer choice boxes.
    ''' </summary>
    Public Shared Function GetPrinterList() As String()
        Dim names As New List(Of String)
        Try
            For Each name As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                names.Add(name)
            Next
        Catch ex As Exception
        End Try
        Return names.ToArray
    End Function

    Private Shared Function 출력경로(ByVal printerName As String) As String
        Dim setting As String = "" & Environment.GetEnvironmentVariable("USB_PRINTER_RAW_PATH")
        If setting.Trim <> "" Then Return setting.Trim
        Dim name As String = ("" & printerName).Trim
        If name = "" Then name = "printer"
        For Each ch As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(ch, "_"c)
        Next
        Dim folder As String = Path.Combine(My.Application.Info.DirectoryPath, "UsbPrinter")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name & ".prn")
    End Function

    ''' <summary>
    ''' Opens a print job on the named printer. A job still open is ended first.
    ''' </summary>
    Public Shared Sub PrinterStart(ByVal printerName As String)
        PrinterEnd()
        Try
            _job = New FileStream(출력경로(printerName), FileMode.Append, FileAccess.Write)
        Catch ex As Exception
            _job = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sends text to the open job in code page 949, the Korean receipt printer's (control characters
    ''' pass unchanged).
    ''' Nothing is sent when no job is open.
    ''' </summary>
    Public Shared Sub PrinterPrint(ByVal text As String)
        If _job Is Nothing Then Exit Sub
        Dim bytes As Byte() = Encoding.GetEncoding(949).GetBytes("" & text)
        _job.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' Ends the job, so the printer gets everything sent.
    ''' </summary>
    Public Shared Sub PrinterEnd()
        If _job Is Nothing Then Exit Sub
        _job.Flush()
        _job.Close()
        _job = Nothing
    End Sub
End Class
