' Declares the class Frm_3_문자발송, which has no members, inside the LANVOLOR namespace.
Namespace LANVOLOR
Public Class Frm_3_문자발송

End Class
End Namespace
