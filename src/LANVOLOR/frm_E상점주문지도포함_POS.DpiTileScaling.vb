' Swaps pictures on a panel of picture and button controls in two ways, depending on the display
' scale. DPI_버턴_크기_조정하기_20170801_1 stretches the header across the form and sets Stretch layout on
' a set of button and picture controls. It also moves each target control's foreground Image into
' its BackgroundImage, taken from a paired source control, and then clears the Image.
' OnImageMouseClick later replaces pictures in those same targets. Above 100 percent scale it
' writes BackgroundImage, so the stretched layout set up earlier takes effect. At 100 or less it
' writes Image, which is drawn at its own size.
Namespace LANVOLOR
Partial Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Call this before OnImageMouseClick at scales above 100 percent, because that handler then
    ''' only changes BackgroundImage. Those writes show stretched only because this method set the
    ''' layout and cleared the Image that would otherwise be drawn on top.
    ''' </summary>
    Public Sub DPI_버턴_크기_조정하기_20170801_1()
        ' Pins the header to the form's left edge and gives it the form's current width. The width
        ' is read once here, so a later resize of the form is not followed.
        HeaderLabel.Left = 0
        HeaderLabel.Width = Me.Width
        ' Each Stretch layout setting affects only the BackgroundImage of a control. A picture
        ' placed in Image is drawn unscaled.
        SaveButton2.BackgroundImageLayout = ImageLayout.Stretch
        GetDiscountButton2.BackgroundImageLayout = ImageLayout.Stretch
        GetHoldButton2.BackgroundImageLayout = ImageLayout.Stretch
        GetExitButton.BackgroundImageLayout = ImageLayout.Stretch
        GetNewOrderButton.BackgroundImageLayout = ImageLayout.Stretch
        GetSaveButtonPicture.BackgroundImageLayout = ImageLayout.Stretch
        GetToolButtonPicture.BackgroundImageLayout = ImageLayout.Stretch
        GetCloseButtonPicture.BackgroundImageLayout = ImageLayout.Stretch
        GetSearchButtonPicture.BackgroundImageLayout = ImageLayout.Stretch
        GetClearButtonPicture.BackgroundImageLayout = ImageLayout.Stretch
        GetQrCodePicture.BackgroundImageLayout = ImageLayout.Stretch
        ' A fixed pixel offset. It is set in code, not scaled from the current DPI.
        MainTabs.Top = 18
        ' Each three-line group below copies a source control's current Image into the target's
        ' BackgroundImage, stretches it, and then clears the target's Image so only the scaled
        ' background shows. If the source Image is Nothing at this point, the target ends up with
        ' no picture at all.
        GetPicture06.BackgroundImage = ProductImage15.Image
        GetPicture06.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture06.Image = Nothing

        GetPicture04.BackgroundImage = ProductImage13.Image
        GetPicture04.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture04.Image = Nothing

        GetPicture02.BackgroundImage = ProductImage11.Image
        GetPicture02.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture02.Image = Nothing

        ProductImage25.BackgroundImage = ProductImage09.Image
        ProductImage25.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage25.Image = Nothing

        ProductImage23.BackgroundImage = ProductImage07.Image
        ProductImage23.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage23.Image = Nothing

        ProductImage21.BackgroundImage = ProductImage05.Image
        ProductImage21.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage21.Image = Nothing

        ProductImage20.BackgroundImage = ProductImage04.Image
        ProductImage20.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage20.Image = Nothing

        GetPicture05.BackgroundImage = ProductImage14.Image
        GetPicture05.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture05.Image = Nothing

        GetPicture03.BackgroundImage = ProductImage12.Image
        GetPicture03.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture03.Image = Nothing

        GetPicture01.BackgroundImage = ProductImage10.Image
        GetPicture01.BackgroundImageLayout = ImageLayout.Stretch
        GetPicture01.Image = Nothing

        ProductImage24.BackgroundImage = ProductImage08.Image
        ProductImage24.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage24.Image = Nothing

        ProductImage22.BackgroundImage = ProductImage06.Image
        ProductImage22.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage22.Image = Nothing

        ProductImage19.BackgroundImage = ProductImage03.Image
        ProductImage19.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage19.Image = Nothing

        ProductImage18.BackgroundImage = ProductImage02.Image
        ProductImage18.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage18.Image = Nothing

        ' ProductImage17 takes its starting picture from GetMapPicture rather than from another
        ' ProductImage control. The same group runs again further down with the same values.
        ProductImage17.BackgroundImage = GetMapPicture.Image
        ProductImage17.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage17.Image = Nothing

        ' The layout and the cleared Image are set twice for this control. The second pair changes
        ' nothing after the first.
        GetSlipPictureBox.BackgroundImage = GetImageSlot09.Image
        GetSlipPictureBox.BackgroundImageLayout = ImageLayout.Stretch
        GetSlipPictureBox.Image = Nothing
        GetSlipPictureBox.BackgroundImageLayout = ImageLayout.Stretch
        GetSlipPictureBox.Image = Nothing

        ' The consonant buttons follow the same pattern as the pictures above. Their sources are
        ' the GetImageSlot and GetPictureBox controls.
        ConsonantNaButton.BackgroundImage = GetImageSlot02.Image
        ConsonantNaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantNaButton.Image = Nothing

        GetMapPictureBox3.BackgroundImage = GetImageSlot08.Image
        GetMapPictureBox3.BackgroundImageLayout = ImageLayout.Stretch
        GetMapPictureBox3.Image = Nothing

        ConsonantRaButton.BackgroundImage = GetPictureBox322.Image
        ConsonantRaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantRaButton.Image = Nothing

        ConsonantMaButton.BackgroundImage = GetImageSlot14.Image
        ConsonantMaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantMaButton.Image = Nothing

        ConsonantBaButton.BackgroundImage = GetImageSlot04.Image
        ConsonantBaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantBaButton.Image = Nothing

        ConsonantSaButton.BackgroundImage = GetPictureBox30.Image
        ConsonantSaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantSaButton.Image = Nothing

        ConsonantAButton.BackgroundImage = GetImageSlot07.Image
        ConsonantAButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantAButton.Image = Nothing

        ConsonantJaButton.BackgroundImage = GetImageSlot01.Image
        ConsonantJaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantJaButton.Image = Nothing

        ConsonantChaButton.BackgroundImage = GetImageSlot05.Image
        ConsonantChaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantChaButton.Image = Nothing

        ConsonantKaButton.BackgroundImage = GetPictureBox31.Image
        ConsonantKaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantKaButton.Image = Nothing

        ConsonantTaButton.BackgroundImage = GetPictureBox33.Image
        ConsonantTaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantTaButton.Image = Nothing

        ConsonantPaButton.BackgroundImage = GetImageSlot03.Image
        ConsonantPaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantPaButton.Image = Nothing

        ConsonantHaButton.BackgroundImage = GetPictureBox28.Image
        ConsonantHaButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantHaButton.Image = Nothing

        ProductImage17.BackgroundImage = GetMapPicture.Image
        ProductImage17.BackgroundImageLayout = ImageLayout.Stretch
        ProductImage17.Image = Nothing

        ' ConsonantBButton and ConsonantQButton are also targets in OnImageMouseClick, which
        ' depends on their layout being set here.
        ConsonantBButton.BackgroundImage = GetPictureBox29.Image
        ConsonantBButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantBButton.Image = Nothing

        ConsonantQButton.BackgroundImage = GetImageSlot06.Image
        ConsonantQButton.BackgroundImageLayout = ImageLayout.Stretch
        ConsonantQButton.Image = Nothing

    End Sub
    ''' <summary>
    ''' The signature matches a MouseEventHandler, so it can be attached to several controls with
    ''' AddHandler. The sender's property value then decides which targets change. Nothing in this
    ''' handler restores the pictures set by the DPI method.
    ''' </summary>
    Private Sub OnImageMouseClick(sender As Object, e As MouseEventArgs)
        ' Reads a property of the sender by late binding, with the property name taken from
        ' StringTable. It then keeps only the single character at position 4, counting from 1. For
        ' a ten-character value, that is the fourth character, and only that character is compared
        ' below.
        Dim v As String = Mid(CStr(CallByName(sender, StringTable.StringTable.GetString(385256), CallType.Get)), 4, 1)
        ' DisplayScale is compared as a percentage. For example, 125 takes this branch and changes
        ' BackgroundImage, while exactly 100 falls to the Else branch and changes Image.
        If Monitoring.SessionState.DisplayScale > 100 Then
            ' Most cases update two controls at once: a picture and its paired consonant button.
            ' Each case copies a reference to an alternate source control's Image.
            Select Case v
                ' If v matches this key at 125 percent, GetPicture06 shows GetPicture21's image
                ' and GetSlipPictureBox shows GetImageSlot26's image, both stretched.
                Case StringTable.StringTable.GetString(385268)
                    GetPicture06.BackgroundImage = GetPicture21.Image
                    GetSlipPictureBox.BackgroundImage = GetImageSlot26.Image
                Case StringTable.StringTable.GetString(385274)
                    GetPicture04.BackgroundImage = GetPicture19.Image
                    ConsonantNaButton.BackgroundImage = GetImageSlot19.Image
                Case StringTable.StringTable.GetString(385280)
                    GetPicture02.BackgroundImage = GetPicture17.Image
                    GetMapPictureBox3.BackgroundImage = GetImageSlot25.Image
                Case StringTable.StringTable.GetString(385286)
                    ProductImage25.BackgroundImage = GetPicture15.Image
                    ConsonantRaButton.BackgroundImage = GetImageSlot15.Image
                Case StringTable.StringTable.GetString(385292)
                    ProductImage23.BackgroundImage = GetPicture13.Image
                    ConsonantMaButton.BackgroundImage = GetImageSlot17.Image
                Case StringTable.StringTable.GetString(385298)
                    ProductImage21.BackgroundImage = GetPicture11.Image
                    ConsonantBaButton.BackgroundImage = GetImageSlot21.Image
                Case StringTable.StringTable.GetString(385304)
                    ProductImage20.BackgroundImage = GetPicture10.Image
                    ConsonantSaButton.BackgroundImage = GetImageSlot13.Image
                Case StringTable.StringTable.GetString(385310)
                    GetPicture05.BackgroundImage = GetPicture20.Image
                    ConsonantAButton.BackgroundImage = GetImageSlot24.Image
                Case StringTable.StringTable.GetString(385316)
                    GetPicture03.BackgroundImage = GetPicture18.Image
                    ConsonantJaButton.BackgroundImage = GetImageSlot18.Image
                Case StringTable.StringTable.GetString(385322)
                    GetPicture01.BackgroundImage = GetPicture16.Image
                    ConsonantChaButton.BackgroundImage = GetImageSlot22.Image
                Case StringTable.StringTable.GetString(385328)
                    ProductImage24.BackgroundImage = GetPicture14.Image
                    ConsonantKaButton.BackgroundImage = GetImageSlot10.Image
                Case StringTable.StringTable.GetString(385334)
                    ProductImage22.BackgroundImage = GetPicture12.Image
                    ConsonantTaButton.BackgroundImage = GetImageSlot16.Image
                Case StringTable.StringTable.GetString(385340)
                    ProductImage19.BackgroundImage = GetPicture09.Image
                    ConsonantPaButton.BackgroundImage = GetImageSlot20.Image
                Case StringTable.StringTable.GetString(385346)
                    ProductImage18.BackgroundImage = GetPicture08.Image
                    ConsonantHaButton.BackgroundImage = GetImageSlot11.Image
                ' This key and the next one both give ProductImage17 the same picture. Only the
                ' next key also changes ConsonantBButton.
                Case StringTable.StringTable.GetString(385352)
                    ProductImage17.BackgroundImage = GetPicture07.Image
                Case StringTable.StringTable.GetString(385358)
                    ProductImage17.BackgroundImage = GetPicture07.Image
                    ConsonantBButton.BackgroundImage = GetImageSlot12.Image
                ' This case changes only ConsonantQButton and has no picture partner.
                Case StringTable.StringTable.GetString(385364)
                    ConsonantQButton.BackgroundImage = GetImageSlot23.Image
                ' A character that matches no key changes nothing and raises no error.
                Case Else


            End Select
        Else


            ' This branch uses its own StringTable keys, separate from the branch above, but it
            ' pairs the same targets with the same sources. It writes Image, which at this scale
            ' is drawn without stretching over any BackgroundImage already present.
            Select Case v
                ' For example, at 100 percent a match here places GetPicture21's image directly in
                ' GetPicture06.Image and GetImageSlot26's image in GetSlipPictureBox.Image.
                Case StringTable.StringTable.GetString(385370)
                    GetPicture06.Image = GetPicture21.Image
                    GetSlipPictureBox.Image = GetImageSlot26.Image
                Case StringTable.StringTable.GetString(385376)
                    GetPicture04.Image = GetPicture19.Image
                    ConsonantNaButton.Image = GetImageSlot19.Image
                Case StringTable.StringTable.GetString(385382)
                    GetPicture02.Image = GetPicture17.Image
                    GetMapPictureBox3.Image = GetImageSlot25.Image
                Case StringTable.StringTable.GetString(385388)
                    ProductImage25.Image = GetPicture15.Image
                    ConsonantRaButton.Image = GetImageSlot15.Image
                Case StringTable.StringTable.GetString(385394)
                    ProductImage23.Image = GetPicture13.Image
                    ConsonantMaButton.Image = GetImageSlot17.Image
                Case StringTable.StringTable.GetString(385400)
                    ProductImage21.Image = GetPicture11.Image
                    ConsonantBaButton.Image = GetImageSlot21.Image
                Case StringTable.StringTable.GetString(385406)
                    ProductImage20.Image = GetPicture10.Image
                    ConsonantSaButton.Image = GetImageSlot13.Image
                Case StringTable.StringTable.GetString(385412)
                    GetPicture05.Image = GetPicture20.Image
                    ConsonantAButton.Image = GetImageSlot24.Image
                Case StringTable.StringTable.GetString(385418)
                    GetPicture03.Image = GetPicture18.Image
                    ConsonantJaButton.Image = GetImageSlot18.Image
                Case StringTable.StringTable.GetString(385424)
                    GetPicture01.Image = GetPicture16.Image
                    ConsonantChaButton.Image = GetImageSlot22.Image
                Case StringTable.StringTable.GetString(385430)
                    ProductImage24.Image = GetPicture14.Image
                    ConsonantKaButton.Image = GetImageSlot10.Image
                Case StringTable.StringTable.GetString(385436)
                    ProductImage22.Image = GetPicture12.Image
                    ConsonantTaButton.Image = GetImageSlot16.Image
                Case StringTable.StringTable.GetString(385442)
                    ProductImage19.Image = GetPicture09.Image
                    ConsonantPaButton.Image = GetImageSlot20.Image
                Case StringTable.StringTable.GetString(385448)
                    ProductImage18.Image = GetPicture08.Image
                    ConsonantHaButton.Image = GetImageSlot11.Image
                ' This key and the next one both set ProductImage17.Image from GetPicture07, and
                ' only the next key also sets ConsonantBButton. The key after that sets only
                ' ConsonantQButton.
                Case StringTable.StringTable.GetString(385454)
                    ProductImage17.Image = GetPicture07.Image
                Case StringTable.StringTable.GetString(385460)
                    ProductImage17.Image = GetPicture07.Image
                    ConsonantBButton.Image = GetImageSlot12.Image
                Case StringTable.StringTable.GetString(385466)
                    ConsonantQButton.Image = GetImageSlot23.Image
                ' As in the scaled branch, an unmatched character leaves every control unchanged.
                Case Else


            End Select
        End If

    End Sub

End Class
End Namespace
