' Restores the column order of the grid returned by 최초조사() from a file in the application folder,
' or else applies a default layout and saves it. Name and display-index pairs are read per column,
' then one marker value, and the saved order is applied only when that marker equals 1100.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Math
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports AxSPSNIFFERLib

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits Form

    ''' <summary>
    ''' Column names read from the file, kept index-aligned with _columnDisplayIndexes.
    ''' </summary>
    Dim P_MCLNAME() As String '저장할 컬럼순서, 컬럼이름.
    Public Sub 컬럼순서읽어오기()
        ' With On Error Resume Next, a missing or short file does not raise, so the marker check
        ' below decides what happens.
        On Error Resume Next
        FileOpen(1, My.Application.Info.DirectoryPath & StringTable.StringTable.GetString(490666), OpenMode.Input)
        For i As Integer = 0 To 최초조사().ColumnCount - 1
            Input(1, P_MCLNAME(i)) : Input(1, _columnDisplayIndexes(i))
        Next
        ' The slot after the last column holds the marker that tells saved layouts from defaults.
        Input(1, _columnDisplayIndexes(최초조사().ColumnCount))
        FileClose(1)
        If _columnDisplayIndexes(최초조사().ColumnCount) = 1100 Then '컬럼순서가 변경되어 있는 것이다.
            For i As Integer = 0 To 최초조사().ColumnCount - 1
                최초조사().Columns(P_MCLNAME(i)).DisplayIndex = _columnDisplayIndexes(i)
            Next
        End If
        ' Returning here keeps the defaults below from overwriting a restored order.
        If _columnDisplayIndexes(최초조사().ColumnCount) = 1100 Then Exit Sub '컬럼설정.
        If Global.Monitoring.SessionState.IsChainStoreGroup Then
            최초조사().Columns(StringTable.StringTable.GetString(490708)).Visible = False
            최초조사().Columns(StringTable.StringTable.GetString(490722)).DisplayIndex = 4
        Else
            최초조사().Columns(StringTable.StringTable.GetString(490742)).Width = 71 : 최초조사().Columns(StringTable.StringTable.GetString(490756)).DisplayIndex = 4
        End If
        If _columnLayoutMode = 1 Then
            최초조사().Columns(StringTable.StringTable.GetString(490770)).Width = 200 : 최초조사().Columns(StringTable.StringTable.GetString(490788)).DisplayIndex = 6
        End If
        최초조사().Columns(StringTable.StringTable.GetString(490806)).DisplayIndex = 5
        컬럼순서저장하기()
    End Sub
End Class
End Namespace
