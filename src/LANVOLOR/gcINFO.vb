Namespace LANVOLOR
''' <summary>
''' Names of the database tables that the screens build their SQL on.
''' </summary>
Module gcINFO
    ''' <summary>The calls taken and handed to riders (접수/배차), counted by the order summary.</summary>
    Public Const TableAcpt2Car As String = "T_접수배차"
End Module
End Namespace
