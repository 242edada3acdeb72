' Shows and edits the wedding countdown calendar kept in the CountdownCalendar table of the
' database named by gsDBFile. FillGrid loads rows into DataGridView1, filtered by the date-range
' option and the incomplete check box, and every filter change calls it again. Editing is a mode:
' the update button unlocks the grid, and the save button calls sbSaveData, which deletes the
' stored record of each row shown, inserts every row afresh and then reloads. Printing passes a
' report file name and a selection formula to a preview form through shared globals, and the
' delete button removes one stored line at once.
Imports System.Data.OleDb
Imports System.Globalization
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCountdownCalendar
    ' Countdown Calendar
    ' Used to be in access
    Dim mdFirstDate As Date
    Dim mdLastDate As Date
    Dim miMonths As Integer

    Private Sub frmCountdownCalendar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, not just the first, so changes made elsewhere to the shared
        ' names, date and day count show on return; an empty wedding date blanks the second label.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    Private Sub frmCountdownCalendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this form ends the whole program: No cancels the close, and Yes stops everything
        ' through End, so any other open forms go too.
        Dim result = MessageBox.Show("Are you sure you wish to exit PrireVel for Wedding Planners?" & vbCrLf & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then
            e.Cancel = True
        Else
            End
        End If
    End Sub


    Private Sub frmCountdownCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Colour the controls the same as on the main screen
        Dim cntrl As Control
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only direct children of the form are recoloured; controls inside the panels keep their
        ' own colours.
        For Each cntrl In Me.Controls
            If TypeOf cntrl Is Label Then cntrl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf cntrl Is Panel Then cntrl.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf cntrl Is Button Then cntrl.BackColor = Color.FromArgb(194, 194, 194)
        Next
    End Sub


    ''' <summary>
    ''' Rebuilds the grid from the database on each call by replacing the data source, so unsaved
    ''' grid edits are dropped; the column indexes below assume the table returns at least nine
    ''' columns in this order: id, date, auto/user, source, task, two hidden ones, completion flag
    ''' C, notes.
    ''' </summary>
    Public Sub FillGrid()
        Dim my_string As String
        Dim adapter As OleDbDataAdapter
        Dim pers_table As DataTable
        Dim dsn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim inclusive As String
        If chkIncomplete.Checked Then
            inclusive = "Y"
        Else
            inclusive = "N"
        End If


        ' With the range option the two pickers bound the rows, both ends included through
        ' Between; either way only rows with CCInclude 'Y' are shown.
        If optSelMon.Checked Then
            ' sort from 1/9 to 30/11 for instance
            Dim sFrom As String = datFromDat.Value.ToShortDateString()
            Dim sTo As String = datToDat.Value.ToShortDateString()

            ' Checked means incomplete lines only, so this query also drops rows whose CCComFlg is
            ' 'Y'.
            If inclusive = "Y" Then
                my_string = "SELECT * FROM(CountdownCalendar) WHERE (((CountdownCalendar.[CCDate]) Between format ('" & sFrom & "', 'dd/mm/yyyy') AND format ('" & sTo & "', 'dd/mm/yyyy')) AND ((CountdownCalendar.CCInclude)='Y'))  AND CCComFlg <> 'Y' ORDER BY CountdownCalendar.CCDate;"

            Else
                my_string = "SELECT * FROM(CountdownCalendar) WHERE (((CountdownCalendar.[CCDate]) Between format ('" & sFrom & "', 'dd/mm/yyyy') AND format ('" & sTo & "', 'dd/mm/yyyy')) AND ((CountdownCalendar.CCInclude)='Y')) ORDER BY CountdownCalendar.CCDate;"
            End If
        Else
            If inclusive = "Y" Then
                my_string = "SELECT * FROM(CountdownCalendar) WHERE CCDate > 30/12/1899 AND (CountdownCalendar.CCInclude)='Y' AND CCComFlg <> 'Y' ORDER BY CountdownCalendar.CCDate"
            Else
                my_string = "SELECT * FROM(CountdownCalendar) WHERE CCDate > 30/12/1899 AND (CountdownCalendar.CCInclude)='Y' ORDER BY CountdownCalendar.CCDate"
            End If
        End If

        'order by the date field
        adapter = New OleDbDataAdapter(my_string, dsn)
        pers_table = New DataTable
        adapter.Fill(pers_table)
        DataGridView1.DataSource = pers_table

        DataGridView1.Font = New Font("Arial", 10)
        ' Columns 0, 2, 3, 5 and 6 stay in the table while hidden, because sbSaveData reads id,
        ' auto/user and source back from cells 0, 2 and 3.
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(2).Visible = False
        DataGridView1.Columns(3).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(0).HeaderText = "id"
        DataGridView1.Columns(1).HeaderText = "Date"
        DataGridView1.Columns(2).HeaderText = "auto/user"
        DataGridView1.Columns(3).HeaderText = "source"

        DataGridView1.Columns(4).HeaderText = "Task"
        DataGridView1.Columns(7).HeaderText = "C"
        DataGridView1.Columns(8).HeaderText = "Notes"
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(4).Width = 400
        DataGridView1.Columns(7).Width = 40
        DataGridView1.Columns(8).Width = 350
        ' The completion column is never typed into; DataGridView1_CellDoubleClick toggles it
        ' between Y and N in edit mode.
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(8).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ' The grid starts read-only; btnUpdate_Click unlocks it.
        DataGridView1.ReadOnly = True
    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        ' The main menu takes this form's position and size so it appears in the same place, and
        ' then this form is disposed.
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Returns from the reports panel to the calendar panel by showing one and hiding the
        ' other; picBoxHELP_Click picks its topic by which panel is visible.
        pnlCountdownCalendar.Visible = True
        pnlCountdownCalendar.BringToFront()
        pnlReports.Visible = False
    End Sub

    Private Sub frmCountdownCalendar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Both panels are left visible, with the calendar panel on top.
        pnlCountdownCalendar.Visible = True
        pnlCountdownCalendar.BringToFront()
        pnlReports.Visible = True
    End Sub


    ''' <summary>
    ''' Same steps as btnMainMenu2_Click.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves by replacing rather than updating. The first pass deletes the stored record of each
    ''' grid row that has a task, a date and a numeric non-zero id. The second pass inserts every
    ''' grid row with a task and a date as a new record, so saved lines get new ids. A row lacking a
    ''' task or date is neither deleted nor written back, so its stored record keeps its old values.
    ''' </summary>
    Public Sub sbSaveData()
        Dim sInsertSQL As String
        Dim mycon As Object
        Dim lIns As Long
        Dim lrow As Decimal
        Dim auto_user As Object, auto_source As String, CCautotext As Object
        Dim CC_date As String
        Dim CC_notes, lDummy As String
        Dim d_date As Date
        Dim command As OleDb.OleDbCommand

        'first save any lines needing deletion
        lrow = 0
        Dim dcon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        For Each row As DataGridViewRow In DataGridView1.Rows
            auto_user = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(2).Value)
            CC_date = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(1).Value) 'date
            CCautotext = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(4).Value) 'task
            If CCautotext <> "" And CC_date <> "" Then
                d_date = Convert.ToDateTime(CC_date)
                ' A row typed into the grid has no id, so lIns stays 0 and no delete runs for it;
                ' it is still inserted in the second pass.
                If IsNumeric(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(0).Value) Then
                    lIns = DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(0).Value 'id
                Else
                    lIns = 0
                End If

                If lIns <> 0 Then
                    sInsertSQL = "DELETE * FROM(CountdownCalendar) WHERE CCID = " & lIns
                    ' The connection is opened and closed around each delete, one statement per
                    ' row.
                    dcon.Open()

                    command = New OleDbCommand(sInsertSQL, dcon)
                    command.ExecuteNonQuery()
                    dcon.Close()
                End If
            End If

            lrow += 1
        Next


        'now save any new lines or amends
        lrow = 0
        Dim com = New OleDbCommand()

        mycon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Sorting by id reorders the grid before the insert pass, so records go in by ascending
        ' old id; rows are then read by position through lrow.
        DataGridView1.Sort(DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)
        For Each row As DataGridViewRow In DataGridView1.Rows
            auto_user = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(2).Value)
            auto_source = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(3).Value)
            CC_date = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(1).Value)
            CCautotext = Convert.ToString(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(4).Value)
            ' CC_notes carries the completion flag, not notes, and a null cell is stored as 'N';
            ' lDummy carries the notes text from cell 8, and a null or Nothing value is stored as
            ' an empty string.
            If Convert.IsDBNull(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(7).Value) Then
                CC_notes = "N"
            Else
                CC_notes = DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(7).Value 'N or Y
            End If
            If Convert.IsDBNull(DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(8).Value) Then
                lDummy = ""
            Else
                lDummy = DataGridView1.Rows(Convert.ToInt32(lrow)).Cells.Item(8).Value
            End If
            If lDummy = Nothing Then
                lDummy = ""
            End If
            If CCautotext <> "" And CC_date <> "" Then
                d_date = Convert.ToDateTime(CC_date)

                ' Every inserted line gets CCInclude 'Y', so it passes the include filter in
                ' FillGrid; the six ? markers are matched by position, so the AddWithValue calls
                ' must stay in the column order listed.
                sInsertSQL = "INSERT INTO CountdownCalendar (CCDate, CCAutoUser, CCText, CCInclude, CCComFlg, CCNotes, CCAutoSource) " & _
                "VALUES (?, ?, ?, 'Y', ?, ?, ?)"

                mycon.Open()
                com = New OleDbCommand(sInsertSQL, mycon)
                com.Parameters.AddWithValue("?", d_date)
                com.Parameters.AddWithValue("?", auto_user.ToString)
                com.Parameters.AddWithValue("?", CCautotext)
                com.Parameters.AddWithValue("?", CC_notes)
                com.Parameters.AddWithValue("?", lDummy)
                com.Parameters.AddWithValue("?", auto_source)
                com.ExecuteNonQuery()
                mycon.Close()

            End If

            lrow += 1
        Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
        ' Reloading shows the new ids the inserts created and applies the current filters again.
        FillGrid()

    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' View the HELP document
        HelpProvider1.HelpNamespace = gsHelpFile
        ' The calendar panel is checked first, so when both panels are visible, as after Shown,
        ' the calendar topic opens.
        If pnlCountdownCalendar.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\cal.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\calprint.htm")
        End If
    End Sub

    Private Sub btnPrintMonth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintMonth.Click
        Dim frm As frmPreview
        ' An empty grid stops this report before any formula is built.
        If DataGridView1.RowCount = 0 Then
            MessageBox.Show("There is no data to print.", "PrireVel Wedding Planner", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The selection formula mirrors the grid filter in the report's own syntax, quoting the
        ' picker text as shown on screen; for example, all time with the incomplete box checked
        ' gives the fixed-date clause followed by AND {CountdownCalendar.CCComFlg} = 'N'.
        If optSelMon.Checked = True Then
            gsFormula = "{CountdownCalendar.CCDate} >= cdate(" & Chr(34) & datFromDat.Text & Chr(34) & ") and {CountdownCalendar.CCDate} <= cdate(" & Chr(34) & datToDat.Text & Chr(34) & ")"
        Else
            gsFormula = "{CountdownCalendar.CCDate} > cdate(" & Chr(34) & "01/01/2000" & Chr(34) & ")"
        End If

        If chkIncomplete.Checked Then
            gsFormula = gsFormula & " AND {CountdownCalendar.CCComFlg} = 'N'"
        End If

        ' The shared report name and formula are set before the preview form is created and shown.
        gsReportFile = "calmonth.rpt"
        frm = New frmPreview
        frm.Show()
    End Sub

    ''' <summary>
    ''' Builds the same formula as btnPrintMonth_Click, but uses a different report file and has no
    ''' empty-grid check.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Dim frm As frmPreview
        gsReportFile = "calallmonth.rpt"
        If optSelMon.Checked = True Then
            gsFormula = "{CountdownCalendar.CCDate} >= cdate(" & Chr(34) & datFromDat.Text & Chr(34) & ") and {CountdownCalendar.CCDate} <= cdate(" & Chr(34) & datToDat.Text & Chr(34) & ")"
        Else
            gsFormula = "{CountdownCalendar.CCDate} > cdate(" & Chr(34) & "01/01/2000" & Chr(34) & ")"
        End If

        If chkIncomplete.Checked Then
            gsFormula = gsFormula & " AND {CountdownCalendar.CCComFlg} = 'N'"
        End If
        frm = New frmPreview
        frm.Show()
    End Sub

    ''' <summary>
    ''' Enters edit mode only when there are rows; the main-menu and month-print buttons stay
    ''' disabled until btnSaver_Click saves and restores them.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If DataGridView1.RowCount = 0 Then Exit Sub
        btnSaver.Enabled = True
        btnSaver.Visible = True
        btnUpdate.Visible = False
        btnUpdate.Enabled = False
        DataGridView1.ReadOnly = False
        ' The completion column stays locked in edit mode and changes only by double-click.
        DataGridView1.Columns.Item(7).ReadOnly = True
        btnMainMenu.Enabled = False
        btnPrintMonth.Enabled = False
        btnDeleteLine.Enabled = True
        btnDeleteLine.Visible = True
        btnPrint.Visible = False
    End Sub

    Private Sub btnSaver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaver.Click
        ' Saving runs before the buttons are restored, and sbSaveData ends by reloading through
        ' FillGrid, which leaves the grid read-only again.
        sbSaveData()
        btnSaver.Enabled = False
        btnSaver.Visible = False
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        DataGridView1.ReadOnly = True
        btnMainMenu.Enabled = True
        btnPrintMonth.Enabled = True
        btnDeleteLine.Enabled = False
        btnDeleteLine.Visible = False
        btnPrint.Visible = True
    End Sub

    Private Sub btnDeleteLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteLine.Click
        Dim response As DialogResult
        If DataGridView1.RowCount <= 1 Then
            MessageBox.Show("There are no entries.  Please add an entry first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' Column 2 holds the auto/user marker, and only an exact AUTO value is protected.
            Dim sAuto = Convert.ToString(DataGridView1.CurrentRow.Cells.Item(2).Value)
            ' Rows marked AUTO cannot be removed.
            If sAuto.ToString = "AUTO" Then
                MessageBox.Show("Automatic entries cannot be deleted.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            response = MessageBox.Show("Are you sure you wish to delete the current line?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.Yes Then
                ' The stored line is deleted now, because Save only replaces the lines still in
                ' the grid. A line not saved yet has no id, and nothing is deleted for it.
                Dim dcon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + gsDBFile + ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
                Dim command As New OleDbCommand("DELETE * FROM CountdownCalendar WHERE CCID = ?", dcon)
                command.Parameters.AddWithValue("?", Val(Convert.ToString(DataGridView1.CurrentRow.Cells.Item(0).Value)))
                dcon.Open()
                command.ExecuteNonQuery()
                dcon.Close()
                ' Deleting the bound DataRowView removes the line from the grid's table too, so
                ' the next save neither deletes nor reinserts it.
                CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).Delete()

            End If
        End If
    End Sub

    Private Sub optSelMon_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optSelMon.CheckedChanged
        ' Enables the pickers only for the range option and then queries again;
        ' optAllTim_CheckedChanged does the mirror image.
        If optSelMon.Checked = True Then
            datFromDat.Enabled = True
            datToDat.Enabled = True
        Else
            datFromDat.Enabled = False
            datToDat.Enabled = False
        End If
        FillGrid()
    End Sub

    Private Sub optAllTim_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optAllTim.CheckedChanged
        If optAllTim.Checked = True Then
            datFromDat.Enabled = False
            datToDat.Enabled = False
        Else
            datFromDat.Enabled = True
            datToDat.Enabled = True
        End If
        FillGrid()
    End Sub

    ''' <summary>
    ''' Each picker change queries again at once, so changing a date while editing drops unsaved
    ''' edits.
    ''' </summary>
    Private Sub datFromDat_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles datFromDat.ValueChanged
        FillGrid()
    End Sub

    Private Sub datToDat_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles datToDat.ValueChanged
        FillGrid()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Acts only in edit mode and on a real row of the C column: null becomes N, Y and N swap,
        ' and any other value is left as it is.
        If DataGridView1.ReadOnly = True Then Exit Sub
        If e.ColumnIndex = 7 AndAlso e.RowIndex >= 0 Then
            If Convert.IsDBNull(DataGridView1.CurrentRow.Cells.Item(7).Value) Then
                DataGridView1.CurrentRow.Cells.Item(7).Value = "N"
            ElseIf DataGridView1.CurrentRow.Cells.Item(7).Value = "Y" Then
                DataGridView1.CurrentRow.Cells.Item(7).Value = "N"
            ElseIf DataGridView1.CurrentRow.Cells.Item(7).Value = "N" Then
                DataGridView1.CurrentRow.Cells.Item(7).Value = "Y"
            End If
        End If
    End Sub

    Private Sub chkIncomplete_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIncomplete.CheckedChanged
        ' Toggling the incomplete filter queries again through FillGrid.
        FillGrid()
    End Sub


End Class
