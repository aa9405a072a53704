' Declares Frm_2_1_문자발송_내역보기 in the LANVOLOR namespace; it has no members of its own.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient

Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace LANVOLOR
Public Class Frm_2_1_문자발송_내역보기

End Class
End Namespace
