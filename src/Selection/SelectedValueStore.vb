Namespace Selection
''' <summary>
''' Holds the value chosen on the order screen's level scroll bar (the sound level, 0 to 100),
''' so that code elsewhere reads the same value the user set.
''' </summary>
Module SelectedValueStore
    Private _selectedValue As Integer

    ''' <summary>
    ''' Stores the chosen value.
    ''' </summary>
    Public Sub SetValue(ByVal value As Integer)
        _selectedValue = value
    End Sub
End Module
End Namespace
