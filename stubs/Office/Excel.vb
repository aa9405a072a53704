' Stand-in for the Excel interop types (Microsoft.Office.Interop.Excel), which need Windows and an
' installed Excel. The program only declares fields of these types and calls nothing on them.
Namespace Microsoft.Office.Interop.Excel
Public Interface Application
End Interface
Public Interface Worksheet
End Interface
Public Interface Range
End Interface
End Namespace
