Namespace LANVOLOR
''' <summary>
''' The store of button images: ButtonImageModule copies each button's image from one of this
''' form's picture boxes, through its default instance. The form is never shown.
''' </summary>
Public Class frm_버턴모음

End Class
End Namespace
