Imports System.Reflection
Imports PrireVel.My

Public Class GuestsTests
    ''' <summary>
    ''' Reaches the guest list through the main menu's guest label and returns the default form
    ''' instance that the click opened.
    ''' </summary>
    Private Shared Function OpenGuests() As frmGuests
        UI.Click(UI.Start().lblGuest)
        Return MyProject.Forms.frmGuests
    End Function

    <Fact>
    Public Sub AddEditAndDeleteAGuest()
        UI.Run(Sub()
                   Dim g = OpenGuests()
                   UI.Click(g.btnAdd)
                   Assert.True(g.pnlGuestMnt.Visible)
                   g.txtNam.Text = "Carol Day"
                   ' Setting child and breakfast to Yes makes each of the counts below read 1.
                   g.cboChild.Text = "Yes"
                   g.cboBrek.Text = "Yes"
                   g.chkAttending.Checked = True
                   UI.Answer("OK")
                   UI.Click(g.btnSave)
                   Assert.True(g.pnlGuests.Visible)
                   Assert.Equal("Carol Day", g.DataGridView1.Rows(0).Cells(1).Value)
                   Assert.Equal("Children: 1", g.lblChildren.Text)
                   Assert.Equal("Wedding breakfast: 1", g.lblBreakfast.Text)

                   ' Double click on the name opens the guest for editing.
                   g.DataGridView1.GetType().GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g.DataGridView1, {New DataGridViewCellEventArgs(1, 0)})
                   Assert.True(g.pnlGuestMnt.Visible)
                   Assert.Equal("Yes", g.cboBrek.Text)
                   g.txtNam.Text = "Carol Dee"
                   UI.Answer("OK")
                   UI.Click(g.btnSave)
                   Dim row = UI.Query("SELECT GstNam, GstKey, Attending, AttBrek, AttCer FROM Guests").Rows(0)
                   ' CStr throws on a database null, so all five columns must hold values. The
                   ' GstKey of C matches the first letter of the edited name, and AttCer stays N
                   ' because no ceremony attendance was set.
                   Assert.Equal({"Carol Dee", "C", "Y", "Y", "N"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray())

                   UI.Answer("No")
                   UI.Click(g.btnDel)
                   Assert.Equal(1, UI.Query("SELECT * FROM Guests").Rows.Count)
                   UI.Answer("Yes")
                   UI.Click(g.btnDel)
                   Assert.Equal(0, UI.Query("SELECT * FROM Guests").Rows.Count)
                   ' After the delete, the invited total falls back to 0.
                   Assert.Equal("Total invited: 0", g.lblTotalInvited.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AGuestsNotesAreSavedAndShownAgain()
        UI.Run(Sub()
                   ' The guest is put straight into the data before the screen opens, so it is
                   ' already in the list.
                   UI.Query("INSERT INTO Guests (GstNam) VALUES ('Carol Day')")
                   Dim g = OpenGuests()
                   UI.Click(g.btnNot)
                   Assert.Equal("Carol Day", g.lblGuestNam.Text)
                   g.txtNotes.Text = "Needs a ramp"
                   UI.Answer("OK")
                   UI.Click(g.btnSaveNotes)
                   UI.Click(g.btnBack3)
                   ' The box is cleared here, so the text checked next can only have been reloaded
                   ' from the saved notes.
                   g.txtNotes.Text = ""
                   UI.Click(g.btnNot)
                   Assert.Equal("Needs a ramp", g.txtNotes.Text)
                   Assert.Equal(1, UI.Query("SELECT * FROM GuestNotes WHERE Notes = 'Needs a ramp'").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSeatingPlanSavesTableNumbersAndTheTopTable()
        UI.Run(Sub()
                   ' There are four guests: one not attending, two with no table yet, and Eve on
                   ' table 9.
                   UI.Query("INSERT INTO Guests (GstNam, Attending, AttBrek, TblNo) VALUES ('Not coming', 'N', 'N', ''), ('Carol Day', 'Y', 'Y', ''), ('Dan Day', 'Y', 'Y', ''), ('Eve Day', 'Y', 'Y', '9')")
                   Dim g = OpenGuests()
                   ' With no tables set up yet, the seating plan asks for them first, then shows the plan.
                   UI.Click(g.btnSeatingPlan)
                   Assert.True(g.pnlTableSetup.Visible)
                   g.txtNosTab.Text = "3"
                   g.txtMaxTab.Text = "8"
                   UI.Answer("OK")
                   UI.Click(g.btnNext)
                   ' There are three rows, one for each attending guest; the guest who is not
                   ' coming is left out.
                   Assert.Equal(3, g.grdSeatingPlan.Rows.Count)
                   ' Column 5 holds the table: Carol goes to table 2 and Dan to the top table. The
                   ' counts below change at once, before any save.
                   g.grdSeatingPlan.Rows(0).Cells(5).Value = "2"
                   g.grdSeatingPlan.Rows(1).Cells(5).Value = "Top Table"
                   Assert.Equal("Top table guests: 1", g.lblTopTbl.Text)
                   Assert.Equal("Guests at table 2: 1", g.lblTbl2.Text)
                   ' Eve's table 9 is beyond the 3 tables set up: she shows, and is saved, unseated.
                   UI.Answer("OK")
                   UI.Click(g.btnSaveSeatingPlan)
                   ' In GuestID order, the absent guest keeps an empty table, Carol has 2 and Dan
                   ' has Top Table. Eve's 9 becomes empty.
                   Assert.Equal({"", "2", "Top Table", ""}, UI.Query("SELECT TblNo FROM Guests ORDER BY GuestID").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
                   Assert.True(g.pnlGuests.Visible)
                   UI.Click(g.btnSeatingPlan)
                   ' Reopening the plan reads the tables back from the data, so Dan's row shows
                   ' Top Table again.
                   Assert.Equal("Top Table", g.grdSeatingPlan.Rows(1).Cells(5).FormattedValue)
               End Sub)
    End Sub
End Class
