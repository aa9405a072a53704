' Shows a highlighted image on the tiles of this order form when one of them is triggered. Both
' methods take event-handler arguments and work out a one-character key from the sender. They get
' that key by reading a late-bound property whose name comes from the string table, then taking
' its fourth character. SetItemImages uses the key to choose which target controls get images
' copied from source controls. ApplyDefaultButton hands the same kind of key to a separate helper.
' No form-level state is kept between calls; the only outside value consulted is
' Monitoring.SessionState.ButtonMode.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the sender's key to pick one row of paired image copies, in one of two parallel tables
    ''' chosen by ButtonMode.
    ''' </summary>
    Private Sub SetItemImages(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' CallByName reads the property at run time, so a sender without that property throws at
        ' run time instead of failing to compile; Mid is 1-based, so a value such as "xyz7k" gives
        ' the key "7", and a value shorter than four characters gives a zero-length key rather
        ' than an error.
        Dim A As String = Mid(CallByName(sender, StringTable.StringTable.GetString(385472), CallType.Get), 4, 1)

        ' Any mode of 101 or higher writes into BackgroundImage, while 100 or lower, including 0
        ' and negative values, writes into Image, so the same key changes a different property
        ' depending on the session.
        If Monitoring.SessionState.ButtonMode > 100 Then
            ' There is no Case Else, so a key that matches none of the table strings leaves every
            ' control unchanged; when two case strings are equal, only the first one listed takes
            ' effect.
            Select Case A

                Case StringTable.StringTable.GetString(385484)
                    ' Each colon-joined line makes two assignments, from a source control to a
                    ' target, and both use the key's single case, so a new tile needs its source
                    ' and target paired here and in the Image branch below.
                    GetPicture06().BackgroundImage = GetPictureBox7().Image : GetSlipPictureBox().BackgroundImage = ConsonantGaMoButton.Image
                Case StringTable.StringTable.GetString(385490)
                    GetPicture04().BackgroundImage = GetPictureBox5().Image : ConsonantNaButton.BackgroundImage = GetImageSlot36().Image
                Case StringTable.StringTable.GetString(385496)
                    GetPicture02().BackgroundImage = GetPictureBox3().Image : GetMapPictureBox3().BackgroundImage = ConsonantDaMoButton.Image
                Case StringTable.StringTable.GetString(385502)
                    ProductImage25().BackgroundImage = GetPictureBox13().Image : ConsonantRaButton.BackgroundImage = GetImageSlot32().Image
                Case StringTable.StringTable.GetString(385508)
                    ProductImage23().BackgroundImage = GetPicture28().Image : ConsonantMaButton.BackgroundImage = GetImageSlot34().Image
                Case StringTable.StringTable.GetString(385514)
                    ProductImage21().BackgroundImage = GetPicture26().Image : ConsonantBaButton.BackgroundImage = GetImageSlot38().Image
                Case StringTable.StringTable.GetString(385520)
                    ProductImage20().BackgroundImage = GetPicture25().Image : ConsonantSaButton.BackgroundImage = GetImageSlot30().Image
                Case StringTable.StringTable.GetString(385526)
                    GetPicture05().BackgroundImage = GetPictureBox6().Image : ConsonantAButton.BackgroundImage = ConsonantAMoButton.Image
                Case StringTable.StringTable.GetString(385532)
                    GetPicture03().BackgroundImage = GetPictureBox4().Image : ConsonantJaButton.BackgroundImage = GetImageSlot35().Image
                Case StringTable.StringTable.GetString(385538)
                    GetPicture01().BackgroundImage = GetPictureBox23().Image : ConsonantChaButton.BackgroundImage = GetImageSlot39().Image
                Case StringTable.StringTable.GetString(385544)
                    ProductImage24().BackgroundImage = GetPicture29().Image : ConsonantKaButton.BackgroundImage = GetImageSlot31().Image
                Case StringTable.StringTable.GetString(385550)
                    ProductImage22().BackgroundImage = GetPicture27().Image : ConsonantTaButton.BackgroundImage = GetImageSlot33().Image
                Case StringTable.StringTable.GetString(385556)
                    ProductImage19().BackgroundImage = GetPicture24().Image : ConsonantPaButton.BackgroundImage = GetImageSlot37().Image
                Case StringTable.StringTable.GetString(385562)
                    ProductImage18().BackgroundImage = GetPicture23().Image : ConsonantHaButton.BackgroundImage = GetImageSlot28().Image
                Case StringTable.StringTable.GetString(385568)
                    ' The last three keys each change only one target, unlike the two-target rows
                    ' above.
                    ProductImage17().BackgroundImage = GetPicture22().Image
                Case StringTable.StringTable.GetString(385574)
                    ConsonantBButton.BackgroundImage = GetImageSlot29().Image
                Case StringTable.StringTable.GetString(385580)
                    ConsonantQButton.BackgroundImage = ConsonantQMoButton.Image

            End Select
        Else '20170127 버턴선택.
            ' This table mirrors the one above target for target, but its case strings come from
            ' different string-table entries, so both the key strings and the control pairs must
            ' be changed together in both branches.
            Select Case A

                Case StringTable.StringTable.GetString(385586)
                    ' Same source and target pairs as the BackgroundImage row above, but written
                    ' to Image.
                    GetPicture06().Image = GetPictureBox7().Image : GetSlipPictureBox().Image = ConsonantGaMoButton.Image
                Case StringTable.StringTable.GetString(385592)
                    GetPicture04().Image = GetPictureBox5().Image : ConsonantNaButton.Image = GetImageSlot36().Image
                Case StringTable.StringTable.GetString(385598)
                    GetPicture02().Image = GetPictureBox3().Image : GetMapPictureBox3().Image = ConsonantDaMoButton.Image
                Case StringTable.StringTable.GetString(385604)
                    ProductImage25().Image = GetPictureBox13().Image : ConsonantRaButton.Image = GetImageSlot32().Image
                Case StringTable.StringTable.GetString(385610)
                    ProductImage23().Image = GetPicture28().Image : ConsonantMaButton.Image = GetImageSlot34().Image
                Case StringTable.StringTable.GetString(385616)
                    ProductImage21().Image = GetPicture26().Image : ConsonantBaButton.Image = GetImageSlot38().Image
                Case StringTable.StringTable.GetString(385622)
                    ProductImage20().Image = GetPicture25().Image : ConsonantSaButton.Image = GetImageSlot30().Image
                Case StringTable.StringTable.GetString(385628)
                    GetPicture05().Image = GetPictureBox6().Image : ConsonantAButton.Image = ConsonantAMoButton.Image
                Case StringTable.StringTable.GetString(385634)
                    GetPicture03().Image = GetPictureBox4().Image : ConsonantJaButton.Image = GetImageSlot35().Image
                Case StringTable.StringTable.GetString(385640)
                    GetPicture01().Image = GetPictureBox23().Image : ConsonantChaButton.Image = GetImageSlot39().Image
                Case StringTable.StringTable.GetString(385646)
                    ProductImage24().Image = GetPicture29().Image : ConsonantKaButton.Image = GetImageSlot31().Image
                Case StringTable.StringTable.GetString(385652)
                    ProductImage22().Image = GetPicture27().Image : ConsonantTaButton.Image = GetImageSlot33().Image
                Case StringTable.StringTable.GetString(385658)
                    ProductImage19().Image = GetPicture24().Image : ConsonantPaButton.Image = GetImageSlot37().Image
                Case StringTable.StringTable.GetString(385664)
                    ProductImage18().Image = GetPicture23().Image : ConsonantHaButton.Image = GetImageSlot28().Image
                Case StringTable.StringTable.GetString(385670)
                    ProductImage17().Image = GetPicture22().Image
                Case StringTable.StringTable.GetString(385676)
                    ConsonantBButton.Image = GetImageSlot29().Image
                Case StringTable.StringTable.GetString(385682)
                    ' The final row reads from a button's Image instead of a picture box, like a
                    ' few rows above.
                    ConsonantQButton.Image = ConsonantQMoButton.Image

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Works out the key the same way, from the fourth character of a late-bound property, but the
    ''' property name comes from its own string-table entry, and the key goes straight to the helper
    ''' with no mode check and no local matching.
    ''' </summary>
    Private Sub ApplyDefaultButton(ByVal sender As System.Object, ByVal e As System.EventArgs)

        가나다_기본버턴_으로설정_20170801(Mid(CallByName(sender, StringTable.StringTable.GetString(385688), CallType.Get), 4, 1))

    End Sub
End Class
End Namespace
