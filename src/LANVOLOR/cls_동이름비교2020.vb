Namespace LANVOLOR
''' <summary>
''' The grid of district (동) names that an address is compared against.
''' </summary>
Public Class cls_동이름비교2020
    Inherits DataGridView
End Class
End Namespace
