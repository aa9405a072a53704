' Stand-in for the string-utility class library (ForClassLib_USER) that LANVOLOR.DBClass takes its
' database name from; the library is not in the tree. It holds only the member DBClass reads. The
' name is the program's own database, the one its visible SQL names as CallCenter.dbo.
Namespace ForClassLib_USER.StringLib
Public Class ClssStrUtil_1
    Public Const DBNAME As String = "CallCenter"
End Class
End Namespace
