''' <summary>
''' Acts as a navigation hub: each clickable label opens another form of the program, gives it this
''' form's position and size, and hides this form, so the user seems to switch pages inside one
''' window. The header labels are rebuilt from shared global wedding details every time the form is
''' activated, which keeps them current when the user comes back from another form. Hovering over
''' any clickable label turns it dark orchid and leaving turns it black again, as a link-style cue.
''' Closing this window ends the whole program, and the Load handler sets the colour scheme once for
''' each form instance.
''' </summary>
Public Class frmToDoList
    Public mMode As String

    ''' <summary>
    ''' Activated fires each time the form gains focus, including after it has been hidden and shown
    ''' again, so the header is rebuilt from the globals on every return rather than once at load.
    ''' With gsBride A and gsGroom B the first label reads Wedding of A and B; the names are
    ''' inserted as they stand, so an empty name leaves a gap, as in Wedding of  and B.
    ''' </summary>
    Private Sub frmToDoList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' An empty date string blanks the date label, so no countdown is shown without a date.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' glDaysLeft is joined with & as it stands, with no check on its value. With a date
            ' text X and glDaysLeft of 40 the label reads on X (40 days to go), and a negative
            ' count appears as it is.
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole program, not just this window, so closing the to-do list also ends every
    ''' other form, including those that were only hidden by the navigation handlers below. This is
    ''' also why those handlers hide this form instead of closing it, since closing it would end the
    ''' program.
    ''' </summary>
    Private Sub frmToDoList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    ''' <summary>
    ''' Shows the main menu, moves it onto this form's bounds and then hides this form. Every label
    ''' Click handler below follows the same steps, each with its own target form.
    ''' </summary>
    Private Sub btnMainMenu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu3.Click
        'Open the main menu

        frmMainMenu.Show()
        ' The bounds are copied after Show, so the target takes whatever size and place the user
        ' gave this window rather than its own designer size. Top, Left, Width and Height are all
        ' copied, so the page change looks like one window changing content.
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        ' Hiding with Visible = False rather than Close keeps this instance alive and never raises
        ' FormClosing, whose End would stop the program. The form keeps its state and is refreshed
        ' by Activated when it is shown again.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Help opens only while pnlToDo is visible. If the panel is hidden, the click still sets the
    ''' namespace but shows nothing.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The namespace is read again from gsHelpFile on every click, so a path that was changed
        ' elsewhere in the program is used the next time help opens.
        HelpProvider1.HelpNamespace = gsHelpFile

        If pnlToDo.Visible Then
            ' HelpNavigator.Topic opens the named page inside the help file given as the
            ' namespace, so this relative path must match a page stored in that file.
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\list.htm")
        End If
    End Sub

    ''' <summary>
    ''' Each label click opens the form for one planning area. The label and form names do not
    ''' always match, for example lblWedBrek opens frmBreakfast and lblSuits opens frmMaleWear, so
    ''' check the handler body before renaming either side.
    ''' </summary>
    Private Sub lblVenue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVenue.Click
        ' The target is a default form instance shared by the whole program, so showing it again
        ' brings back the same instance with whatever state it kept.
        frmVenue.Show()
        frmVenue.Top = Me.Top
        frmVenue.Left = Me.Left
        frmVenue.Width = Me.Width
        frmVenue.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' MouseHover is raised only after the pointer rests on the label for a moment, not when it
    ''' enters, so the highlight appears after a short delay, while MouseLeave restores black at
    ''' once. Every clickable label below repeats this pair of handlers.
    ''' </summary>
    Private Sub lblVenue_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVenue.MouseHover
        lblVenue.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblVenue_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVenue.MouseLeave
        lblVenue.ForeColor = Color.Black
    End Sub

    Private Sub lblCeremony_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCeremony.Click
        frmCeremony.Show()
        frmCeremony.Top = Me.Top
        frmCeremony.Left = Me.Left
        frmCeremony.Width = Me.Width
        frmCeremony.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblCeremony_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCeremony.MouseHover
        lblCeremony.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblCeremony_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCeremony.MouseLeave
        lblCeremony.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The label name is abbreviated differently from its form, so when tracing this page search
    ''' for frmBreakfast, not lblWedBrek.
    ''' </summary>
    Private Sub lblWedBrek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedBrek.Click
        frmBreakfast.Show()
        frmBreakfast.Top = Me.Top
        frmBreakfast.Left = Me.Left
        frmBreakfast.Width = Me.Width
        frmBreakfast.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblWedBrek_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedBrek.MouseHover
        lblWedBrek.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblWedBrek_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedBrek.MouseLeave
        lblWedBrek.ForeColor = Color.Black
    End Sub

    Private Sub lblRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRec.Click
        frmReception.Show()
        frmReception.Top = Me.Top
        frmReception.Left = Me.Left
        frmReception.Width = Me.Width
        frmReception.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblRec_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRec.MouseHover
        lblRec.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblRec_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRec.MouseLeave
        lblRec.ForeColor = Color.Black
    End Sub

    Private Sub lblCater_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCater.Click
        frmCatering.Show()
        frmCatering.Top = Me.Top
        frmCatering.Left = Me.Left
        frmCatering.Width = Me.Width
        frmCatering.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblCater_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCater.MouseHover
        lblCater.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblCater_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCater.MouseLeave
        lblCater.ForeColor = Color.Black
    End Sub

    Private Sub lblHoney_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHoney.Click
        frmHoneymoon.Show()
        frmHoneymoon.Top = Me.Top
        frmHoneymoon.Left = Me.Left
        frmHoneymoon.Width = Me.Width
        frmHoneymoon.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblHoney_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHoney.MouseHover
        lblHoney.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblHoney_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHoney.MouseLeave
        lblHoney.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' lblNight leads to frmWeddingNightAccommodation, a form name much longer than its label's.
    ''' </summary>
    Private Sub lblNight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNight.Click
        frmWeddingNightAccommodation.Show()
        frmWeddingNightAccommodation.Top = Me.Top
        frmWeddingNightAccommodation.Left = Me.Left
        frmWeddingNightAccommodation.Width = Me.Width
        frmWeddingNightAccommodation.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblNight_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNight.MouseHover
        lblNight.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblNight_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNight.MouseLeave
        lblNight.ForeColor = Color.Black
    End Sub

    Private Sub lblMusic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMusic.Click
        frmWeddingMusic.Show()
        frmWeddingMusic.Top = Me.Top
        frmWeddingMusic.Left = Me.Left
        frmWeddingMusic.Width = Me.Width
        frmWeddingMusic.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblMusic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMusic.MouseHover
        lblMusic.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblMusic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMusic.MouseLeave
        lblMusic.ForeColor = Color.Black
    End Sub

    Private Sub lblTransport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTransport.Click
        frmTransport.Show()
        frmTransport.Top = Me.Top
        frmTransport.Left = Me.Left
        frmTransport.Width = Me.Width
        frmTransport.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblTransport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTransport.MouseHover
        lblTransport.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblTransport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTransport.MouseLeave
        lblTransport.ForeColor = Color.Black
    End Sub

    Private Sub lblPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPhoto.Click
        frmPhotographer.Show()
        frmPhotographer.Top = Me.Top
        frmPhotographer.Left = Me.Left
        frmPhotographer.Width = Me.Width
        frmPhotographer.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblPhoto_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPhoto.MouseHover
        lblPhoto.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblPhoto_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPhoto.MouseLeave
        lblPhoto.ForeColor = Color.Black
    End Sub

    Private Sub lblVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVideo.Click
        frmVideographer.Show()
        frmVideographer.Top = Me.Top
        frmVideographer.Left = Me.Left
        frmVideographer.Width = Me.Width
        frmVideographer.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblVideo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVideo.MouseHover
        lblVideo.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblVideo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVideo.MouseLeave
        lblVideo.ForeColor = Color.Black
    End Sub

    Private Sub lblFlowers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFlowers.Click
        frmFlowers.Show()
        frmFlowers.Top = Me.Top
        frmFlowers.Left = Me.Left
        frmFlowers.Width = Me.Width
        frmFlowers.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblFlowers_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFlowers.MouseHover
        lblFlowers.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblFlowers_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFlowers.MouseLeave
        lblFlowers.ForeColor = Color.Black
    End Sub

    Private Sub lblRings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRings.Click
        frmRings.Show()
        frmRings.Top = Me.Top
        frmRings.Left = Me.Left
        frmRings.Width = Me.Width
        frmRings.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblRings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRings.MouseHover
        lblRings.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblRings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRings.MouseLeave
        lblRings.ForeColor = Color.Black
    End Sub

    Private Sub lblCake_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCake.Click
        frmCake.Show()
        frmCake.Top = Me.Top
        frmCake.Left = Me.Left
        frmCake.Width = Me.Width
        frmCake.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblCake_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCake.MouseHover
        lblCake.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblCake_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCake.MouseLeave
        lblCake.ForeColor = Color.Black
    End Sub

    Private Sub lblStationery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStationery.Click
        frmStationery.Show()
        frmStationery.Top = Me.Top
        frmStationery.Left = Me.Left
        frmStationery.Width = Me.Width
        frmStationery.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblStationery_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStationery.MouseHover
        lblStationery.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblStationery_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStationery.MouseLeave
        lblStationery.ForeColor = Color.Black
    End Sub

    Private Sub lblDresses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDresses.Click
        frmDress.Show()
        frmDress.Top = Me.Top
        frmDress.Left = Me.Left
        frmDress.Width = Me.Width
        frmDress.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblDresses_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDresses.MouseHover
        lblDresses.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblDresses_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDresses.MouseLeave
        lblDresses.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' lblSuits leads to frmMaleWear. The pairing lives only in this handler, so a renamed form
    ''' must be updated here.
    ''' </summary>
    Private Sub lblSuits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSuits.Click
        frmMaleWear.Show()
        frmMaleWear.Top = Me.Top
        frmMaleWear.Left = Me.Left
        frmMaleWear.Width = Me.Width
        frmMaleWear.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblSuits_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSuits.MouseHover
        lblSuits.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblSuits_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSuits.MouseLeave
        lblSuits.ForeColor = Color.Black
    End Sub

    Private Sub lblHair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHair.Click
        frmHair.Show()
        frmHair.Top = Me.Top
        frmHair.Left = Me.Left
        frmHair.Width = Me.Width
        frmHair.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblHair_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHair.MouseHover
        lblHair.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblHair_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHair.MouseLeave
        lblHair.ForeColor = Color.Black
    End Sub

    Private Sub lblMakeup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMakeup.Click
        frmMakeup.Show()
        frmMakeup.Top = Me.Top
        frmMakeup.Left = Me.Left
        frmMakeup.Width = Me.Width
        frmMakeup.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblMakeup_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMakeup.MouseHover
        lblMakeup.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblMakeup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMakeup.MouseLeave
        lblMakeup.ForeColor = Color.Black
    End Sub

    Private Sub lblLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLicense.Click
        frmLicense.Show()
        frmLicense.Top = Me.Top
        frmLicense.Left = Me.Left
        frmLicense.Width = Me.Width
        frmLicense.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblLicense_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLicense.MouseHover
        lblLicense.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblLicense_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLicense.MouseLeave
        lblLicense.ForeColor = Color.Black
    End Sub

    Private Sub lblInsurance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInsurance.Click
        frmInsurance.Show()
        frmInsurance.Top = Me.Top
        frmInsurance.Left = Me.Left
        frmInsurance.Width = Me.Width
        frmInsurance.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblInsurance_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInsurance.MouseHover
        lblInsurance.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblInsurance_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInsurance.MouseLeave
        lblInsurance.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' lblGifts opens frmGiftList, while the next handler's lblGiftParty opens frmGiftParty. The
    ''' two similar label names lead to different forms.
    ''' </summary>
    Private Sub lblGifts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGifts.Click
        frmGiftList.Show()
        frmGiftList.Top = Me.Top
        frmGiftList.Left = Me.Left
        frmGiftList.Width = Me.Width
        frmGiftList.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblGifts_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGifts.MouseHover
        lblGifts.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblGifts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGifts.MouseLeave
        lblGifts.ForeColor = Color.Black
    End Sub

    Private Sub lblGiftParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGiftParty.Click
        frmGiftParty.Show()
        frmGiftParty.Top = Me.Top
        frmGiftParty.Left = Me.Left
        frmGiftParty.Width = Me.Width
        frmGiftParty.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblGiftParty_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGiftParty.MouseHover
        lblGiftParty.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblGiftParty_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGiftParty.MouseLeave
        lblGiftParty.ForeColor = Color.Black
    End Sub

    Private Sub lblStag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStag.Click
        frmStag.Show()
        frmStag.Top = Me.Top
        frmStag.Left = Me.Left
        frmStag.Width = Me.Width
        frmStag.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblStag_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStag.MouseHover
        lblStag.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblStag_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStag.MouseLeave
        lblStag.ForeColor = Color.Black
    End Sub

    Private Sub lblHen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHen.Click
        frmHen.Show()
        frmHen.Top = Me.Top
        frmHen.Left = Me.Left
        frmHen.Width = Me.Width
        frmHen.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblHen_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHen.MouseHover
        lblHen.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblHen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHen.MouseLeave
        lblHen.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' lblRehearsal opens frmDinner, so the label and form names share no word, and the handler is
    ''' found only by reading this body.
    ''' </summary>
    Private Sub lblRehearsal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRehearsal.Click
        frmDinner.Show()
        frmDinner.Top = Me.Top
        frmDinner.Left = Me.Left
        frmDinner.Width = Me.Width
        frmDinner.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblRehearsal_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRehearsal.MouseHover
        lblRehearsal.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblRehearsal_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRehearsal.MouseLeave
        lblRehearsal.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' lblMisc is the last link. A new planning page needs the same three handlers: a Click handler
    ''' that copies the bounds and hides this form, plus the MouseHover and MouseLeave colour pair.
    ''' </summary>
    Private Sub lblMisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMisc.Click
        frmMisc.Show()
        frmMisc.Top = Me.Top
        frmMisc.Left = Me.Left
        frmMisc.Width = Me.Width
        frmMisc.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblMisc_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMisc.MouseHover
        lblMisc.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblMisc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMisc.MouseLeave
        lblMisc.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Load runs once for each form instance, before it is first shown, so these colours are set
    ''' only once. Activated, by contrast, refreshes the header text every time the form is
    ''' activated.
    ''' </summary>
    Private Sub frmToDoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form, its labels and its panels all get one RGB background value, so labels sit on
        ' the form with no visible box around them. Buttons get a separate grey value.
        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim c As Control

        ' Me.Controls lists only the direct children of the form, so controls placed inside a
        ' panel such as pnlToDo are not visited. Those controls keep their own colours unless they
        ' take the panel's background by inheritance.
        For Each c In Me.Controls()
            ' Label, Panel and Button are separate control types, so at most one of the three
            ' tests matches each control and their order does not matter. Any other control type
            ' keeps its designer colour.
            If TypeOf c Is Label Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Panel Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Button Then
                ' Buttons that are direct children of the form get this grey instead of the form's
                ' background, so they stand out from the labels.
                c.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
    End Sub
End Class
