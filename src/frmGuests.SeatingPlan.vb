' Keeps a guest seating plan consistent and saved. TotalColumn counts the guests at each table
' from the table column (index 5) of grdSeatingPlan and shows the counts in per-table labels,
' turning a label red when its count exceeds glSeats. The cell-change handler clears table entries
' that are out of range or not the top table, then recounts. The save button checks every row
' again before writing each table number to the Guests table, then DisplayData reloads
' DataGridView1 and the summary counts. The print handlers pass a report name and formula to the
' preview form through the globals gsReportFile and gsFormula.
Imports System.Data.OleDb
Partial Public Class frmGuests
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every count from zero on each call, so it can run after any edit. A row with a
    ''' blank table cell counts as unseated, "top table" in any letter case counts toward slot 0,
    ''' and a number from 1 to glTables counts toward that table. For example, rows holding "2",
    ''' "2", "" and "top table" give table 2 a count of 2, the top table a count of 1, and one
    ''' unseated guest.
    ''' </summary>
    Public Sub TotalColumn()
        ' Declared with upper bound glTables, so there are glTables + 1 slots, all starting at
        ' zero: slot 0 for the top table and one slot per numbered table.
        Dim lngTableCount(glTables) As Long
        ' Serves as the row index during the walk over the grid. It is reused later as the loop
        ' counter over table numbers.
        Dim fltValue As Decimal = 0
        Dim lngTableGuests As Long
        Dim row As DataGridViewRow
        ' The loop variable row is never read. Each row is reached again through its index, which
        ' only lines up because the index starts at zero and grows by one per pass.
        For Each row In grdSeatingPlan.Rows
            ' A blank formatted table cell marks the guest as unseated.
            If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).FormattedValue = "" Then
                lngTableGuests = lngTableGuests + 1
            Else
                ' The uppercase comparison lets "Top Table", "top table" and "TOP TABLE" all count
                ' toward slot 0.
                If UCase(grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value) = "TOP TABLE" Then lngTableCount(0) = lngTableCount(0) + 1
                If IsNumeric(grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value) Then
                    ' This bound check keeps the slot index inside the array. With glTables at 10,
                    ' a value of "15" is skipped and never counted.
                    If Convert.ToInt16(grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value) <= glTables Then
                        ' Each branch matches the exact text, so a numeric entry written
                        ' differently, such as "01", passes the checks above but adds to no slot.
                        ' Numbers above 19 have no branch at all.
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "1" Then lngTableCount(1) = lngTableCount(1) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "2" Then lngTableCount(2) = lngTableCount(2) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "3" Then lngTableCount(3) = lngTableCount(3) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "4" Then lngTableCount(4) = lngTableCount(4) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "5" Then lngTableCount(5) = lngTableCount(5) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "6" Then lngTableCount(6) = lngTableCount(6) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "7" Then lngTableCount(7) = lngTableCount(7) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "8" Then lngTableCount(8) = lngTableCount(8) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "9" Then lngTableCount(9) = lngTableCount(9) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "10" Then lngTableCount(10) = lngTableCount(10) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "11" Then lngTableCount(11) = lngTableCount(11) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "12" Then lngTableCount(12) = lngTableCount(12) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "13" Then lngTableCount(13) = lngTableCount(13) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "14" Then lngTableCount(14) = lngTableCount(14) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "15" Then lngTableCount(15) = lngTableCount(15) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "16" Then lngTableCount(16) = lngTableCount(16) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "17" Then lngTableCount(17) = lngTableCount(17) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "18" Then lngTableCount(18) = lngTableCount(18) + 1
                        If grdSeatingPlan.Rows.Item(Convert.ToInt32(fltValue)).Cells(5).Value = "19" Then lngTableCount(19) = lngTableCount(19) + 1
                    End If
                End If
            End If
            ' Moves the index forward in step with the For Each, so the next pass reads the next
            ' row.
            fltValue = fltValue + 1
        Next row

        ' Every label is blanked first, so tables numbered above glTables show nothing instead of
        ' text left over from an earlier call.
        lblTopTbl.Text = ""
        lblTbl1.Text = ""
        lblTbl2.Text = ""
        lblTbl3.Text = ""
        lblTbl4.Text = ""
        lblTbl5.Text = ""
        lblTbl6.Text = ""
        lblTbl7.Text = ""
        lblTbl8.Text = ""
        lblTbl9.Text = ""
        lblTbl10.Text = ""
        lblTbl11.Text = ""
        lblTbl12.Text = ""
        lblTbl13.Text = ""
        lblTbl14.Text = ""
        lblTbl15.Text = ""
        lblTbl16.Text = ""
        lblTbl17.Text = ""
        lblTbl18.Text = ""
        lblTbl19.Text = ""
        lblUnseatedGuests.Text = ""
        ' The unseated label only gets text when at least one row has a blank table cell.
        If lngTableGuests <> 0 Then lblUnseatedGuests.Text = "Unseated guests: " & lngTableGuests
        ' Walks table numbers 0 to glTables, and each pass fills only the label for that number.
        ' Labels above glTables stay blank, and numbers above 19 match no label.
        For fltValue = 0 To glTables
            ' The colour rule is the same for every table: red when the count is more than
            ' glSeats, otherwise black. A table holding exactly glSeats guests therefore stays
            ' black.
            If fltValue = 0 Then
                lblTopTbl.Text = "Top table guests: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTopTbl.ForeColor = Color.Red
                Else
                    lblTopTbl.ForeColor = Color.Black
                End If
            End If
            If fltValue = 1 Then
                ' With glSeats at 8, nine guests at table 1 show "Guests at table 1: 9" in red.
                lblTbl1.Text = "Guests at table 1: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl1.ForeColor = Color.Red
                Else
                    lblTbl1.ForeColor = Color.Black
                End If
            End If
            If fltValue = 2 Then
                lblTbl2.Text = "Guests at table 2: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl2.ForeColor = Color.Red
                Else
                    lblTbl2.ForeColor = Color.Black
                End If
            End If
            If fltValue = 3 Then
                lblTbl3.Text = "Guests at table 3: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl3.ForeColor = Color.Red
                Else
                    lblTbl3.ForeColor = Color.Black
                End If
            End If
            If fltValue = 4 Then
                lblTbl4.Text = "Guests at table 4: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl4.ForeColor = Color.Red
                Else
                    lblTbl4.ForeColor = Color.Black
                End If
            End If
            If fltValue = 5 Then
                lblTbl5.Text = "Guests at table 5: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl5.ForeColor = Color.Red
                Else
                    lblTbl5.ForeColor = Color.Black
                End If
            End If
            If fltValue = 6 Then
                lblTbl6.Text = "Guests at table 6: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl6.ForeColor = Color.Red
                Else
                    lblTbl6.ForeColor = Color.Black
                End If
            End If
            If fltValue = 7 Then
                lblTbl7.Text = "Guests at table 7: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl7.ForeColor = Color.Red
                Else
                    lblTbl7.ForeColor = Color.Black
                End If
            End If
            If fltValue = 8 Then
                lblTbl8.Text = "Guests at table 8: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl8.ForeColor = Color.Red
                Else
                    lblTbl8.ForeColor = Color.Black
                End If
            End If
            If fltValue = 9 Then
                lblTbl9.Text = "Guests at table 9: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl9.ForeColor = Color.Red
                Else
                    lblTbl9.ForeColor = Color.Black
                End If
            End If
            If fltValue = 10 Then
                lblTbl10.Text = "Guests at table 10: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl10.ForeColor = Color.Red
                Else
                    lblTbl10.ForeColor = Color.Black
                End If
            End If
            If fltValue = 11 Then
                lblTbl11.Text = "Guests at table 11: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl11.ForeColor = Color.Red
                Else
                    lblTbl11.ForeColor = Color.Black
                End If
            End If
            If fltValue = 12 Then
                lblTbl12.Text = "Guests at table 12: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl12.ForeColor = Color.Red
                Else
                    lblTbl12.ForeColor = Color.Black
                End If
            End If
            If fltValue = 13 Then
                lblTbl13.Text = "Guests at table 13: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl13.ForeColor = Color.Red
                Else
                    lblTbl13.ForeColor = Color.Black
                End If
            End If
            If fltValue = 14 Then
                lblTbl14.Text = "Guests at table 14: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl14.ForeColor = Color.Red
                Else
                    lblTbl14.ForeColor = Color.Black
                End If
            End If
            If fltValue = 15 Then
                lblTbl15.Text = "Guests at table 15: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl15.ForeColor = Color.Red
                Else
                    lblTbl15.ForeColor = Color.Black
                End If
            End If
            If fltValue = 16 Then
                lblTbl16.Text = "Guests at table 16: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl16.ForeColor = Color.Red
                Else
                    lblTbl16.ForeColor = Color.Black
                End If
            End If
            If fltValue = 17 Then
                lblTbl17.Text = "Guests at table 17: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl17.ForeColor = Color.Red
                Else
                    lblTbl17.ForeColor = Color.Black
                End If
            End If
            If fltValue = 18 Then
                lblTbl18.Text = "Guests at table 18: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl18.ForeColor = Color.Red
                Else
                    lblTbl18.ForeColor = Color.Black
                End If
            End If
            If fltValue = 19 Then
                lblTbl19.Text = "Guests at table 19: " & lngTableCount(fltValue)
                If lngTableCount(fltValue) > glSeats Then
                    lblTbl19.ForeColor = Color.Red
                Else
                    lblTbl19.ForeColor = Color.Black
                End If
            End If
        Next fltValue
    End Sub

    ''' <summary>
    ''' Runs after an edit to any cell in grdSeatingPlan, but it only checks the table column of the
    ''' edited row. Edits to other columns still lead to the check and a recount.
    ''' </summary>
    Private Sub grdSeatingPlan_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSeatingPlan.CellValueChanged
        'Check integrity of table number
        If e.RowIndex = -1 Then
            ' The header row has index -1 and no table cell to check.
            Exit Sub
        Else
            ' A numeric entry is checked only against the upper bound glTables.
            If IsNumeric(grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value) Then
                If grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value > glTables Then
                    ' An entry above glTables is erased rather than reported. TotalColumn is not
                    ' called directly in this branch.
                    grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value = ""
                Else
                    TotalColumn()
                End If
            Else
                ' This comparison is case-sensitive, so only the exact text "Top Table" survives
                ' an edit here. TotalColumn and the save accept any letter case. Any other text is
                ' cleared before the recount.
                If grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value <> "Top Table" Then
                    grdSeatingPlan.Rows(e.RowIndex).Cells(5).Value = ""
                End If
                TotalColumn()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks and writes the table number of each row in grid order. The first invalid entry shows
    ''' a message and ends the save. Rows before it are already written, while that row and later
    ''' rows keep their stored values.
    ''' </summary>
    Private Sub btnSaveSeatingPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSeatingPlan.Click
        Dim cmdTemp As New OleDbCommand
        ' One connection object is reused for all rows, opened and closed around each single
        ' update.
        Dim rsParty = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim sSQL As String
        Dim lngID As Long
        Dim strTbl As String
        Dim rowCount As Decimal = 0
        Dim row As DataGridViewRow
        For Each row In grdSeatingPlan.Rows
            ' Column 0 of the seating grid supplies the GuestID used in the WHERE clause.
            lngID = grdSeatingPlan.Rows.Item(Convert.ToInt32(rowCount)).Cells(0).Value
            ' The formatted value is converted to a string, so a blank cell becomes an empty
            ' string. That passes the checks below and is written as an empty table number, which
            ' unseats the guest in the database.
            strTbl = Convert.ToString(grdSeatingPlan.Rows.Item(Convert.ToInt32(rowCount)).Cells(5).FormattedValue)
            If strTbl <> "" Then
                If Not IsNumeric(strTbl) Then
                    ' Any casing of top table is stored as "Top Table". This is the single
                    ' spelling the cell-change handler keeps.
                    If UCase(strTbl) = "TOP TABLE" Then
                        strTbl = "Top Table"
                    Else
                        MessageBox.Show("Table number must be either 'Top Table' or between 1 and " & glTables & ".", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                Else
                    ' Here too, only the upper bound glTables is checked.
                    If Convert.ToInt16(strTbl) > glTables Then
                        MessageBox.Show("Table number must be either 'Top Table' or between 1 and " & glTables & ".", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End If
                End If
            End If
            ' OleDb binds the ? placeholders by position, not by name. The table number must
            ' therefore be added before the guest id, matching their order in the statement.
            sSQL = "Update Guests SET TblNo = ? WHERE GuestID = ?;"
            rsParty.Open()
            Dim cmdCust As New OleDbCommand(sSQL, rsParty)
            cmdCust.Parameters.Add("?", OleDbType.VarWChar).Value = strTbl
            cmdCust.Parameters.Add("?", OleDbType.Integer).Value = lngID
            ' Each row runs as its own update with no transaction around the loop, so a failure
            ' partway leaves earlier rows saved.
            cmdCust.ExecuteNonQuery()
            rsParty.Close()
            rowCount = rowCount + 1
        Next row
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
        ' Once all rows are written, the mode is cleared and the guest list panel is shown with
        ' the others hidden. DisplayData then reloads the list so it shows the new table numbers.
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestMnt.Visible = False
        pnlGuestNotes.Visible = False
        pnlGuestReports.Visible = False
        pnlExport.Visible = False
        pnlSeatingPlan.Visible = False
        DisplayData()
    End Sub

    ''' <summary>
    ''' Each selected option sets the report file and formula globals before a new preview form is
    ''' created and shown.
    ''' </summary>
    Private Sub btnPrintSeatPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintSeatPlan.Click
        Dim prvPreview As frmPreview
        If radSeat.Checked = True Then
            gsReportFile = "seat.rpt"
            gsFormula = ""
            prvPreview = New frmPreview
            prvPreview.Show()
        End If
        If radUnseat.Checked = True Then
            gsReportFile = "unseat.rpt"
            gsFormula = ""
            prvPreview = New frmPreview
            prvPreview.Show()
        End If
        If radTable.Checked = True Then
            ' The table report needs a chosen table; with an empty combo, nothing is opened.
            If cboTable.Text = "" Then
                Exit Sub
            End If
            gsReportFile = "table.rpt"
            ' Compares the stored TblNo text with the chosen table in double quotes, since each
            ' doubled quote in the literal yields one quote. Choosing "3" gives {Guests.TblNo} =
            ' "3".
            gsFormula = "{Guests.TblNo} = """ & cboTable.Text & """"
            prvPreview = New frmPreview
            prvPreview.Show()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the table combo usable only while the per-table report option is selected, which is
    ''' the only case where the print handler reads it.
    ''' </summary>
    Private Sub radTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTable.CheckedChanged
        If radTable.Checked = True Then
            cboTable.Enabled = True
        Else
            cboTable.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the seat notes report with an empty formula. The guest id is read from column 11, the
    ''' hidden GuestID column whose position is fixed by the SELECT in DisplayData.
    ''' </summary>
    Private Sub btnPrintSeatNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintSeatNotes.Click
        Dim prvPreview As frmPreview
        Dim lngGuestID As Long
        lngGuestID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)
        gsReportFile = "seatnotes.rpt"
        gsFormula = ""
        prvPreview = New frmPreview()
        prvPreview.Show()
    End Sub

    ''' <summary>
    ''' Checking the box makes the guest their own head of family by copying the name into the
    ''' combo. Unchecking clears both the text and the selection, so no earlier head stays selected.
    ''' </summary>
    Private Sub chkHeadofFamily_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeadofFamily.CheckedChanged
        If chkHeadofFamily.Checked = True Then
            cboHead.Text = txtNam.Text
        Else
            cboHead.Text = ""
            cboHead.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the guest grid, the summary labels and the head-of-family list from the database.
    ''' The save handler calls it so the list shows the values just stored.
    ''' </summary>
    Private Sub DisplayData()
        ' Empty dgv
        DataGridView1.Columns.Clear()

        ' DB connection
        Dim mDBPath As String
        ' Uses the same connection string as the save handler, built from the database path in
        ' gsDBFile.
        mDBPath = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        Dim mSQL As String
        ' The column order of this SELECT fixes the grid indexes used by the other handlers: 1 the
        ' guest's name, 11 GuestID.
        mSQL = "SELECT GstKey, GstNam, Head, Friend, Attending, TblNo, GstTit, GstAdd, GstTel, GstMob, GstMail, GuestID FROM Guests;"

        ' DB Access
        Dim mDA As OleDbDataAdapter = New OleDbDataAdapter(mSQL, mDBPath)
        Dim mDT As DataTable = New DataTable
        ' The mode is cleared on every reload.
        mMode = ""
        ' The data adapter opens and closes the connection itself while filling.
        mDA.Fill(mDT)

        ' The counts are taken from every column of every guest.
        Dim mDA2 As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM Guests;", mDBPath)
        Dim mDT2 As DataTable = New DataTable
        mDA2.Fill(mDT2)
        ' Each count is the number of rows a DataTable.Select filter returns. The ceremony,
        ' breakfast and reception counts require both Attending and the matching field to be 'Y',
        ' so a guest marked for the ceremony but not attending is left out.
        lblTotalInvited.Text = "Total invited: " & mDT2.Rows.Count
        lblAdults.Text = "Adults: " & mDT2.Select("GstKey = 'A'").Length
        lblChildren.Text = "Children: " & mDT2.Select("GstKey = 'C'").Length
        lblBabies.Text = "Babies: " & mDT2.Select("GstKey = 'B'").Length
        lblCeremony.Text = "Ceremony: " & mDT2.Select("Attending = 'Y' AND AttCer = 'Y'").Length
        lblBreakfast.Text = "Wedding breakfast: " & mDT2.Select("Attending = 'Y' AND AttBrek = 'Y'").Length
        lblReception.Text = "Reception: " & mDT2.Select("Attending = 'Y' AND AttRec = 'Y'").Length
        ' Counts invited guests (Inv = 'Y') who have not replied (RSVP = 'N').
        lblRSVPsPending.Text = "RSVPs pending: " & mDT2.Select("Inv = 'Y' AND RSVP = 'N'").Length

        ' The heads of family already entered are offered for the next guest.
        cboHead.Items.Clear()
        For Each mDR As DataRow In mDT.Rows
            ' Blank heads are skipped, and the Contains check lists each head name only once
            ' however many guests share it.
            If mDR("Head") <> "" AndAlso Not cboHead.Items.Contains(mDR("Head")) Then cboHead.Items.Add(mDR("Head"))
        Next

        ' The grid is bound and formatted only when there are rows, because the formatting below
        ' addresses columns 0 to 11 by index. With no guests, the grid keeps no columns.
        If mDT.Rows.Count <> 0 Then
            ' Fill dataGridView
            DataGridView1.DataSource = mDT

            'Format datagrid
            DataGridView1.Columns(0).Width = 50
            DataGridView1.Columns(1).Width = 200
            DataGridView1.Columns(2).Width = 200
            DataGridView1.Columns(3).Width = 140
            DataGridView1.Columns(4).Width = 90
            DataGridView1.Columns(5).Width = 90
            ' Header texts follow the column order of the SELECT above; column 11 gets no header
            ' because it is hidden next.
            DataGridView1.Columns(0).HeaderText = "Key"
            DataGridView1.Columns(1).HeaderText = "Name*"
            DataGridView1.Columns(2).HeaderText = "Head of family"
            DataGridView1.Columns(3).HeaderText = "Friend of"
            DataGridView1.Columns(4).HeaderText = "Attending"
            DataGridView1.Columns(5).HeaderText = "Table no."
            DataGridView1.Columns(6).HeaderText = "Title"
            DataGridView1.Columns(7).HeaderText = "Address"
            DataGridView1.Columns(8).HeaderText = "Tel no."
            DataGridView1.Columns(9).HeaderText = "Mobile"
            DataGridView1.Columns(10).HeaderText = "Email"

            'Hide columns
            DataGridView1.Columns(11).Visible = False

            'Wrap cells
            DataGridView1.Columns(7).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End If

        ' Format font size
        DataGridView1.Font = New Font("Arial", 10)
    End Sub
End Class
