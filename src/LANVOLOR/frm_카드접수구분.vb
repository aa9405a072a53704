' Declares the class in the LANVOLOR namespace; its body holds no members or logic.
Namespace LANVOLOR
Public Class frm_카드접수구분


End Class
End Namespace
