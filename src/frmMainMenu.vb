' Runs the main window of a wedding planner, which holds three panels: activation (pnlActivation),
' wedding details (pnlCongrats) and the main menu (pnlMain). On load it sizes the window and reads
' the first SupActNotes row to pick a panel. Each path out of the activation or details panel then
' reads the first Details row and sets gsBride, gsGroom, gsWeddingDate and glDaysLeft. Skip,
' Activate and Button1 rewrite their table by deleting every row and inserting one, which is why
' only Rows(0) is ever read. Menu labels open another form over the same bounds and hide this one,
' and the Activated handler runs again when this form becomes active.
Imports System.Data.OleDb
Public Class frmMainMenu
    ''' <summary>
    ''' Set from ActAtt on load, or to 0 when SupActNotes has no row; btnSkip adds one and writes it
    ''' back, so the count carries across runs.
    ''' </summary>
    Public miSkips As Integer               'Number of times Activation Screen has been skipped

    ''' <summary>
    ''' Fires each time this form becomes active, including when another form brings it back. The
    ''' reminder query inside runs only while gbRemindersDone is False.
    ''' </summary>
    Private Sub frmMainMenu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Dim sDat As String

        glSupID = 0                 ' Clear these and reset the ReturnToMenu flag to True as we are coming straight here
        glCatID = 0
        gbReturnToMenu = True

        ' Held as a string here and turned back into a Date with CDate when it is bound as the
        ' query parameter.
        sDat = Today()              'Get todays date

        'Check for any reminders that need popping up
        If gbRemindersDone = False Then                                                                                 ' if not already popped up all of todays messages
            Dim sConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            Dim sSelectSQL As String = "SELECT * FROM Remind WHERE Dat <= " & Today() & " AND Start='Y';"         'Dates only that need today or an overdue

            ' This statement replaces the one built above. Its single ? is filled by position from
            ' the parameter added next, because OleDb ignores the "@Dat" name. Overdue rows are
            ' included: a started reminder dated yesterday matches, and so does one dated today.
            sSelectSQL = "SELECT Remind.*  FROM(Remind) WHERE (((Remind.Start)='Y') AND ((Remind.Dat)<=?));"

            ' The adapter opens and closes the connection itself during Fill, so no connection
            ' object is managed here.
            Dim Remindersadapter As OleDbDataAdapter = New OleDbDataAdapter(sSelectSQL, sConString)
            Remindersadapter.SelectCommand.Parameters.AddWithValue("@Dat", CDate(sDat))
            Dim Reminderstable As New DataTable                                                                         ' sets up a "table to store the retrieved data from the database	'
            Remindersadapter.Fill(Reminderstable)                                                                       ' fills the table with the data	

            If Reminderstable.Rows.Count <> 0 Then                                                                      ' if something outstanding
                Dim ThisRow As DataRow
                For Each ThisRow In Reminderstable.Rows                                                                 ' for each read record
                    ' A new dialog is made for each row. ShowDialog blocks, so reminders come up
                    ' one at a time in row order. The row's values are passed through
                    ' glReminderID, gsReminderTxt and gsReminderDueDate, which are set before the
                    ' dialog opens.
                    Dim oDia As New frmDingDong
                    glReminderID = ThisRow.Item("ID")
                    gsReminderTxt = ThisRow.Item("Txt")
                    gsReminderDueDate = ThisRow.Item("Dat")

                    oDia.ShowDialog()
                Next ThisRow
                gbRemindersDone = True                                                                                  'Set the flag on so doesn't ring any more today

            End If                                                                                                      'End if something outstanding
        End If                                                                                                          'End is not already popped off all reminders

        ' Set even when no rows matched or the block was skipped, so the reminder query runs only
        ' on the first activation of each run.
        gbRemindersDone = True                                                                                          'Set the flag on so doesn't ring any more today

    End Sub

    ''' <summary>
    ''' End stops the whole process, so closing the menu also ends any other form that is open or
    ''' hidden behind it.
    ''' </summary>
    Private Sub frmMainMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        End
    End Sub

    Private Sub frmMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dToday As Date
        Dim tConDiff As TimeSpan
        Dim iDays As Integer

        gsDBFile = "c:\prirevel\data demo.mdb"  ' DO NOT 	CHANGE - DEMONTRATION VERSION
        gsHelpFile = "c:\prirevel\C&CHelp.chm" ' DO NOT 	CHANGE - DEMONTRATION VERSION
        gsReportPath = "c:\prirevel\reports\"    ' DO NOT 	CHANGE - DEMONTRATION VERSION

        gsDBFile = "h:\prirevel\data demo.mdb"  ' DO NOT 	CHANGE - DEMONTRATION VERSION
        gsHelpFile = "h:\prirevel\C&CHelp.chm" ' DO NOT 	CHANGE - DEMONTRATION VERSION
        gsReportPath = "h:\prirevel\reports\"    ' DO NOT 	CHANGE - DEMONTRATION VERSION

        ' Only these paths take effect, because each one overwrites the earlier assignments to the
        ' same globals. The database, help file and reports folder are all looked up beside the
        ' executable.
        gsDBFile = Application.StartupPath + "\data.mdb"
        gsHelpFile = Application.StartupPath + "\C&CHelp.chm"
        gsReportPath = Application.StartupPath + "\reports\"


        'System is designed for a 1024 * 768 screen

        Me.Width = 1003
        ' 1003 by 710 leaves room for window borders and the taskbar on a 1024 by 768 screen.
        Me.Height = 710
        Me.Top = 0
        Me.Left = 0

        ' Each dimension is clamped to the primary screen's working area on its own; for example,
        ' a working area 680 high gives a form height of 680 and leaves the width at 1003.
        If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        End If

        If Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        End If


        ' The first row of SupActNotes holds the activation state: ActFlg, ActKey, ActAtt (skip
        ' count) and ActExp (expired flag).
        Dim sConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim sSelectSQL As String = "Select * from SupActNotes"
        Dim data_adapter As OleDbDataAdapter = New OleDbDataAdapter(sSelectSQL, sConString)
        Dim data_table As New DataTable
        Dim ThisRow As DataRow
        ' Check SupActNotes 
        data_adapter.Fill(data_table)

        ' An empty table means neither Skip nor Activate has ever run. The count starts at 0, so
        ' the first skip stores 1.
        If data_table.Rows.Count = 0 Then
            ' No records, so goto activation screen
            miSkips = 0
            pnlActivation.Visible = True
            pnlActivation.BringToFront()

            ' Leaves before the Details lookup, so wedding data is loaded only after the user
            ' skips or activates.
            Exit Sub
        End If

        ' Record found, so check what is contained
        ThisRow = data_table.Rows(0)

        ' Get number of skips 
        miSkips = ThisRow.Item("ActAtt")

        ' Check expired flag not set
        If ThisRow.Item("ActExp") = "Y" Then
            'If it has, show a message and end the program
            MessageBox.Show("PrireVel Wedding Planner has expired" & Chr(13) & Chr(10) & "Please contact us via: www.prirevel.example", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End

        End If

        ' Check activation flag not set
        If ThisRow.Item("ActFlg") <> "Y" Then
            ' Reached only after the expiry check has passed, so an expired copy ends before this
            ' point. An unactivated copy, for example one skipped twice, shows the activation
            ' panel again with miSkips already loaded, and the next skip stores 3.
            pnlActivation.Visible = True
            pnlActivation.BringToFront()
            Exit Sub
        End If


        ' Activation is OK, so check if wedding details set up
        sConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Only the first Details row is used. Button1 keeps the table at one row by deleting
        ' before it inserts.
        sSelectSQL = "Select * from Details"
        Dim data_adapter2 As OleDbDataAdapter = New OleDbDataAdapter(sSelectSQL, sConString)
        Dim data_table2 As New DataTable
        data_adapter2.Fill(data_table2)
        ' With no details saved, the details panel is shown with blank names and the date picker
        ' set to today.
        If data_table2.Rows.Count = 0 Then
            lblBrideGroom.Text = ""
            Me.Text = "PrireVel Wedding Planner - Wedding Details"
            pnlCongrats.Visible = True
            pnlCongrats.BringToFront()
            pnlMain.Visible = False
            pnlActivation.Visible = False

            datWedding.Value = Today()

            txtBride.Focus()
            Exit Sub

        Else

            ' Wedding Details are set up, so start up Main Menu

            Me.Text = "PrireVel Wedding Planner - Main Menu"
            ' gsBride and gsGroom are globals, so other forms can read them after this point.
            ThisRow = data_table2.Rows(0)

            gsBride = ThisRow.Item("Bride")
            gsGroom = ThisRow.Item("Groom")
            lblBrideGroom.Text = "Wedding of " + gsBride + " and " + gsGroom

            ' Error Checking 
            If ThisRow.Item("WedDat").ToString = "" Then
                ' A database null in WedDat converts to an empty string, so a missing date lands
                ' here. An empty gsWeddingDate together with glDaysLeft of -1 marks "no date", and
                ' lblCount_Click checks for that.
                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False
                gsWeddingDate = ""
                glDaysLeft = -1

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

            ElseIf ThisRow.Item("WedDat") = "01/01/1980" Then
                ' A stored 01/01/1980 is handled the same way as an empty date.
                gsWeddingDate = ""
                glDaysLeft = -1

                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

            Else
                dToday = Today()
                ' WedDat arrives as an Object holding a Date, so Subtract is late-bound. Today has
                ' no time part, so for a wedding 30 days away Days is 30, and for one two days
                ' past it is -2.
                tConDiff = ThisRow.Item("WedDat").subtract(Today)
                iDays = tConDiff.Days

                ' The Integer is converted to its string form implicitly for the label.
                lblDays.Text = iDays
                lblDaysToGo.Visible = True

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

                ' Kept as the column's ToString text, so its format follows the current culture
                ' settings.
                gsWeddingDate = ThisRow.Item("WedDat").ToString
                glDaysLeft = iDays
            End If 'End of date check

        End If

    End Sub

    ''' <summary>
    ''' Saves the details panel. It checks both names, settles the date question, computes the day
    ''' count, replaces the Details row, updates the countdown calendar entry and switches to the
    ''' main menu.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cDb As OleDbConnection
        Dim sSql As String
        Dim cmd2 As OleDbCommand
        Dim iDays As Integer

        ' Only a fully empty box is refused; a name made only of spaces gets through.
        If txtBride.Text = "" Then
            MessageBox.Show("Please enter the Brides name", "PrireVel", MessageBoxButtons.OK, MessageBoxIcon.Question)
            txtBride.Focus()
            Exit Sub
        End If

        If txtGroom.Text = "" Then
            MessageBox.Show("Please enter the Grooms name", "PrireVel", MessageBoxButtons.OK, MessageBoxIcon.Question)
            txtGroom.Focus()
            Exit Sub
        End If


        ' An unchecked picker means no date. Answering Yes returns focus to the picker without
        ' saving; answering No carries on and saves without a date.
        If datWedding.Checked = False Then
            'If wedding date has been unchecked then check if they want to enter it.

            If MessageBox.Show("Wedding date not selected.  Do you wish to enter one now?", "PrireVel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                datWedding.Focus()
                Exit Sub
            End If
        End If

        gsBride = txtBride.Text
        gsGroom = txtGroom.Text
        gsWeddingDate = ""
        ' These are the no-date values, used unless the picker is checked below.
        glDaysLeft = -1

        If datWedding.Checked Then
            Dim dToday, dWed As Date
            Dim tConDiff As TimeSpan

            dToday = Today()
            dWed = datWedding.Value

            ' Days drops any part day. For example, if the picker holds 10 June at 14:00 and today
            ' is 1 June, the difference is 9 days 14 hours and iDays is 9.
            tConDiff = CDate(dWed).Subtract(CDate(dToday))
            iDays = tConDiff.Days


            ' The Date is stored as a string through implicit conversion, in the current culture's
            ' format.
            gsWeddingDate = datWedding.Value
            glDaysLeft = iDays

        End If


        ' Clear the Details Table
        cDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Removes every row, so after the insert below the table holds just the new row. If the
        ' insert fails, the table is left empty and the next load shows the details panel again.
        sSql = "DELETE * FROM Details"
        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Create Insert SQL

        If datWedding.Checked = False Then
            ' WedDat is left empty, and load and lblWedDet_Click read that back as "Date not set".
            sSql = "INSERT INTO Details (Bride, Groom) VALUES (?,?)"
            lblDays.Text = "Date not set"
            lblDaysToGo.Visible = False
            'Update Count Down Calendar
            UpdateCountDownCalendar("", "AUTO", "Details.WedDat", "", 0)
        Else
            ' The date goes into the SQL text as its string, while the two ? placeholders take the
            ' bride and groom names by position.
            sSql = "INSERT INTO Details (Bride, Groom, WedDat) VALUES (?,?,'" & datWedding.Value & "')"
            ' The countdown calendar gets the short date string here, and an empty string in the
            ' no-date branch above.
            lblDays.Text = iDays
            lblDaysToGo.Visible = True
            'Update Count Down Calendar
            UpdateCountDownCalendar(datWedding.Value.ToShortDateString(), "AUTO", "Details.WedDat", "", 0)
        End If

        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        ' OleDb binds parameters in the order they are added, not by name, so swapping these two
        ' calls would swap the names in the saved row.
        cmd2.Parameters.AddWithValue("@Bride", txtBride.Text)
        cmd2.Parameters.AddWithValue("@Groom", txtGroom.Text)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Bring the main menu to the foreground

        pnlCongrats.Visible = False
        pnlMain.Visible = True
        pnlActivation.Visible = False
        Me.Text = "PrireVel Wedding Planner - Main Menu"

        lblBrideGroom.Text = "Wedding of " + gsBride + " and " + gsGroom

    End Sub

    ''' <summary>
    ''' Reopens the details panel for editing, filled from the first Details row, or blank with
    ''' today's date when there is none.
    ''' </summary>
    Private Sub lblWedDet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedDet.Click
        Dim sSelectSQL As String
        Dim ThisRow As DataRow

        Me.Text = "PrireVel Wedding Planner - Wedding Details"

        ' At the click of the Wedding Details
        'Look for details records in Details table
        Dim sConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSelectSQL = "Select * from Details"
        Dim data_adapter2 As OleDbDataAdapter = New OleDbDataAdapter(sSelectSQL, sConString)
        Dim data_table2 As New DataTable
        data_adapter2.Fill(data_table2)
        If data_table2.Rows.Count = 0 Then
            txtBride.Text = ""
            txtGroom.Text = ""
            ' Only the value is set here; the picker's Checked state stays as it was.
            datWedding.Value = Today()
        Else
            ThisRow = data_table2.Rows(0)
            txtBride.Text = ThisRow.Item("Bride")
            txtGroom.Text = ThisRow.Item("Groom")
            ' An empty WedDat or one of 01/01/1980 means no date, so the picker is left unchecked,
            ' with today's date behind it.
            If ThisRow.Item("WedDat").ToString = "" OrElse ThisRow.Item("WedDat") = "01/01/1980" Then
                datWedding.Value = Today()
                datWedding.Checked = False
            Else
                ' CDate turns the stored value back into a Date for the picker.
                datWedding.Value = CDate((ThisRow.Item("WedDat")))
                datWedding.Checked = True
            End If
        End If

        pnlCongrats.Visible = True
        pnlCongrats.BringToFront()
        pnlMain.Visible = False
        pnlActivation.Visible = False

        txtBride.Focus()
    End Sub

    Private Sub lblBudPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBudPlan.Click
        ' Every menu label follows this pattern: show the target form, copy this form's position
        ' and size onto it, then hide this form.
        frmBudgetPlanner.Show()
        frmBudgetPlanner.Top = Me.Top
        frmBudgetPlanner.Left = Me.Left
        frmBudgetPlanner.Width = Me.Width
        frmBudgetPlanner.Height = Me.Height
        ' Hiding rather than closing keeps this form alive and avoids its FormClosing End. The
        ' Activated handler runs when it comes back.
        Me.Visible = False
    End Sub

    Private Sub lblSupp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSupp.Click
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        ' The supplier screen opens over the same bounds; the Activated handler clears glSupID
        ' when the menu returns.
        Me.Visible = False
    End Sub

    Private Sub lblToDo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblToDo.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        ' The to-do list takes over the window the same way.
        Me.Visible = False

    End Sub

    Private Sub lblCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCount.Click

        ' Every no-date path sets gsWeddingDate to an empty string, so the calendar opens only
        ' once a real date has been loaded or saved.
        If gsWeddingDate = "" Then
            MessageBox.Show("The Countdown Calendar is not accessible until the wedding date has been specified", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        frmCountdownCalendar.Show()
        frmCountdownCalendar.Top = Me.Top
        frmCountdownCalendar.Left = Me.Left
        frmCountdownCalendar.Width = Me.Width
        frmCountdownCalendar.Height = Me.Height
        Me.Visible = False

    End Sub

    Private Sub lblCosts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCosts.Click
        ' The costs form is shown over the same bounds.
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    Private Sub lblGuest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuest.Click
        ' The guests form is shown over the same bounds.
        frmGuests.Show()
        frmGuests.Top = Me.Top
        frmGuests.Left = Me.Left
        frmGuests.Width = Me.Width
        frmGuests.Height = Me.Height
        Me.Visible = False

    End Sub

    Private Sub lblDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay.Click
        ' The day planner is shown over the same bounds.
        frmDayPlanner.Show()
        frmDayPlanner.Top = Me.Top
        frmDayPlanner.Left = Me.Left
        frmDayPlanner.Width = Me.Width
        frmDayPlanner.Height = Me.Height
        Me.Visible = False

    End Sub

    Private Sub lblRemind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRemind.Click
        ' The reminders form is shown over the same bounds. Reminder pop-ups themselves come only
        ' from the Activated handler, once per run.
        frmReminders.Show()
        frmReminders.Top = Me.Top
        frmReminders.Left = Me.Left
        frmReminders.Width = Me.Width
        frmReminders.Height = Me.Height
        Me.Visible = False

    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        ' The help file path is assigned on each click, so it uses the gsHelpFile value set at
        ' load.
        HelpProvider1.HelpNamespace = gsHelpFile
        ' The help topic follows whichever panel is visible. If neither pnlMain nor pnlCongrats is
        ' visible, no help opens.
        If pnlMain.Visible = True Then      'Menu form
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\welcome.htm")
        ElseIf pnlCongrats.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\weddetails.htm")
        End If
    End Sub

    ''' <summary>
    ''' MouseHover fires only after the pointer rests on the label, so the highlight can lag
    ''' slightly behind entry. The matching MouseLeave handler restores black.
    ''' </summary>
    Private Sub lblWedDet_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedDet.MouseHover

        ' Hilight word On Mouse Over

        lblWedDet.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblWedDet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWedDet.MouseLeave

        ' Back to original colour On Mouse Leave

        lblWedDet.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover colour as the other menu labels.
    ''' </summary>
    Private Sub lblBudPlan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBudPlan.MouseHover

        ' Hilight word On Mouse Over

        lblBudPlan.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblBudPlan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBudPlan.MouseLeave

        ' Back to original colour On Mouse Leave

        lblBudPlan.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblSupp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSupp.MouseHover

        ' Hilight word On Mouse Over

        lblSupp.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblSupp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSupp.MouseLeave

        ' Back to original colour On Mouse Leave

        lblSupp.ForeColor = Color.Black
    End Sub


    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblToDo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblToDo.MouseHover

        ' Hilight word On Mouse Over

        lblToDo.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblToDo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblToDo.MouseLeave

        ' Back to original colour On Mouse Leave

        lblToDo.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblCosts_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCosts.MouseHover

        ' Hilight word On Mouse Over

        lblCosts.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblCosts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCosts.MouseLeave

        ' Back to original colour On Mouse Leave

        lblCosts.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblGuest_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuest.MouseHover

        ' Hilight word On Mouse Over

        lblGuest.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblGuest_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuest.MouseLeave

        ' Back to original colour On Mouse Leave

        lblGuest.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The highlight shows even when the countdown calendar cannot open yet.
    ''' </summary>
    Private Sub lblCount_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCount.MouseHover

        ' Hilight word On Mouse Over

        lblCount.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblCount_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCount.MouseLeave

        ' Back to original colour On Mouse Leave

        lblCount.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblDay_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay.MouseHover

        ' Hilight word On Mouse Over

        lblDay.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblDay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDay.MouseLeave

        ' Back to original colour On Mouse Leave

        lblDay.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Same hover pair as the other menu labels.
    ''' </summary>
    Private Sub lblRemind_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRemind.MouseHover

        ' Hilight word On Mouse Over

        lblRemind.ForeColor = Color.DarkOrchid
    End Sub

    Private Sub lblRemind_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRemind.MouseLeave

        ' Back to original colour On Mouse Leave

        lblRemind.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The key is typed into five boxes of five characters each. Reaching exactly five characters
    ''' moves focus to the next box, and the fifth box has no such handler.
    ''' </summary>
    Private Sub txtAct1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAct1.TextChanged

        If Len(txtAct1.Text) = 5 Then
            txtAct2.Focus()
        End If

    End Sub


    Private Sub txtAct2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAct2.TextChanged

        If Len(txtAct2.Text) = 5 Then
            txtAct3.Focus()
        End If

    End Sub

    Private Sub txtAct3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAct3.TextChanged

        If Len(txtAct3.Text) = 5 Then
            txtAct4.Focus()
        End If
    End Sub

    Private Sub txtAct4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAct4.TextChanged

        If Len(txtAct4.Text) = 5 Then
            txtAct5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Skips activation. It asks for confirmation, replaces the SupActNotes row with a higher skip
    ''' count, then runs the same Details lookup as load to decide between the details panel and the
    ''' main menu.
    ''' </summary>
    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click

        Dim cmd As OleDbCommand
        Dim cDb As OleDbConnection
        Dim cmd2 As OleDbCommand
        Dim sSql As String
        Dim sCon As String
        Dim data_adapter2 As OleDbDataAdapter
        Dim data_table2 As DataTable
        Dim ThisRow As DataRow

        cmd2 = New OleDbCommand()

        cDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Answering No leaves before any database change, so the count is unchanged.
        If MessageBox.Show("Are you sure you wish to skip Activation?" & Chr(13) & Chr(10) & "You can only skip Activation a total of 5 times.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If


        ' Remove existing SupactNotes record(s)
        sSql = "DELETE * FROM SupActNotes"
        cmd = New OleDbCommand(sSql, cDb)
        ' The connection is opened and closed around each statement.
        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Increase the number of skips

        miSkips += 1

        ' Re-create suppact notes records
        sSql = "INSERT INTO SupActNotes (ActFlg, ActKey, ActAtt, ActExp) "
        ' For example, if miSkips was 4 it becomes 5, so the row stores 5 with ActExp 'Y'. If it
        ' was 2 it becomes 3, and the row stores 3 with ActExp 'N'.
        If miSkips >= 5 Then
            sSql = sSql & "VALUES ('N','',5,'Y')"

        Else
            ' miSkips is joined into the SQL as its number text.
            sSql = sSql & "VALUES ('N',''," & miSkips & ",'N')"
        End If
        cmd = New OleDbCommand(sSql, cDb)
        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Activation is OK, so check if wedding details set up
        sCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The main menu is reached even on the skip that sets ActExp to 'Y'. The expiry takes
        ' effect at the next load, which then ends the program.
        sSql = "Select * from Details"
        data_adapter2 = New OleDbDataAdapter(sSql, sCon)
        data_table2 = New DataTable
        data_adapter2.Fill(data_table2)
        ' Same handling as in load: with no details saved, the details panel opens.
        If data_table2.Rows.Count = 0 Then
            lblBrideGroom.Text = ""
            Me.Text = "PrireVel Wedding Planner - Wedding Details"
            pnlCongrats.Visible = True
            pnlCongrats.BringToFront()
            pnlMain.Visible = False
            datWedding.Value = Today()
            txtBride.Focus()
            pnlActivation.Visible = False

            Exit Sub

        Else

            ' Wedding Details are set up, so start up Main Menu

            Me.Text = "PrireVel Wedding Planner - Main Menu"
            ThisRow = data_table2.Rows(0)

            gsBride = ThisRow.Item("Bride")
            gsGroom = ThisRow.Item("Groom")
            lblBrideGroom.Text = "Wedding of " + gsBride + " and " + gsGroom


            ' Error Checking 
            If ThisRow.Item("WedDat").ToString = "" Then
                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False
                gsWeddingDate = ""
                glDaysLeft = -1

                pnlMain.Visible = True
                pnlCongrats.Visible = False
                pnlActivation.Visible = False

            ElseIf ThisRow.Item("WedDat") = "01/01/1980" Then
                gsWeddingDate = ""
                glDaysLeft = -1

                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False

                pnlMain.Visible = True
                pnlCongrats.Visible = False
                pnlActivation.Visible = False

            Else
                Dim dToday As Date
                Dim tConDiff As TimeSpan
                Dim iDays As Integer

                dToday = Today()
                ' Same whole-day count as in load: today's date has no time part, and Days is
                ' negative for a past wedding.
                tConDiff = ThisRow.Item("WedDat").subtract(Today)
                iDays = tConDiff.Days

                lblDays.Text = iDays
                lblDaysToGo.Visible = True

                pnlMain.Visible = True
                pnlCongrats.Visible = False
                pnlActivation.Visible = False

                gsWeddingDate = ThisRow.Item("WedDat").ToString
                glDaysLeft = iDays

            End If 'End of date check



        End If
    End Sub

    ''' <summary>
    ''' Activates the program. It checks certain characters of the typed key, and only if every
    ''' check passes does it replace the SupActNotes row with ActFlg 'Y'. It then runs the same
    ''' Details lookup as load.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        Dim cmd As OleDbCommand
        Dim cDb As OleDbConnection
        Dim cmd2 As OleDbCommand
        Dim sSql As String
        Dim sCon As String
        Dim sKeyEntered As String

        cmd2 = New OleDbCommand()

        cDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' The stored key is the five boxes in upper case joined by hyphens, which is 29 characters
        ' when every box holds five.
        sKeyEntered = UCase(txtAct1.Text) & "-" & UCase(txtAct2.Text) & "-" & UCase(txtAct3.Text) & "-" & UCase(txtAct4.Text) & "-" & UCase(txtAct5.Text)

        ' Validate Activation Key

        If Strings.Left(txtAct1.Text, 1) <> "Y" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' This checks the last character of the first box, wherever the box ends.
        If Strings.Right(txtAct1.Text, 1) <> "4" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Mid from position 2, then Left 3, gives characters 2 to 4 of the second box. Text
        ' shorter than two characters gives an empty string, which fails the comparison.
        If Strings.Left(Mid(txtAct2.Text, 2), 3) <> "A9V" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Checks the second character of the third box.
        If Strings.Left(Mid(txtAct3.Text, 2), 1) <> "3" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Checks the fourth character of the third box.
        If Strings.Left(Mid(txtAct3.Text, 4), 1) <> "X" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The fourth box is checked only for length.
        If Len(txtAct4.Text) <> 5 Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Checks characters 3 and 4 of the fifth box.
        If Strings.Left(Mid(txtAct5.Text, 3), 2) <> "BE" Then
            MessageBox.Show("The entered Activation Key is incorrect" & Chr(13) & Chr(10) & "Please try again", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Remove existing SupactNotes record(s)
        sSql = "DELETE * FROM SupActNotes"
        ' As in btnSkip, every row is removed so that only the new one remains.
        cmd = New OleDbCommand(sSql, cDb)
        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Re-create suppact notes record
        sSql = "INSERT INTO SupActNotes (ActFlg, ActKey, ActAtt, ActExp) "
        ' ActAtt goes back to 0 and ActExp to 'N'. The ? placeholder is bound to sKeyEntered
        ' below.
        sSql = sSql & "VALUES ('Y',?,0,'N')"
        cmd = New OleDbCommand(sSql, cDb)
        cDb.Open()
        cmd2 = New OleDbCommand(sSql, cDb)
        cmd2.Parameters.AddWithValue("@ActKey", sKeyEntered)
        cmd2.ExecuteNonQuery()
        cDb.Close()

        ' Activation is OK, so check if wedding details set up
        sCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' After activation, the same Details check as in load chooses between the details panel
        ' and the main menu.
        sSql = "Select * from Details"
        Dim data_adapter2 As OleDbDataAdapter = New OleDbDataAdapter(sSql, sCon)
        Dim data_table2 As New DataTable
        data_adapter2.Fill(data_table2)
        ' Same handling as in load: with no details saved, the details panel opens.
        If data_table2.Rows.Count = 0 Then
            lblBrideGroom.Text = ""
            Me.Text = "PrireVel Wedding Planner - Wedding Details"
            pnlCongrats.Visible = True
            pnlCongrats.BringToFront()
            pnlMain.Visible = False
            pnlActivation.Visible = False
            datWedding.Value = Today()
            txtBride.Focus()

            Exit Sub
        Else

            ' Wedding Details are set up, so start up Main Menu

            Me.Text = "PrireVel Wedding Planner - Main Menu"
            Dim ThisRow As DataRow
            ThisRow = data_table2.Rows(0)

            gsBride = ThisRow.Item("Bride")
            gsGroom = ThisRow.Item("Groom")
            lblBrideGroom.Text = "Wedding of " + gsBride + " and " + gsGroom


            ' Error Checking 
            If ThisRow.Item("WedDat").ToString = "" Then
                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False
                gsWeddingDate = ""
                glDaysLeft = -1

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

            ElseIf ThisRow.Item("WedDat") = "01/01/1980" Then
                gsWeddingDate = ""
                glDaysLeft = -1

                lblDays.Text = "Date not set"
                lblDaysToGo.Visible = False

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

            Else
                Dim dToday As Date
                Dim tConDiff As TimeSpan
                Dim iDays As Integer

                dToday = Today()
                ' Same late-bound whole-day count as in load, stored in glDaysLeft and shown on
                ' lblDays.
                tConDiff = ThisRow.Item("WedDat").subtract(Today)
                iDays = tConDiff.Days

                lblDays.Text = iDays
                lblDaysToGo.Visible = True

                pnlMain.Visible = True
                pnlActivation.Visible = False
                pnlCongrats.Visible = False

                gsWeddingDate = ThisRow.Item("WedDat").ToString
                glDaysLeft = iDays

            End If 'End of date check

        End If
    End Sub

End Class
