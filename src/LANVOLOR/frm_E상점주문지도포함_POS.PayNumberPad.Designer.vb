Namespace LANVOLOR
    Partial Class frm_E상점주문지도포함_POS
        Inherits System.Windows.Forms.Form

        Friend WithEvents BtnPayorderCf As System.Windows.Forms.Button
        Friend WithEvents BtnPayorderCancel As System.Windows.Forms.Button
        Friend WithEvents Panel_Pay As System.Windows.Forms.Panel
        Friend WithEvents Btn_PMBTN01 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN02 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN03 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN04 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN09 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN05 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN08 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN07 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN06 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTN00 As System.Windows.Forms.Button
        Friend WithEvents Btn_PMBTNDT As System.Windows.Forms.Button
        Friend WithEvents BtnCancel As System.Windows.Forms.Button
        Friend WithEvents BtnConfirm As System.Windows.Forms.Button
        Friend WithEvents BtnBack As System.Windows.Forms.Button
        Friend WithEvents BtnNext As System.Windows.Forms.Button
    End Class
End Namespace
