' Runs the guest screen of a wedding planner by swapping stacked panels: the guest list, guest
' notes, table setup, seating plan, seating-plan notes and reports. Each handler builds a Jet
' connection string from gsDBFile, reads or replaces rows in GuestNotes, TabSetup, Guests or
' SeatNotes, fills the controls, then shows one panel and hides others. The table count and seats
' per table saved in TabSetup are copied into the shared glTables and glSeats. The seating grid's
' formatting check compares each table number against glTables. Report buttons set gsReportFile
' and gsFormula before opening a preview form, and Main Menu buttons hand the window's bounds back
' to frmMainMenu.
Imports System.Data.OleDb

Partial Public Class frmGuests
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so other code can reach it; the handlers here only clear it to an empty string when
    ''' the user backs out or saves table setup.
    ''' </summary>
    Public mMode As String

    'Help button -----------------------------------------------------
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The help file is read from gsHelpFile on every click, so it follows that value's current
        ' setting. The topic comes from the first visible panel in this order, so if several
        ' panels are visible the earlier one wins. If none is visible, no help opens.
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlGuests.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\guests.htm")
        ElseIf pnlExport.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\expguests.htm")
        ElseIf pnlGuestMnt.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\addguests.htm")
        ElseIf pnlGuestNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\guestnotes.htm")
        ElseIf pnlGuestReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\guestreps.htm")
        ElseIf pnlTableSetup.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\seatsetup.htm")
        ElseIf pnlSeatingPlan.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\seat.htm")
        ElseIf pnlSeatingPlanNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\seatnotes.htm")
        ElseIf pnlSeatingPlanReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\seatreps.htm")
        End If
    End Sub
    'View Guest Notes button -----------------------------------------
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click

        ' CurrentRow is Nothing on an empty grid, so this guard must come before any cell is read
        ' below.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim myAdapter2 As OleDbDataAdapter
        Dim sSQL2 As String
        Dim sConn2 As String
        Dim myData2 As DataTable
        Dim mGuestID As Long

        ' Cells(11) holds the guest ID, and a zero is taken to mean no guest is selected.
        ' Convert.ToInt16 limits the ID to -32768..32767 even though mGuestID is a Long, so an ID
        ' such as 40000 raises OverflowException here.
        If Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value) <> 0 Then
            mGuestID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)
        Else
            MessageBox.Show("Please select the Guest you wish to edit.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Cells(1) is the guest's name, shown as the heading of the notes panel.
        lblGuestNam.Text = DataGridView1.CurrentRow.Cells(1).Value

        ' Fill opens and closes this connection itself, so no explicit Open or Close is needed for
        ' reads.
        sConn2 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' mGuestID is a number, so it is joined straight into the WHERE clause; for ID 7 the text
        ' becomes "Select * from GuestNotes WHERE GuestID = 7".
        sSQL2 = "Select * from GuestNotes WHERE GuestID = " & mGuestID
        myAdapter2 = New OleDbDataAdapter(sSQL2, sConn2)
        myData2 = New DataTable
        myAdapter2.Fill(myData2)

        ' Only the first matching notes row is shown. The Else branch blanks the box so notes from
        ' the previously viewed guest do not carry over to a guest who has none.
        If myData2.Rows.Count <> 0 Then
            Dim myRow2 As DataRow
            myRow2 = myData2.Rows(0)
            txtNotes.Text = myRow2.Item("Notes")
        Else
            txtNotes.Text = ""
        End If

        ' Panels overlap, so each switch both makes the target visible and brings it to the front,
        ' then hides the panels it was reached from.
        pnlGuestNotes.Visible = True
        pnlGuestNotes.BringToFront()
        pnlGuests.Visible = False
        pnlGuestMnt.Visible = False

    End Sub
    'Main Menu button ------------------------------------------------
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        ' The menu form takes this form's position and size so it appears in the same place. This
        ' form is then disposed rather than hidden, so it is rebuilt the next time it is opened.
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub
    'Seating Plan button ---------------------------------------------
    Private Sub btnSeatingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeatingPlan.Click

        ' The plan is built only when the guest grid has at least one row; the same guard as the
        ' notes button.
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim myAdapter As OleDbDataAdapter, myAdapter2 As OleDbDataAdapter
        Dim sSQL As String, sSQL2 As String
        Dim sConn As String
        Dim myData As DataTable, myData2 As DataTable

        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Table setup must exist before a plan can be shown. If TabSetup is empty, the user is
        ' sent to the table setup panel and the plan is not loaded. btnNext_Click later calls back
        ' into this handler once a row has been saved.
        sSQL = "Select * from TabSetup"
        myAdapter = New OleDbDataAdapter(sSQL, sConn)
        Dim myRow As DataRow
        myData = New DataTable
        myAdapter.Fill(myData)

        If myData.Rows.Count = 0 Then
            pnlTableSetup.Visible = True
            pnlTableSetup.BringToFront()
            pnlGuests.Visible = False
            Exit Sub
        Else
            myRow = myData.Rows(0)
            ' Only the first TabSetup row is used. Its values go into the shared glTables and
            ' glSeats, which grdSeatingPlan_CellFormatting uses to reject table numbers above
            ' glTables.
            glTables = myRow.Item("TabNum")
            glSeats = myRow.Item("MaxGuest")
        End If

        sConn = Nothing

        lblNosTables.Text = "Number of tables: " & glTables
        lblGuestsPerTable.Text = "Maximum guests per table: " & glSeats

        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Only guests marked 'Y' for both Attending and AttBrek are listed. The column order here
        ' fixes the indexes 0 to 5 used below and in the formatting handler, where index 5 is
        ' TblNo.
        sSQL2 = "Select GuestID, GstKey, GstNam, Head, Friend, TblNo from Guests WHERE Attending = 'Y' AND AttBrek = 'Y'"
        myAdapter2 = New OleDbDataAdapter(sSQL2, sConn)
        myData2 = New DataTable
        myAdapter2.Fill(myData2)

        ' When no guest matches, DataSource is not reassigned, so the grid keeps whatever it was
        ' last bound to.
        If myData2.Rows.Count <> 0 Then
            grdSeatingPlan.DataSource = myData2
            grdSeatingPlan.Columns.Item(0).HeaderText = "GuestID"
            grdSeatingPlan.Columns.Item(1).HeaderText = "Key"
            grdSeatingPlan.Columns.Item(2).HeaderText = "Name"
            grdSeatingPlan.Columns.Item(3).HeaderText = "Head of family"
            grdSeatingPlan.Columns.Item(4).HeaderText = "Friend of"
            grdSeatingPlan.Columns.Item(5).HeaderText = "Table no."
            grdSeatingPlan.Columns.Item(1).Width = 50
            grdSeatingPlan.Columns.Item(2).Width = 263
            grdSeatingPlan.Columns.Item(3).Width = 263
            grdSeatingPlan.Columns.Item(4).Width = 220
            grdSeatingPlan.Columns.Item(5).Width = 100
            ' Columns 0 to 4 are made read-only, leaving only the table number (index 5) editable.
            ' The GuestID column stays bound but is hidden.
            grdSeatingPlan.Columns.Item(0).ReadOnly = True
            grdSeatingPlan.Columns.Item(1).ReadOnly = True
            grdSeatingPlan.Columns.Item(2).ReadOnly = True
            grdSeatingPlan.Columns.Item(3).ReadOnly = True
            grdSeatingPlan.Columns.Item(4).ReadOnly = True
            grdSeatingPlan.Columns.Item(0).Visible = False
            grdSeatingPlan.Font = New Font("Arial", 10)
        End If

        sConn = Nothing

        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlGuests.Visible = False
        pnlGuestMnt.Visible = False
    End Sub
    'Table Setup button ----------------------------------------------
    Private Sub btnTableSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableSetup.Click
        Dim myAdapter As OleDbDataAdapter
        Dim sSQL As String
        Dim sConn As String
        Dim myData As DataTable

        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Pre-fills the setup boxes from the first TabSetup row and refreshes glTables and glSeats
        ' from them. An empty table leaves both boxes blank and the shared values unchanged.
        sSQL = "Select * from TabSetup"
        myAdapter = New OleDbDataAdapter(sSQL, sConn)
        myData = New DataTable
        myAdapter.Fill(myData)

        If myData.Rows.Count = 0 Then
            txtNosTab.Text = ""
            txtMaxTab.Text = ""
        Else
            Dim myRow As DataRow
            myRow = myData.Rows(0)
            txtNosTab.Text = myRow.Item("TabNum")
            txtMaxTab.Text = myRow.Item("MaxGuest")
            ' The globals are set from the box text rather than from the row, so they match
            ' exactly what the user sees.
            glTables = txtNosTab.Text
            glSeats = txtMaxTab.Text
        End If

        pnlTableSetup.Visible = True
        pnlTableSetup.BringToFront()
        pnlSeatingPlan.Visible = False
    End Sub
    'Main Menu button ------------------------------------------------
    Private Sub btnMainMenu7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu7.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub
    'Seat Plan Reports button ----------------------------------------
    Private Sub btnSeatReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeatReports.Click

        Dim myAdapter As OleDbDataAdapter
        Dim sSQL As String
        Dim sConn As String
        Dim myData As DataTable

        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Lists each distinct table number across all guests, not only those attending, in
        ' ascending order, as the choices for cboTable.
        sSQL = "SELECT distinct TblNo FROM Guests ORDER BY TblNo;"
        myAdapter = New OleDbDataAdapter(sSQL, sConn)
        myData = New DataTable
        myAdapter.Fill(myData)

        ' DisplayMember and ValueMember are both TblNo, so the shown text and the selected value
        ' are the same table number.
        cboTable.DataSource = myData
        cboTable.DisplayMember = "TblNo"
        cboTable.ValueMember = "TblNo"

        pnlSeatingPlanReports.Visible = True
        pnlSeatingPlanReports.BringToFront()
        pnlSeatingPlan.Visible = False

        pnlSeatingPlan.Visible = False
        ' The seating report option starts selected, and the table picker is cleared and disabled;
        ' this handler never enables it.
        radSeat.Checked = True
        cboTable.Text = ""
        cboTable.Enabled = False

    End Sub
    'Seating Plan Notes button ---------------------------------------
    Private Sub btnSeatNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeatNotes.Click
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim sSQL As String
        Dim sConn As String
        Dim myData As DataTable

        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' SeatNotes is treated as holding one row: the first row's Notes fills the box, and an
        ' empty table leaves the box blank.
        sSQL = "Select * from SeatNotes"
        myAdapter = New OleDb.OleDbDataAdapter(sSQL, sConn)
        myData = New DataTable
        myAdapter.Fill(myData)

        If myData.Rows.Count <> 0 Then
            Dim myRow As DataRow
            myRow = myData.Rows(0)
            txtSeatPlanNotes.Text = myRow.Item("Notes")
        Else
            txtSeatPlanNotes.Text = ""
        End If

        pnlSeatingPlanNotes.Visible = True
        pnlSeatingPlanNotes.BringToFront()
        pnlSeatingPlan.Visible = False
    End Sub
    'Back button -----------------------------------------------------
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Returns to the guest list. BringToFront puts it above any panel this handler does not
        ' hide.
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlExport.Visible = False
        pnlSeatingPlan.Visible = False
    End Sub
    'Next or Save button ---------------------------------------------
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'Validate
        If txtNosTab.Text = "" Then
            ' The checks run in order: blank first, then numeric. Each moves focus to the failing
            ' box before the message, so the user lands there after dismissing it. IsNumeric
            ' accepts text such as "12", "-3" or "2.5" and rejects "twelve".
            txtNosTab.Focus()
            MessageBox.Show("Please enter the number of tables.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtMaxTab.Text = "" Then
            txtMaxTab.Focus()
            MessageBox.Show("Please enter the maximum number of guests to a table.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not (IsNumeric(txtNosTab.Text)) Then
            txtNosTab.Focus()
            MessageBox.Show("The number of tables must be numeric.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not (IsNumeric(txtMaxTab.Text)) Then
            txtMaxTab.Focus()
            MessageBox.Show("The maximum number of guests to a table must be numeric.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sSQL As String
        Dim myCMD As New OleDbCommand
        ' Declared as Object, so Open, BeginTransaction and Close are late-bound calls resolved at
        ' run time.
        Dim myCONN As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' TabSetup is kept to a single row: the old row is deleted, then the new one is inserted,
        ' in one transaction, so a failed insert leaves the old row.
        sSQL = "DELETE * FROM TabSetup"
        ' The connection must be open before BeginTransaction. If any step throws before Commit,
        ' the Finally block closes the connection, which rolls back the pending transaction. The
        ' exception then propagates, so the success message and the panel switch below are
        ' skipped.
        myCONN.Open()
        Dim myTrans As OleDbTransaction = myCONN.BeginTransaction()
        Try
        myCMD = New OleDbCommand(sSQL, myCONN, myTrans)
        myCMD.ExecuteNonQuery()

        sSQL = "INSERT INTO TabSetup (TabNum, MaxGuest) VALUES (?, ?)"
        myCMD = New OleDbCommand(sSQL, myCONN, myTrans)
        ' OleDb binds '?' placeholders by position, so the order of these two AddWithValue calls
        ' must match the column order in the INSERT. The names are only labels, and the text
        ' values are passed as strings for Jet to convert.
        myCMD.Parameters.AddWithValue("@TabNum", txtNosTab.Text)
        myCMD.Parameters.AddWithValue("@MaxGuest", txtMaxTab.Text)
        myCMD.ExecuteNonQuery()
        myTrans.Commit()
        Finally
        myCONN.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        mMode = ""
        ' After a successful save, the globals and labels are refreshed from the boxes, so the
        ' plan reflects the new limits without rereading TabSetup.
        glTables = txtNosTab.Text
        glSeats = txtMaxTab.Text
        lblNosTables.Text = "Number of tables: " & glTables
        lblGuestsPerTable.Text = "Maximum guests per table: " & glSeats

        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlExport.Visible = False
        pnlTableSetup.Visible = False
        ' Reruns the seating-plan load with the same sender and event arguments. TabSetup now has
        ' a row, so that handler rebinds the grid instead of returning to setup, and TotalColumn
        ' runs only after the rebind.
        btnSeatingPlan_Click(sender, e)

        TotalColumn()
    End Sub
    'Main Menu button -----------------------------------------------
    Private Sub btnMainMenu8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu8.Click
        ' Same hand-off to the main menu as btnMainMenu5_Click.
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub
    'Back button -----------------------------------------------------
    Private Sub btnBack6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack6.Click
        ' Leaves seating-plan notes without saving and shows the plan again.
        mMode = ""
        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlExport.Visible = False
        pnlSeatingPlanNotes.Visible = False
    End Sub
    'Main Menu button ------------------------------------------------
    Private Sub btnMainMenu9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu9.Click
        ' Same hand-off to the main menu as btnMainMenu5_Click.
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub
    'Back button -----------------------------------------------------
    Private Sub btnBack9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack9.Click
        ' Leaves the reports panel for the seating plan; this version also hides
        ' pnlSeatingPlanReports.
        mMode = ""
        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlExport.Visible = False
        pnlSeatingPlanNotes.Visible = False
        pnlSeatingPlanReports.Visible = False
    End Sub
    'Save button -----------------------------------------------------
    Private Sub btnSaveSeatNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSeatNotes.Click

        Dim sSQL As String
        Dim myCMD As New OleDbCommand
        Dim myCONN As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' SeatNotes also holds a single row, replaced by delete-then-insert in one transaction:
        ' a failed insert keeps the old notes.
        sSQL = "DELETE * FROM SeatNotes"
        ' Same open, transaction and Finally pattern as table setup: an exception before Commit
        ' keeps the old notes and skips the success message.
        myCONN.Open()
        Dim myTrans As OleDbTransaction = myCONN.BeginTransaction()
        Try
        myCMD = New OleDbCommand(sSQL, myCONN, myTrans)
        myCMD.ExecuteNonQuery()

        sSQL = "INSERT INTO SeatNotes (Notes) VALUES (?)"
        myCMD = New OleDbCommand(sSQL, myCONN, myTrans)
        ' The notes travel as a parameter, so quotes or line breaks in the text need no escaping.
        myCMD.Parameters.AddWithValue("@Notes", txtSeatPlanNotes.Text)
        myCMD.ExecuteNonQuery()
        myTrans.Commit()
        Finally
        myCONN.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Returns to the plan without reloading it, since saving notes does not change the grid.
        pnlSeatingPlan.Visible = True
        pnlSeatingPlan.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlSeatingPlanNotes.Visible = False

    End Sub
    'Print button ----------------------------------------------------
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Each option is tested separately rather than with ElseIf. Every checked button sets the
        ' global report file name and clears gsFormula, then shows a new frmPreview. With radio
        ' buttons sharing one container, only one preview opens, and none opens if nothing is
        ' checked.
        If radGuests.Checked = True Then
            gsReportFile = "guests.rpt"
            gsFormula = ""
            'Run the guests report
            Dim x As New frmPreview
            x.Show()
        End If

        If radAtten.Checked = True Then
            gsReportFile = "atten.rpt"
            gsFormula = ""
            'Run the attendance report
            Dim x As New frmPreview
            x.Show()
        End If

        If radHenlist.Checked = True Then
            gsReportFile = "henlist.rpt"
            gsFormula = ""
            'Run the Hen list report
            Dim x As New frmPreview
            x.Show()
        End If

        If radStaglist.Checked = True Then
            gsReportFile = "staglist.rpt"
            gsFormula = ""
            'Run the Stag list report
            Dim x As New frmPreview
            x.Show()
        End If

        If radReh.Checked = True Then
            gsReportFile = "reh.rpt"
            gsFormula = ""
            'Run the reheasals report
            Dim x As New frmPreview
            x.Show()
        End If

        If radRehDin.Checked = True Then
            gsReportFile = "rehdin.rpt"
            gsFormula = ""
            'Run the reheasal dinners report
            Dim x As New frmPreview
            x.Show()
        End If

        If radCer.Checked = True Then
            gsReportFile = "cer.rpt"
            gsFormula = ""
            'Run the church ceremony report
            Dim x As New frmPreview
            x.Show()
        End If

        If radBrek.Checked = True Then
            gsReportFile = "brek.rpt"
            gsFormula = ""
            'Run the wedding breakfast report
            Dim x As New frmPreview
            x.Show()
        End If

        If radRec.Checked = True Then
            gsReportFile = "rec.rpt"
            gsFormula = ""
            'Run the wedding reception report
            Dim x As New frmPreview
            x.Show()
        End If

        If radAccom.Checked = True Then
            gsReportFile = "accom.rpt"
            gsFormula = ""
            'Run the accomodation requirements report
            Dim x As New frmPreview
            x.Show()
        End If

        If radRSVP.Checked = True Then
            gsReportFile = "rsvp.rpt"
            gsFormula = ""
            'Run the RSVP response date report
            Dim x As New frmPreview
            x.Show()
        End If

        If radVeg.Checked = True Then
            gsReportFile = "veg.rpt"
            gsFormula = ""
            'Run the vegetarians report
            Dim x As New frmPreview
            x.Show()
        End If

        If radVegan.Checked = True Then
            gsReportFile = "vegan.rpt"
            gsFormula = ""
            'Run the vegans report
            Dim x As New frmPreview
            x.Show()
        End If

        If radAdult.Checked = True Then
            gsReportFile = "adult.rpt"
            gsFormula = ""
            'Run the adults only report
            Dim x As New frmPreview
            x.Show()
        End If

        If radChild.Checked = True Then
            gsReportFile = "child.rpt"
            gsFormula = ""
            'Run the requests for children report
            Dim x As New frmPreview
            x.Show()
        End If

        ' The last option follows the same pattern: set gsReportFile, clear gsFormula, and open a
        ' fresh preview form.
        If radAllguestnotes.Checked = True Then
            gsReportFile = "allguestnotes.rpt"
            gsFormula = ""
            'Run the guest notes report
            Dim x As New frmPreview
            x.Show()
        End If
    End Sub

    ''' <summary>
    ''' Checks each table number as it is drawn. Only column 5 (TblNo) is examined, and blank values
    ''' are left alone. Bad entries are written back as blanks into the bound DataTable; nothing
    ''' here saves them to the database.
    ''' </summary>
    Private Sub grdSeatingPlan_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSeatingPlan.CellFormatting

        If Not e.ColumnIndex = 5 Then
            Exit Sub
        End If

        If grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value = "" Then
            Exit Sub
        End If

        ' A numeric table number above glTables is blanked. With glTables = 10, "12" is cleared
        ' and "10" is kept. Any text other than the exact string "Top Table" is blanked as well,
        ' so "top table" or "Head" would be cleared.
        If IsNumeric(grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value) Then
            If grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value > glTables Then
                ' The numeric branch exits straight after blanking and does not call TotalColumn,
                ' unlike the text branch below.
                grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value = ""
                Exit Sub
            End If
        Else
            If grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value <> "Top Table" Then
                grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value = ""
                ' TotalColumn is called only while the plan has rows, and only after a bad text
                ' has been blanked: it reads each FormattedValue, which raises this event again.
                If grdSeatingPlan.Rows.Count > 0 Then
                    TotalColumn()
                End If
            End If
        End If
    End Sub
End Class
