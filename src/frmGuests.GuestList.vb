Imports System.Data.OleDb

Partial Public Class frmGuests
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the grid first and then colours the form. Only controls placed directly on the form
    ''' are recoloured; controls inside panels keep their own settings, because Me.Controls does not
    ''' include nested children.
    ''' </summary>
    Private Sub frmGuests_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Display data
        Call DisplayData()

        'Set Font and color for all objects 
        BackColor = Color.FromArgb(255, 240, 245)
        For Each c As Control In Me.Controls
            If TypeOf c Is Label Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Panel Then
                c.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf c Is Button Then
                c.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs every time the form gains focus, not just once. Names or a wedding date changed on
    ''' another form therefore show up here when the user comes back. An empty gsWeddingDate clears
    ''' the date line rather than showing "on  (n days to go)".
    ''' </summary>
    Private Sub frmGuests_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' The guest list panel is brought to the front after the form is first shown, so the form
    ''' always opens on the list and not on a maintenance, notes, report or export panel.
    ''' </summary>
    Private Sub frmGuests_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
    End Sub

    ''' <summary>
    ''' End stops the whole program, so closing this window by any means ends the application and
    ''' does not return to another form.
    ''' </summary>
    Private Sub frmGuests_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

#Region " Guest Maintenance "

    ''' <summary>
    ''' Setting mMode to "ADD" tells btnSave_Click to build an INSERT. The fields are cleared here
    ''' because the same panel is reused after an edit.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'RESET form
        mMode = "ADD"
        ' Only direct children of pnlGuestMnt are cleared. For a combo box, both Text and
        ' SelectedIndex are reset, so a list item is neither selected nor shown.
        For Each c As Control In pnlGuestMnt.Controls
            If TypeOf c Is TextBox Then c.Text = ""
            If TypeOf c Is ComboBox Then
                c.Text = ""
                CType(c, ComboBox).SelectedIndex = -1
            End If
        Next
        ' The two check boxes are reset separately, because the loop above touches only text boxes
        ' and combo boxes.
        chkHeadofFamily.Checked = False
        chkAttending.Checked = False

        pnlGuestMnt.Visible = True
        pnlGuestMnt.BringToFront()
        pnlGuests.Visible = False
    End Sub

    ''' <summary>
    ''' Loads one guest into the maintenance panel and sets mMode to "EDIT" so that Save updates
    ''' that row. The guest comes from the grid's current row, not from any row passed in.
    ''' </summary>
    Private Sub btnEdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdi.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim lngGuestID As Long
        ' Column index 11 of the grid holds GuestID; the save, delete and notes code read the same
        ' cell. If the grid's column layout changes, all of these reads must change together.
        lngGuestID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)

        Dim stConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim stSQL As String = "Select * from Guests WHERE GuestID = ?"
        Dim myCommand As New OleDbDataAdapter(stSQL, stConnectionString)
        myCommand.SelectCommand.Parameters.AddWithValue("@GuestID", lngGuestID)
        Dim dt As New DataTable
        myCommand.Fill(dt)
        ' Rows(0) assumes the GuestID still exists. If another action has removed the row, the
        ' table is empty and this line throws.
        Dim row As DataRow = dt.Rows(0)

        txtTit.Text = row("GstTit")
        txtNam.Text = row("GstNam")
        txtAdd.Text = row("GstAdd")
        txtTel.Text = row("GstTel")
        txtAltTel.Text = row("GstAltTel")
        txtMob.Text = row("GstMob")
        txtMail.Text = row("GstMail")
        txtOth.Text = row("GstOth")
        cboGender.Text = row("Gender")
        cboFriend.Text = row("Friend")
        ' Ticking the box copies the name into cboHead, so the stored head is set after it.
        chkHeadofFamily.Checked = (row("HeadFam") = "Y")
        cboHead.Text = row("Head")
        chkAttending.Checked = (row("Attending") = "Y")
        ' Yes/no fields are stored as 'Y' or 'N' and shown as Yes or No.
        cboChild.Text = IIf(row("Child") = "Y", "Yes", "No")
        cboBaby.Text = IIf(row("Baby") = "Y", "Yes", "No")
        cboAccom.Text = IIf(row("Accom") = "Y", "Yes", "No")
        cboHen.Text = IIf(row("AttHen") = "Y", "Yes", "No")
        cboStag.Text = IIf(row("AttStag") = "Y", "Yes", "No")
        cboReh.Text = IIf(row("AttReh") = "Y", "Yes", "No")
        cboRehDin.Text = IIf(row("AttRehDin") = "Y", "Yes", "No")
        cboCer.Text = IIf(row("AttCer") = "Y", "Yes", "No")
        cboBrek.Text = IIf(row("AttBrek") = "Y", "Yes", "No")
        cboRec.Text = IIf(row("AttRec") = "Y", "Yes", "No")
        cboVeget.Text = IIf(row("Veget") = "Y", "Yes", "No")
        cboVegan.Text = IIf(row("Vegan") = "Y", "Yes", "No")
        cboRSVP.Text = IIf(row("RSVP") = "Y", "Yes", "No")
        cboInv.Text = IIf(row("Inv") = "Y", "Yes", "No")

        mMode = "EDIT"
        pnlGuestMnt.Visible = True
        pnlGuestMnt.BringToFront()
        pnlGuests.Visible = False
    End Sub

    ''' <summary>
    ''' A double click on a cell makes that cell current before this event fires, so btnEdi_Click,
    ''' which reads CurrentRow, loads the row the user double-clicked. RowIndex -1 is the header row
    ''' and is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double click on the guest's name edits the guest.
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            btnEdi_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both add and edit, and mMode chooses the statement. The parameter list is
    ''' shared, so the SET list and the INSERT column list must keep the same 28 columns in the same
    ''' order.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim myAccessCommandString As String
        If mMode = "ADD" Then
            myAccessCommandString = "INSERT INTO Guests (GstKey, GstNam, Head, Friend, Attending, GstTit, GstAdd, GstTel, GstMob, GstMail, GstAltTel, GstOth, Gender, HeadFam, " & _
                "Child, Baby, Accom, AttHen, AttStag, AttReh, AttRehDin, AttCer, AttBrek, AttRec, Veget, Vegan, RSVP, Inv) " & _
                "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        ElseIf mMode = "EDIT" Then
            ' The row updated is whichever grid row is current when Save is clicked.
            myAccessCommandString = "Update Guests SET GstKey = ?, GstNam = ?, Head = ?, Friend = ?, Attending = ?, GstTit = ?, GstAdd = ?, GstTel = ?, GstMob = ?, GstMail = ?, GstAltTel = ?, GstOth = ?, Gender = ?, HeadFam = ?, " & _
                "Child = ?, Baby = ?, Accom = ?, AttHen = ?, AttStag = ?, AttReh = ?, AttRehDin = ?, AttCer = ?, AttBrek = ?, AttRec = ?, Veget = ?, Vegan = ?, RSVP = ?, Inv = ? " & _
                "WHERE GuestID = " & Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value) & ";"
        Else
            ' With mMode empty, such as after a save or going back, Save does nothing and shows no
            ' message.
            Exit Sub
        End If

        Dim myOleDBCon As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        myOleDBCon.Open()
        Dim myAccessCommand As New OleDbCommand(myAccessCommandString, myOleDBCon)
        ' The parameters are matched by position: they must stay in the column order above. The
        ' key is A (adult), C (child) or B (baby).
        myAccessCommand.Parameters.AddWithValue("GstKey", IIf(cboBaby.Text = "Yes", "B", IIf(cboChild.Text = "Yes", "C", "A")))
        myAccessCommand.Parameters.AddWithValue("GstNam", txtNam.Text)
        myAccessCommand.Parameters.AddWithValue("Head", cboHead.Text)
        myAccessCommand.Parameters.AddWithValue("Friend", cboFriend.Text)
        myAccessCommand.Parameters.AddWithValue("Attending", IIf(chkAttending.Checked, "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("GstTit", txtTit.Text)
        myAccessCommand.Parameters.AddWithValue("GstAdd", txtAdd.Text)
        myAccessCommand.Parameters.AddWithValue("GstTel", txtTel.Text)
        myAccessCommand.Parameters.AddWithValue("GstMob", txtMob.Text)
        myAccessCommand.Parameters.AddWithValue("GstMail", txtMail.Text)
        myAccessCommand.Parameters.AddWithValue("GstAltTel", txtAltTel.Text)
        myAccessCommand.Parameters.AddWithValue("GstOth", txtOth.Text)
        myAccessCommand.Parameters.AddWithValue("Gender", cboGender.Text)
        myAccessCommand.Parameters.AddWithValue("HeadFam", IIf(chkHeadofFamily.Checked, "Y", "N"))
        ' Only the exact text "Yes" is stored as "Y"; a blank or any other text is stored as "N".
        ' This matches the way btnEdi_Click shows anything other than "Y" as No.
        myAccessCommand.Parameters.AddWithValue("Child", IIf(cboChild.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("Baby", IIf(cboBaby.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("Accom", IIf(cboAccom.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttHen", IIf(cboHen.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttStag", IIf(cboStag.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttReh", IIf(cboReh.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttRehDin", IIf(cboRehDin.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttCer", IIf(cboCer.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttBrek", IIf(cboBrek.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("AttRec", IIf(cboRec.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("Veget", IIf(cboVeget.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("Vegan", IIf(cboVegan.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("RSVP", IIf(cboRSVP.Text = "Yes", "Y", "N"))
        myAccessCommand.Parameters.AddWithValue("Inv", IIf(cboInv.Text = "Yes", "Y", "N"))
        myAccessCommand.ExecuteNonQuery()
        myOleDBCon.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' After a successful save the form leaves add/edit mode and returns to the list.
        ' DisplayData reloads the list so the new or changed row appears.
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestMnt.Visible = False
        DisplayData()
    End Sub

    ''' <summary>
    ''' The GuestID is read before the confirmation box appears, so the guest removed is the row
    ''' that was current when Delete was clicked.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim lGuestID As Long
        lGuestID = Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)

        If MessageBox.Show("Are you sure you wish to delete the Guest?", _
                 "PrireVel Wedding Planner", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim myConnection As Object
        Dim EmptyCmd As OleDbCommand
        myConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        myConnection.Open()
        ' The guest's notes go with the guest.
        EmptyCmd = New OleDbCommand("DELETE * FROM GuestNotes WHERE GuestID = ?", myConnection)
        EmptyCmd.Parameters.AddWithValue("@GuestID", lGuestID)
        EmptyCmd.ExecuteNonQuery()
        EmptyCmd = New OleDbCommand("DELETE * FROM Guests WHERE GuestID = ?", myConnection)
        EmptyCmd.Parameters.AddWithValue("@GuestID", lGuestID)
        EmptyCmd.ExecuteNonQuery()
        myConnection.Close()

        DisplayData()
    End Sub

    ''' <summary>
    ''' Going back discards anything typed on the maintenance panel. Nothing is saved, and the list
    ''' is reloaded from the database.
    ''' </summary>
    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestMnt.Visible = False

        'Display data
        Call DisplayData()
    End Sub

    ''' <summary>
    ''' Shows the main menu at this form's position and size so it takes this form's place, then
    ''' disposes this form. The guest form is rebuilt from scratch the next time it is opened.
    ''' </summary>
    Private Sub btnMainMenu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu3.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

#End Region

#Region " Guest Notes "

    ''' <summary>
    ''' The success message is shown unconditionally after SaveGuestNotes returns; an exception from
    ''' the save skips it.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        SaveGuestNotes()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' GuestNotes holds one row per guest, replaced by delete-then-insert as SeatNotes is.
    ''' </summary>
    Private Sub SaveGuestNotes()
        ' The notes belong to the guest in the grid's current row, so that row must not change
        ' between loading the notes and saving them.
        Dim lGuestID As Long = Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)
        Dim myCONN As Object = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim myCMD As OleDbCommand
        myCONN.Open()
        ' Deleting first means the insert never creates a second row for the same guest. On a
        ' first save the delete simply affects no rows. An empty text box still inserts a row
        ' holding empty notes.
        myCMD = New OleDbCommand("DELETE * FROM GuestNotes WHERE GuestID = ?", myCONN)
        myCMD.Parameters.AddWithValue("@GuestID", lGuestID)
        myCMD.ExecuteNonQuery()
        myCMD = New OleDbCommand("INSERT INTO GuestNotes (GuestID, Notes) VALUES (?, ?)", myCONN)
        myCMD.Parameters.AddWithValue("@GuestID", lGuestID)
        myCMD.Parameters.AddWithValue("@Notes", txtNotes.Text)
        myCMD.ExecuteNonQuery()
        myCONN.Close()
    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' The notes are saved first, so the printed notes match the text box.
        SaveGuestNotes()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' gsReportFile and gsFormula are globals and are set before frmPreview is created. For
        ' GuestID 42, the formula becomes "{GuestNotes.GuestID} = 42", which limits the report to
        ' that guest's notes.
        gsReportFile = "guestnotes.rpt"
        gsFormula = "{GuestNotes.GuestID} = " & Convert.ToInt16(DataGridView1.CurrentRow.Cells(11).Value)
        Dim rptprev As New frmPreview
        rptprev.Show()
    End Sub

    ''' <summary>
    ''' Leaving the notes panel does not save; any unsaved text in txtNotes is dropped when the list
    ''' is reloaded.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestNotes.Visible = False
        DisplayData()
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

#End Region

#Region " Guest Reports and Export "

    ''' <summary>
    ''' The grid row count is used as the guest count, so the report panel cannot be opened while
    ''' the list is empty.
    ''' </summary>
    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        pnlGuestReports.Visible = True
        pnlGuestReports.BringToFront()
        pnlGuests.Visible = False
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlGuestReports.Visible = False

        'Display data
        Call DisplayData()
    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This first check uses the grid. btnExport_Click checks again against the table itself,
    ''' because it exports every row of Guests, not only the rows the grid shows.
    ''' </summary>
    Private Sub btnExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExp.Click
        If DataGridView1.RowCount < 1 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        pnlExport.Visible = True
        pnlExport.BringToFront()
        pnlGuests.Visible = False
    End Sub

    ''' <summary>
    ''' Exports every guest to the chosen file, either with the full column set or with title, name
    ''' and address only, depending on the radio buttons.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim strConnection As String
        Dim da As OleDbDataAdapter
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' All rows are read straight from the Guests table, in no set order, because the query has
        ' no ORDER BY.
        da = New OleDbDataAdapter("Select * from Guests", strConnection)
        Dim dt As New DataTable
        da.Fill(dt)

        If dt.Rows.Count = 0 Then
            MessageBox.Show("There are no Guests.  Please add a Guest first.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Two filter entries are offered, but both formats are written the same way; only the file
        ' name chosen differs.
        SaveFileDialog1.Filter = "CSV Files|*.csv|Text Files|*.txt"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The OK result is tested first, so this check catches only an OK that comes back with an
        ' empty name.
        If SaveFileDialog1.FileName = "" Then
            MessageBox.Show("Please select a file.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' WriteAllText appends, so an existing file is deleted first.
        If System.IO.File.Exists(SaveFileDialog1.FileName) Then
            Kill(SaveFileDialog1.FileName)
        End If

        Dim strFile As String

        If radExpAll.Checked Then
            ' The header separates names with a comma and a space, so every column name after
            ' Title begins with a space. The HeadOfFamily column is filled from the Head field,
            ' which is the head's name, not the HeadFam Y/N flag.
            strFile = "Title, Name, Address, Telephone, AltTelephone, Mobile, Email, HeadOfFamily, FriendOf, Attending, TableNo" & vbNewLine
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            For Each dr As DataRow In dt.Rows
                ' The address is always wrapped in quotes; any other field is quoted only when it
                ' holds a comma, quote or line break, so each value stays in one field.
                strFile = CsvField(dr("GstTit").ToString) & "," & CsvField(dr("GstNam").ToString) & ",""" & dr("GstAdd").ToString.Replace("""", """""") & """," & CsvField(dr("GstTel").ToString) & "," & CsvField(dr("GstAltTel").ToString) & "," & CsvField(dr("GstMob").ToString) & _
                    "," & CsvField(dr("GstMail").ToString) & "," & CsvField(dr("Head").ToString) & "," & CsvField(dr("Friend").ToString) & "," & CsvField(dr("Attending").ToString) & "," & CsvField(dr("TblNo").ToString) & vbNewLine
                ' Each line is appended by its own WriteAllText call, which opens and closes the
                ' file once per guest.
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            Next
        ElseIf radExpNam.Checked Then
            strFile = "Title, Name, Address" & vbNewLine
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            For Each dr As DataRow In dt.Rows
                ' For example, the address 12 "Rose" Lane is written as "12 ""Rose"" Lane": inner
                ' quotes are doubled and the whole value is wrapped in quotes.
                strFile = CsvField(dr("GstTit").ToString) & "," & CsvField(dr("GstNam").ToString) & ",""" & dr("GstAdd").ToString.Replace("""", """""") & """" & vbNewLine
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strFile, True)
            Next
        End If

        ' The message names the full path of the file just written.
        MessageBox.Show(SaveFileDialog1.FileName & " created successfully.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' mMode is cleared here too, so a Save press after leaving the export panel cannot reuse an
    ''' earlier add or edit mode.
    ''' </summary>
    Private Sub btnBack5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack5.Click
        mMode = ""
        pnlGuests.Visible = True
        pnlGuests.BringToFront()
        pnlExport.Visible = False
        DisplayData()
    End Sub

    Private Sub btnMainMenu6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu6.Click
        frmMainMenu.Show()
        frmMainMenu.Top = Me.Top
        frmMainMenu.Left = Me.Left
        frmMainMenu.Width = Me.Width
        frmMainMenu.Height = Me.Height
        Me.Dispose()
    End Sub

#End Region

End Class
