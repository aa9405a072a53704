Namespace LANVOLOR
Public Class frmBaeMinConnect
End Class
End Namespace
