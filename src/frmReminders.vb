' Keeps a list of reminders in the Remind table of the Jet database named by gsDBFile, and lets
' the user add, edit and delete them and pick a report to preview. Three panels share one form:
' pnlReminders holds the grid, pnlRemMnt the edit fields and pnlReminderReports the report
' choices, and each handler switches between them by setting Visible and BringToFront. mMode
' carries the choice between insert and update from btnAdd, btnEdi or a grid double-click to
' btnSave. btnSave then writes the row and calls DisplayData to reload the grid. Every database
' step builds its own adapter or connection from the same connection string.
Imports System.Data.OleDb

Public Class frmReminders

    ''' <summary>
    ''' Holds "ADD", "EDIT" or "". btnSave acts only on the first two, and DisplayData, btnBack2 and
    ''' btnSave all reset it to "".
    ''' </summary>
    Public mMode As String

    ''' <summary>
    ''' Runs each time the form gains focus, so the header follows the current global values. When
    ''' gsWeddingDate is empty the date label is blanked and glDaysLeft is not shown; a glDaysLeft
    ''' of 40 would otherwise read "(40 days to go)".
    ''' </summary>
    Private Sub frmReminders_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

    End Sub

    ''' <summary>
    ''' End stops the whole application, so any close that raises FormClosing on this form ends the
    ''' program, not just this window.
    ''' </summary>
    Private Sub frmReminders_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    ''' <summary>
    ''' DisplayData binds the grid, and the colours are applied after it.
    ''' </summary>
    Private Sub frmReminders_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sConn As String
        Dim sSQL As String
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "SELECT * FROM Remind;"
        Dim da As New OleDbDataAdapter(sSQL, sConn)
        Dim dt As New DataTable

        da.Fill(dt)

        DisplayData()

        ' Me.Controls lists only the form's direct children, so labels and buttons placed inside
        ' the panels keep their designer colours.
        Me.BackColor = Color.FromArgb(255, 240, 245)
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is Label Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Panel Then ctl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf ctl Is Button Then ctl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears the columns, rereads Remind sorted by Dat and
    ''' binds the result. The column setup below addresses columns by position (0 ID, 1 Dat, 2 Txt,
    ''' 3 Start), so it depends on SELECT * returning the table's columns in that order. It also
    ''' resets mMode, so every reload leaves the form out of add or edit mode.
    ''' </summary>
    Private Sub DisplayData()
        DataGridView1.Columns.Clear()
        Dim sConn As String
        Dim sSQL As String
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "SELECT * FROM Remind ORDER BY Dat"
        Dim da As New OleDbDataAdapter(sSQL, sConn)
        Dim dt As New DataTable
        mMode = ""
        da.Fill(dt)

        ' With no rows the grid is not rebound, and the positional column setup is skipped,
        ' because columns 0 to 3 would not exist.
        If dt.Rows.Count = 0 Then
        Else

            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.DataSource = dt

            DataGridView1.Columns(0).HeaderText = "ID"
            DataGridView1.Columns(1).HeaderText = "Date"
            DataGridView1.Columns(2).HeaderText = "Text"
            DataGridView1.Columns(3).HeaderText = "Start"

            DataGridView1.Columns(1).Width = 150
            DataGridView1.Columns(2).Width = 455

            ' ID and Start stay bound but hidden, and the visible columns are read-only, so the
            ' grid only displays data. Changes go through pnlRemMnt, and ID is still readable from
            ' Cells(0) for the edit and delete handlers.
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).Visible = False
        End If

        DataGridView1.Font = New Font("Arial", 10)
    End Sub

    ''' <summary>
    ''' Places the main menu at this form's position and size before disposing this one, so the
    ''' switch looks like one window. btnMainMenu and btnMainMenu3 repeat the same steps.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlReminders.Visible = True
        pnlReminders.BringToFront()
        pnlReminderReports.Visible = False
    End Sub

    ''' <summary>
    ''' Both pnlReminders and pnlReminderReports are left visible, with pnlReminders on top.
    ''' picBoxHELP tests pnlReminders first, so the grid's help topic is the one shown.
    ''' </summary>
    Private Sub frmReminders_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        pnlReminders.Visible = True
        pnlReminders.BringToFront()
        pnlReminderReports.Visible = True

    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The reports panel opens only when the grid has rows. pnlRemMnt is hidden as well, in case
    ''' the user arrived from the edit panel.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Reminders.  Please add a Reminder first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        pnlReminderReports.Visible = True
        pnlReminderReports.BringToFront()
        pnlReminders.Visible = False
        pnlRemMnt.Visible = False
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim ID As String

        ID = ""

        ' Column 0 is the hidden ID, so any visible cell below the header row qualifies; the row
        ' acted on is CurrentRow, not e.RowIndex.
        If e.ColumnIndex <> 0 AndAlso e.RowIndex >= 0 Then
            If DataGridView1.RowCount < 1 Then
                MessageBox.Show("There are no Reminders.  Please add a Reminder first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim ReminderID As Long
            ' Convert.ToInt16 throws OverflowException for an ID above 32767, so IDs must stay
            ' within Int16 range for this to work.
            ReminderID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value)

            Dim sConn As String
            Dim sSQL As String
            Dim da As OleDbDataAdapter
            Dim dt As DataTable
            Dim dr As DataRow

            sConn = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                & "Data Source=" & gsDBFile & ";" _
                & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            sSQL = "Select * from Remind WHERE ID = " & ReminderID

            da = New OleDbDataAdapter(sSQL, sConn)
            dt = New DataTable
            da.Fill(dt)
            ' Rows(0) assumes the ID still exists. If the row is gone, the table is empty and this
            ' throws.
            dr = dt.Rows(0)

            datReminder.Value = dr("Dat")
            txtReminder.Text = dr("Txt")
            ' Start and the checkbox are inverses: "Y" (show at start) leaves chkDontShow
            ' unchecked, and any other value checks it. btnSave maps the box back the same way,
            ' checked to "N" and unchecked to "Y".
            If dr("Start") = "Y" Then
                chkDontShow.Checked = False
            Else
                chkDontShow.Checked = True
            End If
            mMode = "EDIT"

            pnlRemMnt.Visible = True
            pnlRemMnt.BringToFront()
            pnlReminders.Visible = False
            pnlReminderReports.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A new reminder defaults to today, empty text and shown at start. The form is not cleared
    ''' anywhere else, so these defaults replace whatever the last edit left.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        mMode = "ADD"
        datReminder.Value = Today
        txtReminder.Text = ""
        chkDontShow.Checked = False

        pnlRemMnt.Visible = True
        pnlRemMnt.BringToFront()
        pnlReminders.Visible = False
        pnlReminderReports.Visible = False

    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        mMode = ""
        pnlReminders.Visible = True
        pnlReminders.BringToFront()
        pnlRemMnt.Visible = False
        pnlReminderReports.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the current grid row into the edit panel in the same way as a double-click. An ID of 0
    ''' is treated as no selection.
    ''' </summary>
    Private Sub btnEdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdi.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Reminder.  Please add a Reminder first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ReminderID As Long
        Dim sConn As String
        Dim sSQL As String
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim dr As DataRow


        If Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value) <> 0 Then
            ReminderID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value)
        Else
            MessageBox.Show("Please select the Reminder you wish to edit.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                & "Data Source=" & gsDBFile & ";" _
                & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "Select * from Remind WHERE ID = " & ReminderID

        da = New OleDbDataAdapter(sSQL, sConn)
        dt = New DataTable
        da.Fill(dt)
        dr = dt.Rows(0)

        datReminder.Value = dr("Dat")
        txtReminder.Text = dr("Txt")
        If dr("Start") = "Y" Then
            chkDontShow.Checked = False
        Else
            chkDontShow.Checked = True
        End If
        mMode = "EDIT"

        pnlRemMnt.Visible = True
        pnlRemMnt.BringToFront()
        pnlReminders.Visible = False
        pnlReminderReports.Visible = False
    End Sub

    ''' <summary>
    ''' The checkbox is turned into the stored Start flag first, so both branches write the same
    ''' value.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sStart As String
        If chkDontShow.Checked = True Then
            sStart = "N"
        Else
            sStart = "Y"
        End If

        If mMode = "ADD" Then
            Dim da As New OleDbCommand
            Dim con As Object
            Dim sSQL As String
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            sSQL = "INSERT INTO Remind (Dat, Txt, Start) VALUES (?, ?, ?)"
            con.Open()
            da = New OleDbCommand(sSQL, con)
            ' OLE DB uses positional ? markers and ignores the parameter names, so the
            ' AddWithValue calls must stay in the same order as Dat, Txt, Start in the SQL. The
            ' date is stored as CStr of the picker value, which follows the current culture's date
            ' format.
            da.Parameters.AddWithValue("@Dat", CStr(datReminder.Value))
            da.Parameters.AddWithValue("@Txt", txtReminder.Text)
            da.Parameters.AddWithValue("@Start", sStart)
            da.ExecuteNonQuery()
            con.Close()
            MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
            mMode = ""
            pnlReminders.Visible = True
            pnlReminders.BringToFront()
            pnlRemMnt.Visible = False
            pnlReminderReports.Visible = False
            DisplayData()

        ElseIf mMode = "EDIT" Then
            Dim da As New OleDbCommand
            Dim con As Object
            Dim sSQL As String
            con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
            & "Data Source=" & gsDBFile & ";" _
            & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            ' The target ID is read from the grid's CurrentRow when Save is clicked, not kept from
            ' when the edit began. The grid panel is hidden while editing, which leaves CurrentRow
            ' where the user picked it.
            sSQL = "Update Remind SET Dat = ?, Txt = ?, Start = ? WHERE ID = " _
            & Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value) & ";"
            con.Open()
            da = New OleDbCommand(sSQL, con)
            da.Parameters.AddWithValue("@Dat", CStr(datReminder.Value))
            da.Parameters.AddWithValue("@Txt", txtReminder.Text)
            da.Parameters.AddWithValue("@Start", sStart)
            da.ExecuteNonQuery()
            con.Close()
            MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
            mMode = ""
            pnlReminders.Visible = True
            pnlReminders.BringToFront()
            pnlRemMnt.Visible = False
            pnlReminderReports.Visible = False
            DisplayData()
        End If

        ' Also clears mMode when neither branch ran, so a stale mode cannot carry over to the next
        ' Save.
        mMode = ""

    End Sub

    Private Sub btnMainMenu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu3.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes the current grid row after a Yes/No confirmation, then calls DisplayData so the grid
    ''' no longer shows the removed row.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Reminders.  Please add a Reminder first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim da As OleDbCommand
        Dim con As Object
        Dim sSQL As String
        Dim ReminderID As Long

        If Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value) <> 0 Then
            ReminderID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value)
        Else
            MessageBox.Show("Please select the reminder you wish to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete this reminder?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ReminderID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(0).Value)

        da = New OleDbCommand
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" _
        & "Data Source=" & gsDBFile & ";" _
        & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' Jet SQL accepts the DELETE * FROM form, and the WHERE clause on ID limits the delete to
        ' one row.
        sSQL = "DELETE * FROM Remind WHERE ID = " & ReminderID
        con.Open()
        da = New OleDbCommand(sSQL, con)
        da.ExecuteNonQuery()
        con.Close()
        DisplayData()

    End Sub

    ''' <summary>
    ''' Picks the help topic from the first visible panel, testing pnlReminders, then pnlRemMnt,
    ''' then pnlReminderReports. If none is visible, no help opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        Dim sHelpIndex As String
        HelpProvider1.HelpNamespace = gsHelpFile

        If pnlReminders.Visible = True Then
            sHelpIndex = "topic files\rem.htm"
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, sHelpIndex)
        ElseIf pnlRemMnt.Visible = True Then
            sHelpIndex = "topic files\addrem.htm"
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, sHelpIndex)
        ElseIf pnlReminderReports.Visible = True Then
            sHelpIndex = "topic files\remreps.htm"
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, sHelpIndex)
        End If
    End Sub


    ''' <summary>
    ''' Each checked option sets gsReportFile and clears gsFormula before a new frmPreview is
    ''' created and shown, so the globals are set before the preview exists. The Ifs are
    ''' independent: one preview opens for each checked option, and none opens if no option is
    ''' checked.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If radAll.Checked = True Then

            gsReportFile = "reminders.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If radWeek.Checked = True Then

            gsReportFile = "reminders1.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If radWeek2.Checked = True Then

            gsReportFile = "reminders2.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If radWeek3.Checked = True Then

            gsReportFile = "reminders3.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

        If radWeek4.Checked = True Then

            gsReportFile = "reminders4.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If

    End Sub

End Class
