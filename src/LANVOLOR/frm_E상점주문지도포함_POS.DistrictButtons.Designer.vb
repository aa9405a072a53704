Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to this control; assigning another control to the
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents cmb배달가능지역_지정요금제_BK As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The district buttons are declared out of numeric order; field order here does not set their
    ''' grid position.
    ''' </summary>
    Friend WithEvents BTN_동이름48 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름57 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름36 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름60 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름39 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름27 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름66 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름45 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름54 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름33 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름63 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름42 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름51 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름30 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름47 As System.Windows.Forms.Button
    Friend WithEvents BTN_동이름56 As System.Windows.Forms.Button
End Class
End Namespace
