''' <summary>
''' Edits the single reception record of the wedding plan, stored in the Reception table of the
''' database file named by gsDBFile, and manages the notes and file attachments that belong to this
''' form's category. The form holds four panels (details, notes, attachments and reports), and the
''' navigation buttons switch which one is visible and in front. DisplayData loads the record and
''' leaves the details read-only. btnUpdate unlocks the inputs, and btnSave and btnCancel both end
''' by calling DisplayData again. Saving replaces the whole Reception table with one row and then
''' passes the three milestone dates to UpdateCountDownCalendar. Other forms are reached through
''' shared globals; this form is hidden when it opens the suppliers or costs form, and disposed when
''' it returns to frmToDoList.
''' </summary>
Public Class frmReception
    Public mMode As String
    Public mlCatID As Long = 4

    ''' <summary>
    ''' Runs every time the form becomes active, including when it is made visible again after the
    ''' suppliers or costs form. The header therefore follows the current values of the shared
    ''' names, wedding date and day count.
    ''' </summary>
    Private Sub frmReception_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' With glDaysLeft at 40, the label ends in "(40 days to go)". An empty gsWeddingDate
            ' blanks the label instead of showing a count.
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' Leaving the form ends the whole application with End. The user is asked first only while the
    ''' details panel is visible: answering No sets e.Cancel and keeps the form open. On any other
    ''' panel the program ends with no question.
    ''' </summary>
    Private Sub frmReception_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    Private Sub frmReception_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim conString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' The supplier list is sorted by name, with SupID as the value behind each entry.
        Dim strSQL As String = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        Dim da As New OleDb.OleDbDataAdapter(strSQL, conString)
        Dim dt As New DataTable
        da.Fill(dt)

        Me.cboSupplier.DataSource = dt
        Me.cboSupplier.DisplayMember = "SupNam"
        Me.cboSupplier.ValueMember = "SupID"
        ' DisplayData, called next, replaces this selection with the stored supplier when a record
        ' exists.
        Me.cboSupplier.SelectedValue = -1

        DisplayData()

        '... and the background colours...
        Me.BackColor = Color.FromArgb(255, 240, 245)

        ' Only the form's direct children are recoloured. Controls inside the panels keep their
        ' designer colours; only the panels' own backgrounds change.
        For Each ctl As Control In Me.Controls
            If TypeOf (ctl) Is Label Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctl) Is Panel Then
                ctl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctl) Is Button Then
                ctl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        ' Starts the details panel read-only. Every text box, combo box, check box and date picker
        ' inside it stays disabled until btnUpdate enables them.
        For Each ctl As Control In Me.pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads the reception record into the details panel and resets the panel to view mode. The
    ''' inner join returns only rows whose SupID exists in Suppliers, and only the first row is
    ''' used, which matches Save keeping the table to one row.
    ''' </summary>
    Private Sub DisplayData()
        'Request the reception details...
        Dim conString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        Dim strSQL As String = "SELECT Reception.*, Suppliers.SupNam FROM Reception INNER JOIN Suppliers ON Reception.SupID = Suppliers.SupID;"

        Dim dt As New DataTable

        mMode = ""
        Dim da As New OleDb.OleDbDataAdapter(strSQL, conString)
        da.Fill(dt)

        ' A row written only through the notes panel has no supplier, so the join returns nothing
        ' for it and the else branch below runs.
        If dt.Rows.Count <> 0 Then
            Dim dr As DataRow
            dr = dt.Rows(0)
            Me.cboSupplier.SelectedValue = dr.Item("SupID")
            Me.txtLocation.Text = dr.Item("RecLoc")
            Me.txtTime.Text = dr.Item("RecTim")
            Me.txtEnt.Text = dr.Item("Ent")
            Me.txtDecor.Text = dr.Item("Decor")
            'Date consultation...
            If dr.Item("ConDat") = "" Then
                Me.chkCons.Checked = False
                Me.datCons.Visible = False
            Else
                Me.chkCons.Checked = True
                Me.datCons.Visible = True
                Me.datCons.Value = dr.Item("ConDat")
            End If
            'Date provisionally booked
            If dr.Item("ProvBkDat") = "" Then
                Me.chkProv.Checked = False
                Me.datProv.Visible = False
            Else
                Me.chkProv.Checked = True
                Me.datProv.Visible = True
                Me.datProv.Value = dr.Item("ProvBkDat")
            End If
            'Date booking confirmed
            If dr.Item("BkCon") = "" Then
                Me.chkConf.Checked = False
                Me.datConf.Visible = False
            Else
                Me.chkConf.Checked = True
                Me.datConf.Visible = True
                Me.datConf.Value = dr.Item("BkCon")
            End If
            Me.txtNotes.Text = dr.Item("RecNotes")
        Else
            ' With no joined record, every field is cleared so that values from an earlier display
            ' do not linger.
            Me.cboSupplier.Text = ""
            Me.cboSupplier.SelectedIndex = -1
            Me.txtLocation.Text = ""
            Me.txtTime.Text = ""
            Me.txtEnt.Text = ""
            Me.txtDecor.Text = ""
            Me.chkCons.Checked = False
            Me.datCons.Visible = False
            Me.chkProv.Checked = False
            Me.datProv.Visible = False
            Me.chkConf.Checked = False
            Me.datConf.Visible = False
            Me.txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            da = New OleDb.OleDbDataAdapter("SELECT RecNotes FROM Reception", conString)
            dt = New DataTable
            da.Fill(dt)
            ' Only the first row's notes are shown. This matches btnSaveNotes, which writes the
            ' same text into every row.
            If dt.Rows.Count <> 0 Then Me.txtNotes.Text = dt.Rows(0).Item("RecNotes")
        End If

        ' View mode: the inputs are locked and the panel's buttons enabled. The settings after the
        ' loop then override it for the four editing buttons, hiding Save and Cancel and showing
        ' Update and Delete.
        For Each ctl As Control In Me.pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = False
            End If
            If TypeOf (ctl) Is Button Then
                ctl.Enabled = True
            End If
        Next

        Me.btnUpdate.Visible = True
        Me.btnUpdate.Enabled = True
        Me.btnSave.Visible = False
        Me.btnSave.Enabled = False
        Me.btnCancel.Visible = False
        Me.btnCancel.Enabled = False
        Me.btnDelete.Visible = True
        Me.btnDelete.Enabled = True
    End Sub


    ''' <summary>
    ''' Shows frmToDoList at this form's position and size, then disposes this form. btnMainMenu,
    ''' btnMainMenu4 and btnMainMenu5 do the same.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Returns from the reports panel to the details panel.
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()

        Me.pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Brings the details panel to the front on first display but also leaves the reports panel
    ''' visible behind it. This matters for picBoxHELP_Click, which tests the details panel first.
    ''' </summary>
    Private Sub frmReception_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()

        Me.pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' Shows the reports panel and hides the other three.
        Me.pnlReports.Visible = True
        Me.pnlReports.BringToFront()

        Me.pnlToDoItem.Visible = False
        Me.pnlAttach.Visible = False
        Me.pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Returns from the notes panel to the details panel.
        mMode = ""
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()

        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'Return to desktop...
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Updates every Reception row, which Save keeps to one. With no row yet, the notes go into a
    ''' new row with no supplier.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim lCmd As New OleDb.OleDbCommand
        Dim lConnection As Object
        Dim lSQL As String

        lConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        lSQL = "UPDATE Reception SET RecNotes = ?"
        lConnection.Open()
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection)
        lCmd.Parameters.AddWithValue("@RecNotes", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows updated. A result of 0 means the table is
        ' empty, so the same command, with its one parameter still attached, is reused for the
        ' insert.
        If lCmd.ExecuteNonQuery() = 0 Then
            lCmd.CommandText = "INSERT INTO Reception (RecNotes) VALUES (?)"
            lCmd.ExecuteNonQuery()
        End If
        lConnection.Close()

        'Confirmation...
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        Me.pnlNotes.Visible = True
        Me.pnlNotes.BringToFront()

        Me.pnlToDoItem.Visible = False
        Me.pnlReports.Visible = False
        Me.pnlAttach.Visible = False
    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' Clicking btnSaveNotes first writes the on-screen notes, so the report reads them; that
        ' click also shows the save confirmation. The report name and an empty gsFormula reach
        ' frmPreview through globals set before it is created.
        Me.btnSaveNotes.PerformClick()
        gsReportFile = "notreception.rpt"
        gsFormula = ""
        Dim frmReportForm As New frmPreview
        frmReportForm.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim conString As String
        Dim strSQL As String
        Dim dt As DataTable
        Dim da As OleDb.OleDbDataAdapter

        Dim lCatID As Long = mlCatID 'Reception

        conString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' Select * makes the grid's columns follow the table's column order. The first two are
        ' hidden, and the third and fourth get headers; grdDocs_CellClick reads those two as path
        ' and description.
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID

        da = New OleDb.OleDbDataAdapter(strSQL, conString)
        dt = New DataTable

        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            Me.grdDocs.Visible = True
            Me.grdDocs.DataSource = dt
            Me.grdDocs.Columns.Item(0).Visible = False
            Me.grdDocs.Columns.Item(1).Visible = False
            Me.grdDocs.Columns.Item(2).HeaderText = "File name"
            Me.grdDocs.Columns.Item(3).HeaderText = "Description"
            Me.grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            ' With no attachments, the grid is hidden instead of shown empty.
            Me.grdDocs.Visible = False
        End If

        Me.pnlAttach.Visible = True
        Me.pnlAttach.BringToFront()
        Me.pnlToDoItem.Visible = False
        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False
        ' Clearing the inputs stops a path left from an earlier visit from being acted on by Save,
        ' Delete or View.
        Me.txtFilePath.Text = ""
        Me.txtDocDes.Text = ""
    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'Return to desktop...
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Returns from the attachments panel to the details panel.
        mMode = ""
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()

        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False
        Me.pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        ' The box takes FileName however the dialog was closed.
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        ' The checks run in order: a path is given, the file exists now, and a description is
        ' entered. Any failure shows a message and saves nothing.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim lCmd As New OleDb.OleDbCommand
        Dim lSQL As String
        Dim lConnection As Object
        Dim lCatID As Long
        Dim lConString As String
        Dim da As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim dt As DataTable

        'just to start with, delete the existing entry with this file path...
        lConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed

        ' Removing a row with the same category and path first means a file attached again ends up
        ' listed once, carrying the new description.
        lSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        lConnection.Open()
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection)
        lCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        lCmd.ExecuteNonQuery()
        lConnection.Close()

        'Insert the new file...
        lSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"
        ' A failure in the insert jumps to SaveDocFailed after the delete above has already run.
        lConnection.Open()
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection)
        lCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        lCmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        lCmd.ExecuteNonQuery()
        lConnection.Close()
        ' From here on, errors are skipped line by line, so a problem while refreshing the grid
        ' neither reaches SaveDocFailed nor stops the routine.
        On Error Resume Next

        'Confirmation...
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Columns are removed before rebinding, so the new DataSource generates them again from
        ' the refreshed table. The hide and header settings below then apply to those new columns.
        Me.grdDocs.Columns.Clear()

        'Populate the datagrid...
        lCatID = mlCatID
        lConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID

        da = New OleDb.OleDbDataAdapter(strSQL, lConString)
        dt = New DataTable

        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            Me.grdDocs.Visible = True
            Me.grdDocs.DataSource = dt
            Me.grdDocs.Columns.Item(0).Visible = False
            Me.grdDocs.Columns.Item(1).Visible = False
            Me.grdDocs.Columns.Item(2).HeaderText = "File name"
            Me.grdDocs.Columns.Item(3).HeaderText = "Description"
            Me.grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            Me.grdDocs.Visible = False
        End If
        ' Keeps the success path out of the error handler below.
        Exit Sub

SaveDocFailed:
        ' Closing a connection that is already closed raises no error, so this line works
        ' whichever step failed.
        lConnection.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Deletes the attachment row matching txtFilePath for this category; the path is normally
    ''' filled by clicking a grid row. Only the database row is removed; this code does not touch
    ''' the file on disk.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim lCmd As New OleDb.OleDbCommand
        Dim lSQL As String
        Dim lConnection As Object
        Dim lConString As String
        Dim da As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim dt As DataTable

        lConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        lSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        lConnection.Open()
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection)
        lCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        lCmd.ExecuteNonQuery()
        lConnection.Close()

        ' Refreshes the grid the same way as after saving, then clears the inputs so the deleted
        ' path is not reused.
        Me.grdDocs.Columns.Clear()

        'Populate the datagrid...
        lConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        da = New OleDb.OleDbDataAdapter(strSQL, lConString)
        dt = New DataTable

        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            Me.grdDocs.Visible = True
            Me.grdDocs.DataSource = dt
            Me.grdDocs.Columns.Item(0).Visible = False
            Me.grdDocs.Columns.Item(1).Visible = False
            Me.grdDocs.Columns.Item(2).HeaderText = "File name"
            Me.grdDocs.Columns.Item(3).HeaderText = "Description"
            Me.grdDocs.Font = New System.Drawing.Font("Arial", 10)
        Else
            Me.grdDocs.Visible = False
        End If
        Me.txtFilePath.Text = ""
        Me.txtDocDes.Text = ""

    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Copies the current row's path and description, cells 2 and 3, into the inputs that Save,
        ' Delete and View act on.
        Me.txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        Me.txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Checks that the file still exists at that path, then opens it with the program the shell
    ''' associates with its type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If System.IO.File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        System.Diagnostics.Process.Start(Me.txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' Opens the help topic for the panel in view. Panels are tested in order and the first visible
    ''' one wins, so after Shown leaves both the details and reports panels visible, the details
    ''' topic opens. With no panel visible, nothing opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        If Me.pnlToDoItem.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf Me.pnlAttach.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf Me.pnlNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf Me.pnlReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    ''' <summary>
    ''' Each option selects one report file for frmPreview through gsReportFile and clears
    ''' gsFormula. Each option is tested on its own, so with none checked no preview opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Me.rad1.Checked Then
            gsReportFile = "reception.rpt"
            gsFormula = ""
            Dim frmReportForm As New frmPreview
            frmReportForm.Show()
        End If

        If Me.rad2.Checked Then
            gsReportFile = "supreception.rpt"
            gsFormula = ""
            Dim frmReportForm As New frmPreview
            frmReportForm.Show()
        End If

        If Me.rad3.Checked Then
            gsReportFile = "cosreception.rpt"
            gsFormula = ""
            Dim frmReportForm As New frmPreview
            frmReportForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Shows the date picker only while its box is ticked. Save likewise reads the date only when
    ''' the box is ticked.
    ''' </summary>
    Private Sub chkCons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCons.CheckedChanged
        If Me.chkCons.Checked Then
            Me.datCons.Visible = True
        Else
            Me.datCons.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the provisional booking date.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProv.CheckedChanged
        If Me.chkProv.Checked Then
            Me.datProv.Visible = True
        Else
            Me.datProv.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the booking confirmation date.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConf.CheckedChanged
        If Me.chkConf.Checked Then
            Me.datConf.Visible = True
        Else
            Me.datConf.Visible = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The comparison with 0 also catches an empty selection, because VB compares Nothing as
        ' equal to 0.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim lCmd As New OleDb.OleDbCommand
        Dim lConnection As Object
        Dim lSQL As String
        Dim ConsDat As String
        Dim ProvBkDat As String
        Dim BkCon As String

        lConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        ' The date is stored as text in the culture's short date format, without the time.
        If Me.chkCons.Checked Then
            ConsDat = Me.datCons.Value.ToShortDateString()
        Else
            ' An unticked box stores an empty string, which DisplayData later reads as no date
            ' set.
            ConsDat = ""
        End If

        If Me.chkProv.Checked Then
            ProvBkDat = Me.datProv.Value.ToShortDateString()
        Else
            ProvBkDat = ""
        End If

        If Me.chkConf.Checked Then
            BkCon = Me.datConf.Value.ToShortDateString()
        Else
            BkCon = ""
        End If

        'Need to delete the existing data first in this case otherwise corrupt data results!!
        lSQL = "DELETE * FROM Reception"
        lConnection.Open()
        ' The delete and insert share one transaction. If either one throws, Finally closes the
        ' connection before Commit, which rolls the transaction back and keeps the earlier row;
        ' the exception then leaves this routine before the confirmation.
        Dim lTrans As OleDb.OleDbTransaction = lConnection.BeginTransaction()
        Try
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection, lTrans)
        lCmd.ExecuteNonQuery()

        'Performs a save...
        lSQL = "INSERT INTO Reception (SupID, RecLoc, RecTim, Ent, Decor, RecNotes, ConDat, ProvBkDat, BkCon) VALUES (?,?,?,?,?,?,?,?,?)"

        ' The notes are written too, so replacing the row keeps the text from the notes panel. The
        ' nine parameters match the question marks by position, not by name.
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection, lTrans)
        lCmd.Parameters.AddWithValue("@SupID", Me.cboSupplier.SelectedValue)
        lCmd.Parameters.AddWithValue("@RecLoc", Me.txtLocation.Text)
        lCmd.Parameters.AddWithValue("@RecTim", Me.txtTime.Text)
        lCmd.Parameters.AddWithValue("@Ent", Me.txtEnt.Text)
        lCmd.Parameters.AddWithValue("@Decor", Me.txtDecor.Text)
        lCmd.Parameters.AddWithValue("@RecNotes", Me.txtNotes.Text)
        lCmd.Parameters.AddWithValue("@ConDat", ConsDat)
        lCmd.Parameters.AddWithValue("@ProvBkDat", ProvBkDat)
        lCmd.Parameters.AddWithValue("@BkCon", BkCon)
        lCmd.ExecuteNonQuery()
        lTrans.Commit()
        Finally
            lConnection.Close()
        End Try

        'Confirmation...
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Update the countdown calendar dates table..
        Call UpdateCountDownCalendar(ConsDat, "AUTO", "Reception.ConDat", "", 0)
        Call UpdateCountDownCalendar(ProvBkDat, "AUTO", "Reception.ProvBkDat", "", 0)
        Call UpdateCountDownCalendar(BkCon, "AUTO", "Reception.BkCon", "", 0)

        ' Returns to the details panel. DisplayData reloads the saved row and restores view mode.
        mMode = ""
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlReports.Visible = False
        DisplayData()

    End Sub

    ''' <summary>
    ''' Passes the selected supplier to the suppliers form through glSupID and records this form in
    ''' gFrmReturnTo, with gbReturnToMenu set to False. This form is hidden, not disposed, so it
    ''' keeps its state, and Activated refreshes the header when it becomes active again.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        'Link to suppliers...
        glSupID = cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Same hand-over to the costs form, passing this form's category through glCatID.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        'Link to costs...
        glCatID = mlCatID
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmCosts.Show()
        frmCosts.Top = Me.Top
        frmCosts.Left = Me.Left
        frmCosts.Width = Me.Width
        frmCosts.Height = Me.Height
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Reloads the supplier list each time it drops down, so changes made to Suppliers since the
    ''' last load appear. The selected SupID is kept across the rebind and restored; if nothing was
    ''' selected, no entry is selected afterwards.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim conString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        Dim strSQL As String = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        Dim lSupID As Object = Me.cboSupplier.SelectedValue

        Dim da As New OleDb.OleDbDataAdapter(strSQL, conString)
        Dim dt As New DataTable
        da.Fill(dt)

        Me.cboSupplier.DataSource = dt
        Me.cboSupplier.DisplayMember = "SupNam"
        Me.cboSupplier.ValueMember = "SupID"
        If lSupID Is Nothing Then
            Me.cboSupplier.SelectedIndex = -1
        Else
            Me.cboSupplier.SelectedValue = lSupID
        End If

    End Sub

    ''' <summary>
    ''' Edit mode: the details panel's inputs are enabled and its buttons disabled, so the user
    ''' leaves it through Save or Cancel. Save and Cancel are set after the loop so that they end up
    ''' enabled.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        For Each ctl As Control In Me.pnlToDoItem.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is DateTimePicker Then
                ctl.Enabled = True
            End If
            If TypeOf (ctl) Is Button Then
                ctl.Enabled = False
            End If
        Next

        Me.btnUpdate.Visible = False
        Me.btnSave.Visible = True
        Me.btnSave.Enabled = True
        Me.btnCancel.Visible = True
        Me.btnCancel.Enabled = True
        Me.btnDelete.Visible = False
        Me.btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by reloading the stored record, which also returns the panel to view
    ''' mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' Empties the whole Reception table, notes included. Empty dates are then passed to
    ''' UpdateCountDownCalendar for the three milestones before the cleared form is redisplayed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim lCmd As New OleDb.OleDbCommand
        Dim lConnection As Object
        Dim lSQL As String
        lConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        lSQL = "DELETE * FROM Reception"
        lConnection.Open()
        lCmd = New OleDb.OleDbCommand(lSQL, lConnection)
        lCmd.ExecuteNonQuery()
        lConnection.Close()

        'Update the countdown calendar dates table..
        Call UpdateCountDownCalendar("", "AUTO", "Reception.ConDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Reception.ProvBkDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Reception.BkCon", "", 0)

        Me.DisplayData()

    End Sub
End Class
