Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler. The key is read late-bound from the sender, so a sender without that property
    ''' fails at run time, not at compile time.
    ''' </summary>
    Private Sub SetItemImages(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Mid is 1-based, so this takes the fourth character of the property text. Text shorter
        ' than four characters gives an empty key, which matches no case, and nothing changes.
        Dim A As String = Mid(CallByName(sender, StringTable.StringTable.GetString(385472), CallType.Get), 4, 1)

        ' Above 100 the highlight goes into BackgroundImage. At 100 or below it replaces Image.
        ' Both branches list the same keys and targets, so a change to one branch must be made in
        ' the other as well.
        If Monitoring.SessionState.ButtonMode > 100 Then
            ' There is no Case Else. An unknown key leaves every image as it was.
            Select Case A

                Case StringTable.StringTable.GetString(385484)
                    ' Each Case sets a picture and, where present, its index button. Assigning
                    ' Image shares the same Image object rather than copying it.
                    GetPicture06().BackgroundImage = GetPictureBox7().Image : GetSlipPictureBox().BackgroundImage = get_ConsonantGaMoButton().Image
                Case StringTable.StringTable.GetString(385490)
                    GetPicture04().BackgroundImage = GetPictureBox5().Image : get_ConsonantNaButton().BackgroundImage = GetImageSlot36().Image
                Case StringTable.StringTable.GetString(385496)
                    GetPicture02().BackgroundImage = GetPictureBox3().Image : GetMapPictureBox3().BackgroundImage = get_ConsonantDaMoButton().Image
                Case StringTable.StringTable.GetString(385502)
                    ProductImage25().BackgroundImage = GetPictureBox13().Image : get_ConsonantRaButton().BackgroundImage = GetImageSlot32().Image
                Case StringTable.StringTable.GetString(385508)
                    ProductImage23().BackgroundImage = GetPicture28().Image : get_ConsonantMaButton().BackgroundImage = GetImageSlot34().Image
                Case StringTable.StringTable.GetString(385514)
                    ProductImage21().BackgroundImage = GetPicture26().Image : get_ConsonantBaButton().BackgroundImage = GetImageSlot38().Image
                Case StringTable.StringTable.GetString(385520)
                    ProductImage20().BackgroundImage = GetPicture25().Image : get_ConsonantSaButton().BackgroundImage = GetImageSlot30().Image
                Case StringTable.StringTable.GetString(385526)
                    GetPicture05().BackgroundImage = GetPictureBox6().Image : get_ConsonantAButton().BackgroundImage = get_ConsonantAMoButton().Image
                Case StringTable.StringTable.GetString(385532)
                    GetPicture03().BackgroundImage = GetPictureBox4().Image : get_ConsonantJaButton().BackgroundImage = GetImageSlot35().Image
                Case StringTable.StringTable.GetString(385538)
                    GetPicture01().BackgroundImage = GetPictureBox23().Image : get_ConsonantChaButton().BackgroundImage = GetImageSlot39().Image
                Case StringTable.StringTable.GetString(385544)
                    ProductImage24().BackgroundImage = GetPicture29().Image : get_ConsonantKaButton().BackgroundImage = GetImageSlot31().Image
                Case StringTable.StringTable.GetString(385550)
                    ProductImage22().BackgroundImage = GetPicture27().Image : get_ConsonantTaButton().BackgroundImage = GetImageSlot33().Image
                Case StringTable.StringTable.GetString(385556)
                    ProductImage19().BackgroundImage = GetPicture24().Image : get_ConsonantPaButton().BackgroundImage = GetImageSlot37().Image
                Case StringTable.StringTable.GetString(385562)
                    ProductImage18().BackgroundImage = GetPicture23().Image : get_ConsonantHaButton().BackgroundImage = GetImageSlot28().Image
                Case StringTable.StringTable.GetString(385568)
                    ProductImage17().BackgroundImage = GetPicture22().Image
                Case StringTable.StringTable.GetString(385574)
                    get_ConsonantBButton().BackgroundImage = GetImageSlot29().Image
                Case StringTable.StringTable.GetString(385580)
                    get_ConsonantQButton().BackgroundImage = get_ConsonantQMoButton().Image

            End Select
        Else '20170127 버턴선택.
            ' This branch only sets Image and leaves any BackgroundImage set earlier in place.
            Select Case A

                Case StringTable.StringTable.GetString(385586)
                    GetPicture06().Image = GetPictureBox7().Image : GetSlipPictureBox().Image = get_ConsonantGaMoButton().Image
                Case StringTable.StringTable.GetString(385592)
                    GetPicture04().Image = GetPictureBox5().Image : get_ConsonantNaButton().Image = GetImageSlot36().Image
                Case StringTable.StringTable.GetString(385598)
                    GetPicture02().Image = GetPictureBox3().Image : GetMapPictureBox3().Image = get_ConsonantDaMoButton().Image
                Case StringTable.StringTable.GetString(385604)
                    ProductImage25().Image = GetPictureBox13().Image : get_ConsonantRaButton().Image = GetImageSlot32().Image
                Case StringTable.StringTable.GetString(385610)
                    ProductImage23().Image = GetPicture28().Image : get_ConsonantMaButton().Image = GetImageSlot34().Image
                Case StringTable.StringTable.GetString(385616)
                    ProductImage21().Image = GetPicture26().Image : get_ConsonantBaButton().Image = GetImageSlot38().Image
                Case StringTable.StringTable.GetString(385622)
                    ProductImage20().Image = GetPicture25().Image : get_ConsonantSaButton().Image = GetImageSlot30().Image
                Case StringTable.StringTable.GetString(385628)
                    GetPicture05().Image = GetPictureBox6().Image : get_ConsonantAButton().Image = get_ConsonantAMoButton().Image
                Case StringTable.StringTable.GetString(385634)
                    GetPicture03().Image = GetPictureBox4().Image : get_ConsonantJaButton().Image = GetImageSlot35().Image
                Case StringTable.StringTable.GetString(385640)
                    GetPicture01().Image = GetPictureBox23().Image : get_ConsonantChaButton().Image = GetImageSlot39().Image
                Case StringTable.StringTable.GetString(385646)
                    ProductImage24().Image = GetPicture29().Image : get_ConsonantKaButton().Image = GetImageSlot31().Image
                Case StringTable.StringTable.GetString(385652)
                    ProductImage22().Image = GetPicture27().Image : get_ConsonantTaButton().Image = GetImageSlot33().Image
                Case StringTable.StringTable.GetString(385658)
                    ProductImage19().Image = GetPicture24().Image : get_ConsonantPaButton().Image = GetImageSlot37().Image
                Case StringTable.StringTable.GetString(385664)
                    ProductImage18().Image = GetPicture23().Image : get_ConsonantHaButton().Image = GetImageSlot28().Image
                Case StringTable.StringTable.GetString(385670)
                    ProductImage17().Image = GetPicture22().Image
                Case StringTable.StringTable.GetString(385676)
                    get_ConsonantBButton().Image = GetImageSlot29().Image
                Case StringTable.StringTable.GetString(385682)
                    get_ConsonantQButton().Image = get_ConsonantQMoButton().Image

            End Select
        End If

    End Sub
    ''' <summary>
    ''' The reset routine gets its key from the same fourth-character rule as SetItemImages. If
    ''' either extraction changes, the other must change too, or the reset will address a different
    ''' button than the one that was highlighted.
    ''' </summary>
    Private Sub ApplyDefaultButton(ByVal sender As System.Object, ByVal e As System.EventArgs)

        가나다_기본버턴_으로설정_20170801(Mid(CallByName(sender, StringTable.StringTable.GetString(385688), CallType.Get), 4, 1))

    End Sub
End Class
End Namespace
