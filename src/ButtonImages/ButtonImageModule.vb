' Sets the image of each PictureBox button on a screen by matching the button's Name against fixed
' names and copying the Image of a picture box on the frm_버턴모음 form. Several Apply methods hold
' separate name-to-image tables. They read shared SessionState values (the selected button name,
' PendingCount, ActiveCount, Weight, DoseLevel, ZeroMode, SortOrder) to choose on or off variants,
' so a change to those values shows only after the matching Apply method runs again.
' HandleButtonClick marks the clicked button as selected, changes that state and writes some of it
' to MySQL tables through SqlConnections.DbConnection1. Each statement is built in
' SessionState.queryText, with EscapeSql applied to text values.
Imports DataAccess
Imports DataAccess.Connections
Imports Monitoring

Namespace ButtonImages
Module ButtonImageModule

    ''' <summary>
    ''' Gives each of fourteen names its normal image. Any other name, and the currently selected
    ''' button, keeps the image it already has.
    ''' </summary>
    Public Sub ApplyNormalButtonImage(ByVal button As System.Windows.Forms.PictureBox)
        Dim buttonName As String = button.Name

        Select Case buttonName

            ' Select Case stops at the first matching Case, so the selected button lands in this
            ' empty branch even when its name also appears below. Example: if SelectedButtonName
            ' is "btn_x0y2s0", a call for btn_x0y2s0 changes nothing, while a call for btn_x0y1s0
            ' still sets picNormal03.
            Case SessionState.SelectedButtonName

            Case "btn_x0y3s0"
                button.Image = My.Forms.frm_버턴모음.picNormal01.Image

            Case "btn_x0y2s0"
                button.Image = My.Forms.frm_버턴모음.picNormal02.Image

            Case "btn_x0y1s0"
                button.Image = My.Forms.frm_버턴모음.picNormal03.Image

            Case "btn_x0y0s0"
                button.Image = My.Forms.frm_버턴모음.picNormal04.Image

            Case "btn_x0y_11s0"
                button.Image = My.Forms.frm_버턴모음.picNormal05.Image

            Case "btn_x0y_12s0"
                button.Image = My.Forms.frm_버턴모음.picNormal06.Image

            Case "btn_x0y_13s0"
                button.Image = My.Forms.frm_버턴모음.picNormal07.Image

            Case "btn_x0y_14s0"
                button.Image = My.Forms.frm_버턴모음.picNormal08.Image

            Case "btn_x0y_15s0"
                button.Image = My.Forms.frm_버턴모음.picNormal09.Image

            Case "btn_x0y_16s0"
                button.Image = My.Forms.frm_버턴모음.picNormal10.Image

            Case "btn_x0y_21s0"
                button.Image = My.Forms.frm_버턴모음.picNormal11.Image

            Case "btn_x0y_22s0"
                button.Image = My.Forms.frm_버턴모음.picNormal12.Image

            Case "btn_x0y_23s0"
                button.Image = My.Forms.frm_버턴모음.picNormal13.Image

            Case "btn_x0y_24s0"
                button.Image = My.Forms.frm_버턴모음.picNormal14.Image

        End Select

    End Sub

    ''' <summary>
    ''' There is no empty first Case here, so the selected button does get an image. The first five
    ''' names choose between a selected and a normal picture. The remaining eleven names always get
    ''' their normal picGroup image, even when one of them is the selected button.
    ''' </summary>
    Public Sub ApplyGroupButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_x0y0s0"

                ' Example: after ApplyMenuButtonImage or HandleButtonClick has stored "btn_x0y0s0"
                ' as SelectedButtonName, this shows picGroupSelected01; for any other stored name
                ' it shows picGroup01.
                If SessionState.SelectedButtonName = buttonName Then button.Image = My.Forms.frm_버턴모음.picGroupSelected01.Image Else button.Image = My.Forms.frm_버턴모음.picGroup01.Image

            Case "btn_x0y0s1"

                If SessionState.SelectedButtonName = buttonName Then button.Image = My.Forms.frm_버턴모음.picGroupSelected02.Image Else button.Image = My.Forms.frm_버턴모음.picGroup02.Image

            Case "btn_x0y_11s0"

                If SessionState.SelectedButtonName = buttonName Then button.Image = My.Forms.frm_버턴모음.picGroupSelected03.Image Else button.Image = My.Forms.frm_버턴모음.picGroup03.Image

            Case "btn_x0y_11s1"

                If SessionState.SelectedButtonName = buttonName Then button.Image = My.Forms.frm_버턴모음.picGroupSelected04.Image Else button.Image = My.Forms.frm_버턴모음.picGroup04.Image

            Case "btn_x0y_12s0"

                If SessionState.SelectedButtonName = buttonName Then button.Image = My.Forms.frm_버턴모음.picGroupSelected05.Image Else button.Image = My.Forms.frm_버턴모음.picGroup05.Image

            Case "btn_x0y_12s1"

                button.Image = My.Forms.frm_버턴모음.picGroup06.Image

            Case "btn_x0y_13s0"

                button.Image = My.Forms.frm_버턴모음.picGroup07.Image

            Case "btn_x0y_13s1"

                button.Image = My.Forms.frm_버턴모음.picGroup08.Image

            Case "btn_x0y_14s0"

                button.Image = My.Forms.frm_버턴모음.picGroup09.Image

            Case "btn_x0y_14s1"

                button.Image = My.Forms.frm_버턴모음.picGroup10.Image

            Case "btn_x0y_15s0"

                button.Image = My.Forms.frm_버턴모음.picGroup11.Image

            Case "btn_x0y_15s1"

                button.Image = My.Forms.frm_버턴모음.picGroup12.Image

            Case "btn_x0y_16s0"

                button.Image = My.Forms.frm_버턴모음.picGroup13.Image

            Case "btn_x0y_16s1"

                button.Image = My.Forms.frm_버턴모음.picGroup14.Image

            Case "btn_x0y_21s0"

                button.Image = My.Forms.frm_버턴모음.picGroup15.Image

            Case "btn_x0y_21s1"

                button.Image = My.Forms.frm_버턴모음.picGroup16.Image

        End Select

    End Sub

    ''' <summary>
    ''' Follows the same rule as ApplyNormalButtonImage. A name equal to SelectedButtonName matches
    ''' the empty first Case and keeps its image; sixteen other names each get a fixed digit image.
    ''' </summary>
    Public Sub ApplyDigitButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case SessionState.SelectedButtonName

            Case "btn_x3y3s0"
                button.Image = My.Forms.frm_버턴모음.picDigit01.Image

            Case "btn_x3y2s0"
                button.Image = My.Forms.frm_버턴모음.picDigit02.Image

            Case "btn_x3y1s0"
                button.Image = My.Forms.frm_버턴모음.picDigit03.Image

            Case "btn_x3y3s1"
                button.Image = My.Forms.frm_버턴모음.picDigit04.Image

            Case "btn_x4y3s0"
                button.Image = My.Forms.frm_버턴모음.picDigit05.Image

            Case "btn_x4y3s1"
                button.Image = My.Forms.frm_버턴모음.picDigit06.Image

            Case "btn_x0y4s0"
                button.Image = My.Forms.frm_버턴모음.picDigit07.Image

            Case "btn_x0y4s1"
                button.Image = My.Forms.frm_버턴모음.picDigit08.Image

            Case "btn_x1y4s0"
                button.Image = My.Forms.frm_버턴모음.picDigit09.Image

            Case "btn_x1y4s1"
                button.Image = My.Forms.frm_버턴모음.picDigit10.Image

            Case "btn_x2y4s0"
                button.Image = My.Forms.frm_버턴모음.picDigit11.Image

            Case "btn_x2y4s1"
                button.Image = My.Forms.frm_버턴모음.picDigit12.Image

            Case "btn_x3y4s0"
                button.Image = My.Forms.frm_버턴모음.picDigit13.Image

            Case "btn_x3y4s1"
                button.Image = My.Forms.frm_버턴모음.picDigit14.Image

            Case "btn_x4y4s0"
                button.Image = My.Forms.frm_버턴모음.picDigit15.Image

            Case "btn_x4y4s1"
                button.Image = My.Forms.frm_버턴모음.picDigit16.Image

        End Select

    End Sub

    ''' <summary>
    ''' Sets a fixed image for each name. For five names it also stores the button as
    ''' SessionState.SelectedButtonName: btn_x0y3s0, btn_x0y3s1, btn_x0y2s0, btn_x0y1s1 and
    ''' btn_x0y_12s0. The stored name changes what the other Apply methods do on their next call.
    ''' Example: after a call for btn_x0y_12s0, ApplyGroupButtonImage shows picGroupSelected05 for
    ''' that button, and ApplyNormalButtonImage leaves it alone.
    ''' </summary>
    Public Sub ApplyMenuButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        If buttonName = "btn_x0y0s0" Or buttonName = "btn_x0y_11s0" Or buttonName = "btn_x0y_12s0" Or buttonName = "btn_x0y_13s0" Or buttonName = "btn_x0y_14s0" Then
        Else
        End If

        ' Only one selected name is kept, so each assignment below replaces whatever button was
        ' selected before, including one selected by HandleButtonClick.
        Select Case buttonName

            Case "btn_x0y3s0"

                button.Image = My.Forms.frm_버턴모음.picGroupSelected01.Image

                SessionState.SelectedButtonName = buttonName

            Case "btn_x0y3s1"

                button.Image = My.Forms.frm_버턴모음.picGroupSelected02.Image

                SessionState.SelectedButtonName = buttonName

            Case "btn_x0y2s0"

                button.Image = My.Forms.frm_버턴모음.picGroupSelected03.Image

                SessionState.SelectedButtonName = buttonName

            Case "btn_x0y2s1"

                button.Image = My.Forms.frm_버턴모음.picNormal04.Image

            Case "btn_x0y1s0"

                button.Image = My.Forms.frm_버턴모음.picNormal05.Image

            Case "btn_x0y1s1"

                SessionState.SelectedButtonName = "btn_x0y1s1"

                button.Image = My.Forms.frm_버턴모음.picGroup06.Image

            Case "btn_x0y0s0"

                button.Image = My.Forms.frm_버턴모음.picGroup07.Image

            Case "btn_x0y0s1"

                button.Image = My.Forms.frm_버턴모음.picGroup08.Image

            Case "btn_x0y_11s0"

                button.Image = My.Forms.frm_버턴모음.picGroup09.Image

            Case "btn_x0y_11s1"

                button.Image = My.Forms.frm_버턴모음.picGroup10.Image

            Case "btn_x0y_12s0"

                SessionState.SelectedButtonName = "btn_x0y_12s0"

                button.Image = My.Forms.frm_버턴모음.picGroup11.Image

            Case "btn_x0y_12s1"

                button.Image = My.Forms.frm_버턴모음.picGroup12.Image

            Case "btn_x0y_13s0"

                button.Image = My.Forms.frm_버턴모음.picGroup13.Image

            Case "btn_x0y_13s1"

                button.Image = My.Forms.frm_버턴모음.picGroup14.Image

            Case "btn_x0y_14s0"

                button.Image = My.Forms.frm_버턴모음.picGroup15.Image

            Case "btn_x0y_14s1"

                button.Image = My.Forms.frm_버턴모음.picGroup16.Image

        End Select

    End Sub

    ''' <summary>
    ''' Each name gets a fixed picStatus image, and several names share one image through multi-name
    ''' Case lines. Five names choose an on or off image from SessionState: btn_x0y4, btn_x0y_26,
    ''' btn_x0y_35, btn_x0y_42 and btn_x4y_11. A name that matches no Case keeps its current image.
    ''' </summary>
    Public Sub ApplyStatusButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_1y4"

                button.Image = My.Forms.frm_버턴모음.picStatus01.Image

            Case "btn_x0y4"

                ' Only a count above zero shows the on image. A count of zero or below shows the
                ' off image.
                If SessionState.PendingCount > 0 Then button.Image = My.Forms.frm_버턴모음.picStatusOn02.Image Else button.Image = My.Forms.frm_버턴모음.picStatusOff02.Image

            Case "btn_x0y_25"

                button.Image = My.Forms.frm_버턴모음.picStatus03.Image

            Case "btn_x0y_26"

                If SessionState.ActiveCount > 0 Then button.Image = My.Forms.frm_버턴모음.picStatusOn04.Image Else button.Image = My.Forms.frm_버턴모음.picStatusOff04.Image

            Case "btn_x0y_31"

                button.Image = My.Forms.frm_버턴모음.picStatus05.Image

            Case "btn_x0y_32"

                button.Image = My.Forms.frm_버턴모음.picStatus06.Image

            Case "btn_x0y_13"

                button.Image = My.Forms.frm_버턴모음.picStatus07.Image

            Case "btn_x0y_14"

                button.Image = My.Forms.frm_버턴모음.picStatus08.Image

            Case "btn_x0y_24"

                button.Image = My.Forms.frm_버턴모음.picStatus09.Image

            Case "btn_x0y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus10.Image

            Case "btn_x0y_23"

                button.Image = My.Forms.frm_버턴모음.picStatus11.Image

            Case "btn_x0y_22"

                button.Image = My.Forms.frm_버턴모음.picStatus12.Image

            Case "btn_x0y_21"

                button.Image = My.Forms.frm_버턴모음.picStatus13.Image

            Case "btn_x0y_12"

                button.Image = My.Forms.frm_버턴모음.picStatus14.Image

            Case "btn_x0y_11"

                button.Image = My.Forms.frm_버턴모음.picStatus15.Image

            Case "btn_x0y_34"

                button.Image = My.Forms.frm_버턴모음.picStatus16.Image

            Case "btn_x0y_33"

                button.Image = My.Forms.frm_버턴모음.picStatus17.Image

            Case "btn_x0y_36"

                button.Image = My.Forms.frm_버턴모음.picStatus18.Image

            Case "btn_x0y_35"

                ' Weight acts as two flags packed into 0 to 3. Values 1 and 3 light this button,
                ' and values 2 and 3 light btn_x0y_42. Example: Weight 3 lights both, Weight 0
                ' lights neither, and a value outside 0 to 3 falls to Case Else and shows off.
                Select Case SessionState.Weight
                    Case 1, 3
                        button.Image = My.Forms.frm_버턴모음.picStatusOn19.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picStatusOff19.Image

                End Select

            Case "btn_x0y_42"

                Select Case SessionState.Weight
                    Case 2, 3
                        button.Image = My.Forms.frm_버턴모음.picStatusOn20.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picStatusOff20.Image

                End Select

            Case "btn_x0y_41"

                button.Image = My.Forms.frm_버턴모음.picStatus21.Image

            Case "btn_x1y_13", "btn_x1y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus22.Image

            Case "btn_x2y_13", "btn_x2y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus23.Image

            Case "btn_x3y_13", "btn_x3y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus24.Image

            Case "btn_x4y_13", "btn_x4y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus25.Image

            Case "btn_x4y_24", "btn_x4y_34"

                button.Image = My.Forms.frm_버턴모음.picStatus26.Image

            Case "btn_x4y_11"

                ' Only a SortOrder of exactly 1 shows the on image. Zero, 2 or any other value
                ' shows the off image.
                If SessionState.SortOrder = 1 Then button.Image = My.Forms.frm_버턴모음.picStatusOn27.Image Else button.Image = My.Forms.frm_버턴모음.picStatusOff27.Image

            Case "btn_1y"

                Exit Sub

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same Pending, Active and Weight rules as ApplyStatusButtonImage, but here the
    ''' Weight flags drive btn_x0y_34 and btn_x0y_33. ZeroMode, DoseLevel and SortOrder drive
    ''' further on/off pairs. Each dose button lights only when DoseLevel matches its own value.
    ''' </summary>
    Public Sub ApplyModeButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_1y4"

                button.Image = My.Forms.frm_버턴모음.picMode01.Image

            Case "btn_x0y4"

                If SessionState.PendingCount > 0 Then button.Image = My.Forms.frm_버턴모음.picModeOn02.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff02.Image

            Case "btn_x0y_25"

                button.Image = My.Forms.frm_버턴모음.picMode03.Image

            Case "btn_x0y_26"

                If SessionState.ActiveCount > 0 Then button.Image = My.Forms.frm_버턴모음.picModeOn04.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff04.Image

            Case "btn_x0y_31"

                ' ZeroMode must be exactly 1 to show on. HandleButtonClick flips it between 1 and
                ' 0.
                If SessionState.ZeroMode = 1 Then button.Image = My.Forms.frm_버턴모음.picModeOn05.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff05.Image

            Case "btn_x0y_32"

                button.Image = My.Forms.frm_버턴모음.picMode06.Image

            Case "btn_x0y_13"

                ' The dose buttons test distinct values (1, 5, 10, 15, 20, 30, 40, and above 90),
                ' so at most one of them is lit at a time. A DoseLevel of 0 lights none of them.
                If SessionState.DoseLevel = 1 Then button.Image = My.Forms.frm_버턴모음.picModeOn07.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff07.Image

            Case "btn_x0y_14"

                If SessionState.DoseLevel = 5 Then button.Image = My.Forms.frm_버턴모음.picModeOn08.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff08.Image

            Case "btn_x0y_24"

                If SessionState.DoseLevel = 10 Then button.Image = My.Forms.frm_버턴모음.picModeOn09.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff09.Image

            Case "btn_x0y_15"

                If SessionState.DoseLevel = 15 Then button.Image = My.Forms.frm_버턴모음.picModeOn10.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff10.Image

            Case "btn_x0y_23"

                If SessionState.DoseLevel = 20 Then button.Image = My.Forms.frm_버턴모음.picModeOn11.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff11.Image

            Case "btn_x0y_22"

                If SessionState.DoseLevel = 30 Then button.Image = My.Forms.frm_버턴모음.picModeOn12.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff12.Image

            Case "btn_x0y_21"

                If SessionState.DoseLevel = 40 Then button.Image = My.Forms.frm_버턴모음.picModeOn13.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff13.Image

            Case "btn_x0y_12"

                ' This is a range test rather than equality. A level of 100, which
                ' HandleButtonClick sets for btn_x0y_33, lights it; a level of 90 does not.
                If SessionState.DoseLevel > 90 Then button.Image = My.Forms.frm_버턴모음.picModeOn14.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff14.Image

            Case "btn_x0y_11"

                button.Image = My.Forms.frm_버턴모음.picMode15.Image

            Case "btn_x0y_34"

                Select Case SessionState.Weight
                    Case 1, 3
                        button.Image = My.Forms.frm_버턴모음.picModeOn16.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picModeOff16.Image

                End Select

            Case "btn_x0y_33"

                Select Case SessionState.Weight
                    Case 2, 3
                        button.Image = My.Forms.frm_버턴모음.picModeOn17.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picModeOff17.Image

                End Select

            Case "btn_x0y_36"

                button.Image = My.Forms.frm_버턴모음.picMode18.Image

            Case "btn_x0y_35"

                button.Image = My.Forms.frm_버턴모음.picMode19.Image

            Case "btn_x0y_42"

                button.Image = My.Forms.frm_버턴모음.picMode20.Image

            Case "btn_x0y_41"

                button.Image = My.Forms.frm_버턴모음.picMode21.Image

            Case "btn_x1y_12", "btn_x1y_21"

                button.Image = My.Forms.frm_버턴모음.picMode22.Image

            Case "btn_x2y_12", "btn_x2y_21"

                button.Image = My.Forms.frm_버턴모음.picMode23.Image

            Case "btn_x3y_11"

                If SessionState.SortOrder = 1 Then button.Image = My.Forms.frm_버턴모음.picModeOn24.Image Else button.Image = My.Forms.frm_버턴모음.picModeOff24.Image

            Case "btn_1y"

                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Follows the same on/off rules for PendingCount, ActiveCount, Weight and SortOrder as the
    ''' other sets, using picOption images. Every other listed name gets a fixed image, and unlisted
    ''' names are left as they are.
    ''' </summary>
    Public Sub ApplyOptionButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_1y4"

                button.Image = My.Forms.frm_버턴모음.picOption01.Image

            Case "btn_x0y4"

                If SessionState.PendingCount > 0 Then button.Image = My.Forms.frm_버턴모음.picOptionOn02.Image Else button.Image = My.Forms.frm_버턴모음.picOptionOff02.Image

            Case "btn_x0y_25"

                button.Image = My.Forms.frm_버턴모음.picOption03.Image

            Case "btn_x0y_26"

                If SessionState.ActiveCount > 0 Then button.Image = My.Forms.frm_버턴모음.picStatusOn04.Image Else button.Image = My.Forms.frm_버턴모음.picOptionOff04.Image

            Case "btn_x0y_31"

                button.Image = My.Forms.frm_버턴모음.picOption05.Image

            Case "btn_x0y_32"

                button.Image = My.Forms.frm_버턴모음.picOption06.Image

            Case "btn_x0y_13"

                button.Image = My.Forms.frm_버턴모음.picOption07.Image

            Case "btn_x0y_14"

                button.Image = My.Forms.frm_버턴모음.picOption08.Image

            Case "btn_x0y_24"

                button.Image = My.Forms.frm_버턴모음.picOption09.Image

            Case "btn_x0y_15"

                button.Image = My.Forms.frm_버턴모음.picOption10.Image

            Case "btn_x0y_23"

                button.Image = My.Forms.frm_버턴모음.picOption11.Image

            Case "btn_x0y_22"

                button.Image = My.Forms.frm_버턴모음.picOption12.Image

            Case "btn_x0y_21"

                button.Image = My.Forms.frm_버턴모음.picOption13.Image

            Case "btn_x0y_12"

                button.Image = My.Forms.frm_버턴모음.picOption14.Image

            Case "btn_x0y_11"

                button.Image = My.Forms.frm_버턴모음.picOption15.Image

            Case "btn_x0y_34"

                button.Image = My.Forms.frm_버턴모음.picOption16.Image

            Case "btn_x0y_33"

                button.Image = My.Forms.frm_버턴모음.picOption17.Image

            Case "btn_x0y_36"

                button.Image = My.Forms.frm_버턴모음.picOption18.Image

            Case "btn_x0y_35"

                Select Case SessionState.Weight
                    Case 1, 3
                        button.Image = My.Forms.frm_버턴모음.picOptionOn19.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picOptionOff19.Image
                End Select

            Case "btn_x0y_42"

                Select Case SessionState.Weight
                    Case 2, 3
                        button.Image = My.Forms.frm_버턴모음.picOptionOn20.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picOptionOff20.Image

                End Select

            Case "btn_x0y_41"

                button.Image = My.Forms.frm_버턴모음.picOption21.Image

            Case "btn_x1y_13", "btn_x1y_15"

                button.Image = My.Forms.frm_버턴모음.picOption22.Image

            Case "btn_x2y_13", "btn_x2y_15"

                button.Image = My.Forms.frm_버턴모음.picOption23.Image

            Case "btn_x3y_13", "btn_x3y_15"

                button.Image = My.Forms.frm_버턴모음.picOption24.Image

            Case "btn_x4y_13", "btn_x4y_15"

                button.Image = My.Forms.frm_버턴모음.picOption25.Image

            Case "btn_x4y_11"

                If SessionState.SortOrder = 1 Then button.Image = My.Forms.frm_버턴모음.picOptionOn26.Image Else button.Image = My.Forms.frm_버턴모음.picOptionOff26.Image

        End Select

    End Sub

    ''' <summary>
    ''' Handles a click on one button. It shows the button's picStatus image and, depending on the
    ''' name, toggles ZeroMode, resets state, changes DoseLevel after a Yes/No prompt and saves it,
    ''' or flips one Weight flag and saves it. The count parameter is not read or changed here.
    ''' </summary>
    Public Sub HandleButtonClick(ByVal button As System.Windows.Forms.PictureBox, ByRef count As Integer, ByVal startValue As Int64, ByVal endValue As Int64)

        Dim buttonName As String = button.Name

        ' The name is stored before anything else, so every later Apply call treats this button as
        ' selected. This holds even when the user answers No to a prompt below.
        SessionState.SelectedButtonName = buttonName

        Select Case buttonName

            Case "btn_1y4"

                button.Image = My.Forms.frm_버턴모음.picStatus01.Image

            Case "btn_x0y4"

                If SessionState.PendingCount > 0 Then button.Image = My.Forms.frm_버턴모음.picStatusOn02.Image Else button.Image = My.Forms.frm_버턴모음.picStatusOff02.Image

            Case "btn_x0y_25"

                button.Image = My.Forms.frm_버턴모음.picStatus03.Image

                ' The flag is set before SettingsLoader.ResetState runs, so anything that reads
                ' ResetRequested during that call already sees True.
                SessionState.ResetRequested = True

                SettingsLoader.ResetState()

            Case "btn_x0y_26"

                If SessionState.ActiveCount > 0 Then button.Image = My.Forms.frm_버턴모음.picStatusOn04.Image Else button.Image = My.Forms.frm_버턴모음.picStatusOff04.Image

            Case "btn_x0y_31"

                button.Image = My.Forms.frm_버턴모음.picStatus05.Image

                ' Any value other than 1 becomes 1, and 1 becomes 0. So after one click, ZeroMode
                ' is always 0 or 1.
                If SessionState.ZeroMode = 1 Then SessionState.ZeroMode = 0 Else SessionState.ZeroMode = 1

                ' Runs after the toggle, so the new ZeroMode is already in SessionState when
                ' StartSessionSafely writes the settings files.
                StartSessionSafely()

            Case "btn_x0y_32"

                button.Image = My.Forms.frm_버턴모음.picStatus06.Image

            Case "btn_x0y_13"

                button.Image = My.Forms.frm_버턴모음.picStatus07.Image

            Case "btn_x0y_14"

                button.Image = My.Forms.frm_버턴모음.picStatus08.Image

            Case "btn_x0y_24"

                button.Image = My.Forms.frm_버턴모음.picStatus09.Image

            Case "btn_x0y_15"

                button.Image = My.Forms.frm_버턴모음.picStatus10.Image

                ' Each dose button works the same way. If DoseLevel already equals this button's
                ' level, a Yes answer clears it to 0; otherwise a Yes answer sets this button's
                ' level. Example: at DoseLevel 5, clicking here and answering Yes sets 1, and a
                ' second click with Yes sets 0. Answering No changes nothing, but the image set
                ' above has already been applied.
                If SessionState.DoseLevel = 1 Then
                    If MsgBox("1번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' DoseLevel is assigned before InsertDailyRecord because the update and
                        ' insert paths read SessionState.DoseLevel into val2. That way the stored
                        ' row carries the newly chosen level.
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 1 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_23"

                button.Image = My.Forms.frm_버턴모음.picStatus11.Image

                If SessionState.DoseLevel = 5 Then
                    If MsgBox("3번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 5 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_22"

                button.Image = My.Forms.frm_버턴모음.picStatus12.Image

                If SessionState.DoseLevel = 10 Then
                    If MsgBox("4번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 10 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_21"

                button.Image = My.Forms.frm_버턴모음.picStatus13.Image

                If SessionState.DoseLevel = 15 Then
                    If MsgBox("5번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 15 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_12"

                button.Image = My.Forms.frm_버턴모음.picStatus14.Image

                If SessionState.DoseLevel = 20 Then
                    If MsgBox("6번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 20 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_11"

                button.Image = My.Forms.frm_버턴모음.picStatus15.Image

                If SessionState.DoseLevel = 30 Then
                    If MsgBox("7번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 30 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_34"

                button.Image = My.Forms.frm_버턴모음.picStatus16.Image

                If SessionState.DoseLevel = 40 Then
                    If MsgBox("7번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 40 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_33"

                button.Image = My.Forms.frm_버턴모음.picStatus17.Image

                ' The level 100 stored here is what ApplyModeButtonImage lights through its
                ' above-90 test on btn_x0y_12.
                If SessionState.DoseLevel = 100 Then
                    If MsgBox("8번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 0 : ClearSelectionState() : InsertDailyRecord()
                    End If
                Else
                    If MsgBox("2번 약물을 선택하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        SessionState.DoseLevel = 100 : ClearSelectionState() : InsertDailyRecord()
                    End If
                End If

            Case "btn_x0y_36"

                ' The image is chosen from Weight before RecordStepChange flips the flag, so it
                ' reflects the value from before this click. Example: at Weight 0 this shows
                ' picStatusOff19, and Weight then becomes 1.
                Select Case SessionState.Weight
                    Case 1, 3
                        button.Image = My.Forms.frm_버턴모음.picStatusOn19.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picStatusOff19.Image

                End Select

                ' Step kind 1 flips the flag held by values 1 and 3. Step kind 2, used below,
                ' flips the flag held by values 2 and 3. startValue and endValue are passed along
                ' unchanged.
                RecordStepChange(1, startValue, endValue)

            Case "btn_x0y_35"

                Select Case SessionState.Weight
                    Case 2, 3
                        button.Image = My.Forms.frm_버턴모음.picStatusOn20.Image

                    Case Else
                        button.Image = My.Forms.frm_버턴모음.picStatusOff20.Image

                End Select

                RecordStepChange(2, startValue, endValue)

        End Select

    End Sub

    Public Sub ResetButtonState()

    End Sub

    ''' <summary>
    ''' Flips one of the two flags packed into Weight, then saves Weight and Title. Kind 1 swaps 0
    ''' and 1, or 2 and 3. Kind 2 swaps 0 and 2, or 1 and 3. Example: Weight 1 with kind 2 becomes
    ''' 3. A Weight outside 0 to 3, or any other kind, leaves the value unchanged, but the UPDATE
    ''' below still runs. startValue and endValue are not read.
    ''' </summary>
    Public Sub RecordStepChange(ByVal stepKind As Integer, ByVal startValue As Int64, ByVal endValue As Int64)

        Select Case stepKind

            Case 1

                Select Case SessionState.Weight

                    Case 0
                        SessionState.Weight = 1

                    Case 1
                        SessionState.Weight = 0

                    Case 2
                        SessionState.Weight = 3

                    Case 3
                        SessionState.Weight = 2

                End Select

            Case 2

                Select Case SessionState.Weight

                    Case 0
                        SessionState.Weight = 2

                    Case 1
                        SessionState.Weight = 3

                    Case 2
                        SessionState.Weight = 0

                    Case 3
                        SessionState.Weight = 1

                End Select

        End Select

        SessionState.queryText = ""

        ' The statement has no WHERE clause, so every row of tb_control_condition gets this Weight
        ' and Title. Weight is written inside quotes as text, and Title goes through EscapeSql
        ' first.
        SessionState.queryText = "UPDATE tb_control_condition SET vs_Direct = '" & SessionState.Weight & "',vs_serialPort = '" & EscapeSql(SessionState.Title) & "'"

        ' A return of -1 from ExecuteSQL only shows a message box. Execution carries on to
        ' ResetButtonState either way, and the new Weight stays in SessionState even if the write
        ' failed.
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("DB Error", MsgBoxStyle.Critical)

        ResetButtonState()

    End Sub

    Public Sub ClearSelectionState()

    End Sub

    ''' <summary>
    ''' Saves the current DoseLevel and CycleValue in the MappingKey 1100 row, either updating that
    ''' row or inserting it. It then passes a server time to SettingsLoader.QueueNoticeAlt.
    ''' </summary>
    Public Sub InsertDailyRecord()

        ' The lookup reads the table whose name is tb_command_list with AgencyId appended. A result
        ' above "0" takes the update path; anything else inserts a new row.
        If SqlConnections.DbConnection1.GetOneValue("select tb_command_list.intCommandKey from tb_command_list" & SessionState.AgencyId & " where MappingKey = '1100'") > "0" Then UpdateDailyRecord() Else InsertDailySummary()
        ' This time comes from a second GetSqlDateTime2 call, separate from the one the update or
        ' insert made. It can therefore be later than the req_date_time just stored.
        Dim requestTime As String = ""
        requestTime = SqlConnections.DbConnection1.GetSqlDateTime2()
        SettingsLoader.QueueNoticeAlt(requestTime)
    End Sub

    ''' <summary>
    ''' Overwrites val2, val1 and req_date_time in the table named tb_command_list plus AgencyId.
    ''' The time comes from GetSqlDateTime2 on the same connection.
    ''' </summary>
    Public Sub UpdateDailyRecord()

        Dim requestTime As String = SqlConnections.DbConnection1.GetSqlDateTime2()

        SessionState.queryText = ""
        Dim query As String = "UPDATE `tb_command_list" & SessionState.AgencyId & "`"
        ' DoseLevel is written unquoted, as a number. CycleValue is quoted and passed through
        ' EscapeSql. The time string goes in as returned, without escaping.
        query = query & " set val2 = " & SessionState.DoseLevel
        query = query & ",val1 = '" & EscapeSql(SessionState.CycleValue) & "'"
        query = query & ",req_date_time = '" & requestTime & "'"
        ' Only rows with MappingKey 1100 in the table named by AgencyId are changed. If none match,
        ' the UPDATE changes no rows.
        SessionState.queryText = query & " Where MappingKey = '1100'"

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("DB Error", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Inserts a new MappingKey 1100 row into the table named by AgencyId, with the server time as
    ''' req_date_time.
    ''' </summary>
    Public Sub InsertDailySummary()

        ' This time is fetched once and written as req_date_time, in the same form that
        ' UpdateDailyRecord uses.
        Dim requestTime As String = SqlConnections.DbConnection1.GetSqlDateTime2()

        Dim prefix As String = ""

        ' Backticks quote the table name for MySQL, since AgencyId is appended to it.
        Dim query As String = "insert into `tb_command_list" & SessionState.AgencyId & "` "
        query += " (MappingKey,Val2,val1,req_date_time) "
        query += " values "
        ' The key '1100' is the same MappingKey that InsertDailyRecord looks up and
        ' UpdateDailyRecord filters on, so those methods act on the row created here.
        query = query & " ( '1100'," & SessionState.DoseLevel & ", "
        query = query & "'" & EscapeSql(SessionState.CycleValue) & "','"
        query = query & requestTime & "')"

        SessionState.queryText = prefix & query

        ' A return of -1 shows a message box only. Nothing is retried, and the caller is not told.
        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then MsgBox("DB Error", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Returns without doing anything while SessionState.IsBusy is True. Otherwise it asks
    ''' SettingsLoader to write the settings files. Any exception from that call is caught here and
    ''' shown as a critical message box, not passed to the caller.
    ''' </summary>
    Public Sub StartSessionSafely()

        Try

            If SessionState.IsBusy = True Then Exit Sub

            SettingsLoader.WriteSettingsFiles()

        Catch ex As Exception

            MsgBox("Rfd 처리 중 오류가 발생하였습니다.", MsgBoxStyle.Critical)

        End Try

    End Sub

    Public Sub ResetDisplayState()

    End Sub

    Public Sub InitializeLabel(ByVal label As System.Windows.Forms.Label)
    End Sub

    Public Sub ApplyLabelStyle(ByVal label As System.Windows.Forms.Label)

        Select Case label.Name

            Case "lbl_lquid_N", "lbl_Lquid_P", "lbl_flowmeter", "lbl_sal_Flow"

                Exit Sub

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Adds one to a counter row in tb_command_list, with no AgencyId suffix. The first call for a
    ''' MappingKey inserts val2 as 1. Each later call hits the duplicate-key branch, adds one to
    ''' val2, stamps CURRENT_TIMESTAMP() and stores Title in val1. Example: three calls for key 7
    ''' leave val2 at 3. The duplicate branch fires only if MappingKey is unique or primary in that
    ''' table.
    ''' </summary>
    Public Sub InsertScoreRecord(ByVal mappingKey As Integer)

        SessionState.queryText = ""

        ' The integer key is concatenated inside quotes, so MySQL receives it as a string literal
        ' and converts it to the column type.
        SessionState.queryText = "insert into `tb_command_list` " + " (MappingKey,Val2) " + " values('" & mappingKey & "' , '1')"

        SessionState.queryText = SessionState.queryText & " ON DUPLICATE KEY UPDATE " & "req_date_time=CURRENT_TIMESTAMP(), val2=val2+1, val1 = '" & EscapeSql(SessionState.Title) & "'"

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("DB Error", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Upserts a row in tb_command_list. A new key is inserted with val2 set to 0. On a duplicate
    ''' key, MySQL applies the assignments from left to right, so val2 takes the old val1 before
    ''' val1 is replaced. Example: with val1 'A' and Title 'B', the row ends with val2 'A' and val1
    ''' 'B'.
    ''' </summary>
    Public Sub InsertRankRecord(ByVal mappingKey As Integer)
        SessionState.queryText = ""
        SessionState.queryText = "insert into `tb_command_list` " + " (MappingKey,Val2) " + " values('" & mappingKey & "' , 0)"

        SessionState.queryText = SessionState.queryText & " ON DUPLICATE KEY UPDATE " & "req_date_time=CURRENT_TIMESTAMP(), val2=val1, val1 = '" & EscapeSql(SessionState.Title) & "'"

        If SqlConnections.DbConnection1.ExecuteSQL(SessionState.queryText) = -1 Then
            MsgBox("DB Error", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Two names map to two corner images. Any other name falls to the empty Case Else and keeps
    ''' its image.
    ''' </summary>
    Public Sub ApplyCornerButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_x2y2s0"

                button.Image = My.Forms.frm_버턴모음.picCorner01.Image

            Case "btn_x2y2s1"

                button.Image = My.Forms.frm_버턴모음.picCorner02.Image

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Reuses picGroup15 and picGroup16, the same images ApplyHomeButtonImage uses and
    ''' ApplyGroupButtonImage gives btn_x0y_21s0 and btn_x0y_21s1.
    ''' </summary>
    Public Sub ApplyCloseButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_x2y1s0"

                button.Image = My.Forms.frm_버턴모음.picGroup15.Image

            Case "btn_x2y1s1"

                button.Image = My.Forms.frm_버턴모음.picGroup16.Image

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Reuses picDigit15 and picDigit16, the images ApplyDigitButtonImage gives btn_x4y4s0 and
    ''' btn_x4y4s1.
    ''' </summary>
    Public Sub ApplyExitButtonImage(ByVal button As System.Windows.Forms.PictureBox)

        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_x2y8s0"

                button.Image = My.Forms.frm_버턴모음.picDigit15.Image

            Case "btn_x2y8s1"

                button.Image = My.Forms.frm_버턴모음.picDigit16.Image

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Two names map to picGroup15 and picGroup16. Any other name is left unchanged.
    ''' </summary>
    Public Sub ApplyHomeButtonImage(ByVal button As System.Windows.Forms.PictureBox)
        Dim buttonName As String = button.Name

        Select Case buttonName

            Case "btn_x2y10s0"

                button.Image = My.Forms.frm_버턴모음.picGroup15.Image

            Case "btn_x2y10s1"

                button.Image = My.Forms.frm_버턴모음.picGroup16.Image

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Makes text usable inside a single-quoted MySQL literal by doubling each backslash and each
    ''' single quote. Example: O'Neil\a becomes O''Neil\\a. Nothing or an empty string is returned
    ''' as is, and VB's &amp; operator then adds it to the query as an empty string.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

End Module
End Namespace
