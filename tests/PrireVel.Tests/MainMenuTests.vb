Imports PrireVel.My

Public Class MainMenuTests
    <Fact>
    Public Sub SkipLeadsToWeddingDetailsThenNextShowsTheMenu()
        UI.Run(Sub()
                   ' This is the default form instance. Opened with no activation stored, it
                   ' starts on the activation panel.
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   Assert.True(menu.pnlActivation.Visible)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   ' Skips are counted in ActAtt, and the first skip stores 1.
                   Assert.Equal("1", UI.Query("SELECT ActAtt FROM SupActNotes").Rows(0)(0).ToString())
                   Assert.True(menu.pnlCongrats.Visible)
                   menu.txtBride.Text = "Anna"
                   menu.txtGroom.Text = "Ben"
                   ' The picker's date counts only when its check box is ticked. Today plus 9 days
                   ' gives 9 days to go.
                   menu.datWedding.Checked = True
                   menu.datWedding.Value = Today.AddDays(9)
                   UI.Click(menu.Button1)
                   Assert.Equal("Wedding of Anna and Ben", menu.lblBrideGroom.Text)
                   Assert.Equal("9", menu.lblDays.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ActivateWithAWrongKeySaysItIsIncorrect()
        UI.Run(Sub()
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   ' For a key that fails the check, the test expects the incorrect-key message
                   ' first, no activation row written, and the activation panel still shown.
                   menu.txtAct1.Text = "ABCDE"
                   UI.Answer("OK")
                   UI.Click(menu.btnActivate)
                   Assert.StartsWith("The entered Activation Key is incorrect", UI.Messages(0))
                   Assert.Equal(0, UI.Query("SELECT * FROM SupActNotes").Rows.Count)
                   Assert.True(menu.pnlActivation.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheFifthSkipExpiresAndADateLessWeddingShowsTheMenu()
        UI.Run(Sub()
                   ' Four skips are already counted and activation has not expired, so this skip
                   ' is the fifth.
                   UI.Query("INSERT INTO SupActNotes (ActFlg, ActKey, ActAtt, ActExp) VALUES ('N','',4,'N')")
                   UI.Query("INSERT INTO Details (Bride, Groom) VALUES ('Anna','Ben')")
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   Dim row = UI.Query("SELECT ActAtt, ActExp FROM SupActNotes").Rows(0)
                   ' The fifth skip stores 5 and sets ActExp to Y. The menu then opens straight
                   ' away with the activation panel hidden.
                   Assert.Equal("5", row(0).ToString())
                   Assert.Equal("Y", row(1).ToString())
                   Assert.True(menu.pnlMain.Visible)
                   Assert.False(menu.pnlActivation.Visible)
                   ' The seeded Details row has no wedding date, so the days label shows Date not
                   ' set instead of a number.
                   Assert.Equal("Date not set", menu.lblDays.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WeddingDetailsWarnStoreAndReopen()
        UI.Run(Sub()
                   Dim menu = MyProject.Forms.frmMainMenu
                   UI.Open(menu)
                   UI.Answer("Yes")
                   UI.Click(menu.btnSkip)
                   UI.Answer("OK")
                   UI.Click(menu.Button1)
                   ' Saving with no names is expected to warn about the bride's name and stay on
                   ' the details panel. The warning is the second message, after the one that came
                   ' with the skip.
                   Assert.Equal("Please enter the Brides name", UI.Messages(1))
                   Assert.True(menu.pnlCongrats.Visible)

                   menu.txtBride.Text = "Anna"
                   menu.txtGroom.Text = "Ben"
                   menu.datWedding.Checked = False
                   ' With the date box unticked, the save asks a question. Answering No lets it go
                   ' on and store the names without a date.
                   UI.Answer("No")
                   UI.Click(menu.Button1)
                   Assert.True(menu.pnlMain.Visible)
                   Assert.Equal("Date not set", menu.lblDays.Text)
                   UI.Click(menu.lblWedDet)
                   Assert.True(menu.pnlCongrats.Visible)
                   ' Reopening the details reads them back: the names are filled in and the date
                   ' box stays unticked.
                   Assert.Equal("Anna", menu.txtBride.Text)
                   Assert.False(menu.datWedding.Checked)

                   menu.datWedding.Checked = True
                   menu.datWedding.Value = Today.AddDays(30)
                   UI.Click(menu.Button1)
                   Assert.Equal("30", menu.lblDays.Text)
                   ' Saving the date stores it in Details. It also writes the countdown row whose
                   ' source is Details.WedDat, with the same date.
                   Assert.Equal(Today.AddDays(30), CDate(UI.Query("SELECT WedDat FROM Details").Rows(0)(0)).Date)
                   Assert.Equal(Today.AddDays(30), CDate(UI.Query("SELECT CCDate FROM CountdownCalendar WHERE CCAutoSource = 'Details.WedDat'").Rows(0)(0)))
                   UI.Click(menu.lblWedDet)
                   Assert.Equal("Ben", menu.txtGroom.Text)
                   Assert.True(menu.datWedding.Checked)
                   ' Only the day part of the picker's value is compared.
                   Assert.Equal(Today.AddDays(30), menu.datWedding.Value.Date)
               End Sub)
    End Sub
    ''' <summary>
    ''' The window system's activation of a form (under Xvfb with no window manager, none comes).
    ''' </summary>
    Private Shared Sub Activate(ByVal f As Form)
        ' OnActivated is protected, so it is called through reflection. This raises the form's
        ' Activated event, which is where the due reminders are expected to appear.
        UI.Act(Sub() f.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty}))
    End Sub

    <Fact>
    Public Sub EachDueReminderPopsUpOnceAndCanBeStopped()
        UI.Run(Sub()
                   Dim menu = UI.Start()
                   ' Remind dates are written as yyyy-MM-dd text with a midnight time. Using
                   ' yesterday makes these two reminders due, while the row for the year 2999 is
                   ' not.
                   Dim due = Today.AddDays(-1).ToString("yyyy-MM-dd") & " 00:00:00"
                   UI.Query("INSERT INTO Remind (Dat, Txt, Start) VALUES ('" & due & "', 'Book the cake', 'Y')")
                   UI.Query("INSERT INTO Remind (Dat, Txt, Start) VALUES ('" & due & "', 'Post invitations', 'Y')")
                   UI.Query("INSERT INTO Remind (Dat, Txt, Start) VALUES ('2999-01-01 00:00:00', 'Not yet', 'Y')")
                   Dim shown As New List(Of String)
                   ' The two handlers take the two pop-ups in order. The first is only closed with
                   ' OK, and the second has its box ticked so it is not shown again.
                   UI.Answer(New Action(Of Form)(Sub(f)
                                                     Dim d = DirectCast(f, frmDingDong)
                                                     shown.Add(d.txtReminder.Text)
                                                     d.btnOK.PerformClick()
                                                 End Sub),
                             New Action(Of Form)(Sub(f)
                                                     Dim d = DirectCast(f, frmDingDong)
                                                     shown.Add(d.txtReminder.Text)
                                                     ' The expected text joins Due on with the Date
                                                     ' turned into text in the current culture's default
                                                     ' format, which is the same way the label is built.
                                                     Assert.Equal("Due on " & Today.AddDays(-1), d.lblDueDate.Text)
                                                     d.chkDontShow.Checked = True
                                                     d.btnOK.PerformClick()
                                                 End Sub))
                   Activate(menu)
                   Assert.Equal({"Book the cake", "Post invitations"}, shown)
                   ' In ID order, the first reminder keeps Start as Y, the ticked box sets the
                   ' second to N, and the future one is untouched.
                   Assert.Equal({"Y", "N", "Y"}, UI.Query("SELECT Start FROM Remind ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
                   Activate(menu)
                   ' A second activation shows neither reminder again. This includes the first
                   ' one, whose Start is still Y, so each reminder pops up only once in this run.
                   Assert.Equal(2, shown.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemindersAddEditDeleteAndReport()
        UI.Run(Sub()
                   Dim menu = UI.Start()
                   UI.Click(menu.lblRemind)
                   Dim rems = MyProject.Forms.frmReminders
                   UI.Click(rems.btnAdd)
                   rems.txtReminder.Text = "Book the cake"
                   rems.datReminder.Value = New Date(2030, 5, 1)
                   UI.Answer("OK")
                   UI.Click(rems.btnSave)
                   Assert.Equal(1, rems.DataGridView1.RowCount)

                   UI.Click(rems.btnEdi)
                   Assert.Equal("Book the cake", rems.txtReminder.Text)
                   rems.txtReminder.Text = "Taste the cake"
                   ' Ticking the box during the edit stores Start as N.
                   rems.chkDontShow.Checked = True
                   UI.Answer("OK")
                   UI.Click(rems.btnSave)
                   Dim row = UI.Query("SELECT Dat, Txt, Start FROM Remind").Rows(0)
                   Assert.Equal(New Date(2030, 5, 1), CDate(row(0)).Date)
                   Assert.Equal("Taste the cake", row(1))
                   Assert.Equal("N", row(2))

                   ' A double click on the column header opens no reminder; one on the row does.
                   UI.Act(Sub() rems.GetType().GetMethod("DataGridView1_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                              .Invoke(rems, {rems.DataGridView1, New DataGridViewCellEventArgs(2, -1)}))
                   ' Row -1 is the header, and the form's handler called with it leaves the
                   ' maintenance panel hidden.
                   Assert.False(rems.pnlRemMnt.Visible)
                   ' This time the grid's own protected OnCellDoubleClick is invoked, so the
                   ' form's handler runs through the event for row 0 and opens that reminder.
                   UI.Act(Sub() GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                              .Invoke(rems.DataGridView1, {New DataGridViewCellEventArgs(2, 0)}))
                   Assert.True(rems.pnlRemMnt.Visible)
                   ' The box reloads ticked from the stored N.
                   Assert.True(rems.chkDontShow.Checked)
                   UI.Click(rems.btnBack2)

                   UI.Click(rems.btnReports)
                   rems.radAll.Checked = True
                   UI.Click(rems.btnPrint)
                   ' The All option picks reminders.rpt as the report file.
                   Assert.Equal("reminders.rpt", gsReportFile)
                   UI.Click(rems.btnBack)

                   UI.Answer("Yes")
                   UI.Click(rems.btnDel)
                   ' Answering Yes removes the only reminder row.
                   Assert.Equal(0, UI.Query("SELECT * FROM Remind").Rows.Count)
                   UI.Click(rems.btnMainMenu)
                   Assert.True(menu.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub DayPlannerListsTheStoredTimesInOrder()
        UI.Run(Sub()
                   ' The rows are stored out of time order and as text. The planner must sort by
                   ' time, because as text both 14:00 and 19:00 would come before 9:30.
                   UI.Query("INSERT INTO Reception (RecTim, RecLoc) VALUES ('19:00', 'Hall')")
                   UI.Query("INSERT INTO Hair (AppTime, AppLoc) VALUES ('9:30', 'Salon')")
                   UI.Query("INSERT INTO Ceremony (CerTim, CerLoc) VALUES ('14:00', 'Church')")
                   Dim menu = UI.Start()
                   UI.Click(menu.lblDay)
                   Dim plan = MyProject.Forms.frmDayPlanner
                   ' Each row is joined as time, kind of appointment and place.
                   Assert.Equal({"9:30 Hair Salon", "14:00 Ceremony Church", "19:00 Reception Hall"},
                                plan.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value & " " & r.Cells(2).Value))
                   Assert.Equal("Wedding of Anna and Ben", plan.lblBrideGroom.Text)
                   UI.Click(plan.btnMainMenu)
                   Assert.True(menu.Visible)
               End Sub)
    End Sub
End Class
