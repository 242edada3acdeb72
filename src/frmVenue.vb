Imports System.IO
Imports System.Data.OleDb


Public Class frmVenue
    ''' <summary>
    ''' Cleared to "" by DisplayData, btnSave_Click and the two Back buttons; this file never reads
    ''' it.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long = 1 'HAS TO BE SAME AS TABLE

    Private Sub frmVenue_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The heading is rebuilt from the shared globals on every activation, so it is current
        ' again when this form is shown after frmSuppliers or frmCosts.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' With a date set and glDaysLeft of 30, this reads "on <date> (30 days to go)".
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

    End Sub

    Private Sub frmVenue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Confirmation is asked only while the entry panel is visible. Otherwise the application
        ' ends at once through End, which stops the whole program and not just this form.
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & Chr(13) & Chr(10) & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Cancelling the close keeps the form open with its unsaved edits still in place.
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If

    End Sub

    Private Sub frmVenue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsSupplier As DataTable

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strOleQry = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' Passing a connection string lets the adapter open and close its own connection around
        ' Fill.
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsSupplier = New DataTable
        objOleDataAdapter.Fill(rsSupplier)
        ' The supplier list must be bound before DisplayData runs, so that setting SelectedValue
        ' to the saved SupID can find a matching item.
        cboSupplier.DataSource = rsSupplier
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' This clears the choice first; DisplayData then selects the saved supplier if a row
        ' exists.
        cboSupplier.SelectedValue = -1

        DisplayData()

        BackColor = Color.FromArgb(255, 240, 245)

        'set background colours for labels and panels
        Dim objCtl As Control
        ' Only direct children of the form are recoloured: labels and panels get the pink
        ' background and buttons get grey. Controls nested inside panels keep their own colours.
        For Each objCtl In Me.Controls
            If TypeOf (objCtl) Is Label Then
                objCtl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (objCtl) Is Panel Then
                objCtl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (objCtl) Is Button Then
                objCtl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        ' The entry fields start read-only. DisplayData repeats this and also re-enables the
        ' panel's buttons.
        For Each objCtl In pnlToDoItem.Controls
            If TypeOf (objCtl) Is TextBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is ComboBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is CheckBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is DateTimePicker Then
                objCtl.Enabled = False
            End If
        Next

    End Sub

    Private Sub DisplayData()

        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsToDoItem As DataTable
        Dim objCtl As Control
        Dim objRow As DataRow

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The inner join returns nothing for a Venue row whose SupID has no matching supplier. A
        ' notes-only row written by btnSaveNotes_Click is one such case, and it falls to the Else
        ' branch below.
        strOleQry = "SELECT Venue.*, Suppliers.SupNam FROM Venue INNER JOIN Suppliers ON Venue.SupID = Suppliers.SupID;"
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsToDoItem = New DataTable
        mMode = ""

        objOleDataAdapter.Fill(rsToDoItem)

        If rsToDoItem.Rows.Count <> 0 Then
            ' Only the first row is shown, because btnSave_Click keeps the table at a single row.
            objRow = rsToDoItem.Rows(0)
            'go through data
            cboSupplier.SelectedValue = objRow.Item("SupID")
            ' Any value other than "Y" leaves the box unticked. The same rule applies to Con and
            ' Mar.
            If objRow.Item("Accom") = "Y" Then
                chkOver.Checked = True
            Else
                chkOver.Checked = False
            End If
            txtOver.Text = objRow.Item("AccomNot")

            If objRow.Item("Con") = "Y" Then
                chkConfetti.Checked = True
            Else
                chkConfetti.Checked = False
            End If
            txtConfetti.Text = objRow.Item("ConNot")

            If objRow.Item("Mar") = "Y" Then
                chkMarquee.Checked = True
            Else
                chkMarquee.Checked = False
            End If
            txtMarquee.Text = objRow.Item("MarNot")

            ' An empty date string means no date was recorded. Setting Checked here also fires the
            ' CheckedChanged handler, which sets the same visibility.
            If objRow.Item("ConDat") = "" Then
                chkCons.Checked = False
                datCons.Visible = False
            Else
                chkCons.Checked = True
                datCons.Visible = True
                ' The stored text is the short-date string written by btnSave_Click and is
                ' converted back to a date on assignment.
                datCons.Value = objRow.Item("ConDat")
            End If
            If objRow.Item("ProvBkDat") = "" Then
                chkProv.Checked = False
                datProv.Visible = False
            Else
                chkProv.Checked = True
                datProv.Visible = True
                datProv.Value = objRow.Item("ProvBkDat")
            End If
            If objRow.Item("BkCon") = "" Then
                chkConf.Checked = False
                datConf.Visible = False
            Else
                chkConf.Checked = True
                datConf.Visible = True
                datConf.Value = objRow.Item("BkCon")
            End If

            txtNotes.Text = objRow.Item("VenueNotes")
        Else
            'no data - clear
            cboSupplier.Text = ""
            ' Clearing both Text and SelectedIndex leaves the combo with no supplier shown.
            cboSupplier.SelectedIndex = -1
            chkOver.Checked = False
            txtOver.Text = ""
            chkConfetti.Checked = False
            txtConfetti.Text = ""
            chkMarquee.Checked = False
            txtMarquee.Text = ""
            chkCons.Checked = False
            datCons.Visible = False
            chkProv.Checked = False
            datProv.Visible = False
            chkConf.Checked = False
            datConf.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            objOleDataAdapter = New OleDbDataAdapter("SELECT VenueNotes FROM Venue", strConnString)
            rsToDoItem = New DataTable
            objOleDataAdapter.Fill(rsToDoItem)
            ' Only the first row's notes are shown if several rows exist.
            If rsToDoItem.Rows.Count <> 0 Then txtNotes.Text = rsToDoItem.Rows(0).Item("VenueNotes")
        End If

        ' This is view mode: inputs inside the entry panel are locked and its buttons are usable.
        ' btnUpdate_Click does the reverse.
        For Each objCtl In pnlToDoItem.Controls
            If TypeOf (objCtl) Is TextBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is ComboBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is CheckBox Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is DateTimePicker Then
                objCtl.Enabled = False
            End If
            If TypeOf (objCtl) Is Button Then
                objCtl.Enabled = True
            End If
        Next

        ' In view mode only Update and Delete are offered. Save and Cancel appear only while
        ' editing.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True

    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click

        ' The to-do list form is placed over this form's exact bounds so the switch looks like one
        ' window. This form is then disposed, not hidden, unlike the Suppliers and Costs buttons.
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' The report panel is hidden here; the notes and attach panels are left as they are.
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

    End Sub

    Private Sub frmVenue_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        ' Both panels end up visible, with the entry panel on top. The help handler checks
        ' pnlToDoItem first, so its topic is chosen.
        pnlReports.Visible = True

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

        ' All other panels are hidden, so the report panel is the only one visible.
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False

    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False

    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim objOleCmd As OleDbCommand = New OleDbCommand
        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleConn As Object

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        objOleConn = New OleDbConnection(strConnString)

        ' There is no WHERE clause, so every Venue row is updated. If no Venue row exists yet,
        ' the notes go into a new row with no supplier.
        strOleQry = "UPDATE Venue SET VenueNotes = ?"
        objOleConn.Open()
        objOleCmd = New OleDbCommand(strOleQry, objOleConn)
        objOleCmd.Parameters.Add("@VenueNotes", OleDbType.LongVarWChar).Value = txtNotes.Text
        ' ExecuteNonQuery returns the number of rows changed. Zero means the Venue table is empty,
        ' so a row holding only the notes is added.
        If objOleCmd.ExecuteNonQuery() = 0 Then
            objOleCmd.CommandText = "INSERT INTO Venue (VenueNotes) VALUES (?)"
            objOleCmd.ExecuteNonQuery()
        End If
        objOleConn.Close()

        ' The message is shown only after both statements ran without an exception.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click

        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        Dim objReportForm As frmPreview

        ' Saving first means the report reads the notes as they are now in the text box, not the
        ' last saved copy.
        btnSaveNotes.PerformClick() 'save before printing

        ' Sets the shared report globals before the preview form opens. An empty gsFormula is
        ' passed with every report on this form.
        gsReportFile = "notvenue.rpt" 'report name in project folder
        gsFormula = ""

        objReportForm = New frmPreview
        objReportForm.Show()

    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click

        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsDocs As DataTable
        Dim CatID As Long

        CatID = mlCatID

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Shows only attachments whose CatID matches this form's fixed category.
        strOleQry = "Select * from ToDoFiles WHERE CatID = " & CatID
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsDocs = New DataTable
        objOleDataAdapter.Fill(rsDocs)
        If rsDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = rsDocs
            grdDocs.Columns(0).Visible = False 'catid
            grdDocs.Columns(1).Visible = False 'table ID
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            'no docs for this item
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        ' The entry boxes start empty each time the panel opens.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click

        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()

    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click

        ' Returns to the entry panel and hides every other panel.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        ' The dialog result is not checked; if the user cancels, the text box gets whatever
        ' FileName the dialog holds.
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        ' There are three checks in order: a path is given, the file exists on disk, and a
        ' description is entered. Each failure puts focus on the box to fix and stops.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFilePath.Focus()
            Exit Sub
        End If

        If Not IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFilePath.Focus()
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDocDes.Focus()
            Exit Sub
        End If

        Dim objOleCmd As OleDbCommand = New OleDbCommand
        Dim strConnString As String
        Dim strQry As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsDocs As DataTable
        Dim CatID As Long

        CatID = mlCatID

        Dim objOleConn As OleDbConnection = New OleDbConnection
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        objOleConn = New OleDbConnection(strConnString)

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed
        'delete any existing entry
        strQry = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        objOleConn.Open()
        objOleCmd = New OleDbCommand(strQry, objOleConn)
        objOleCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        ' Deleting any row with the same category and path before inserting means attaching the
        ' same file twice leaves one row with the latest description.
        objOleCmd.ExecuteNonQuery()
        objOleConn.Close()

        'now save new one
        strQry = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" _
        & mlCatID & ",?,?)"
        objOleConn.Open()
        objOleCmd = New OleDbCommand(strQry, objOleConn)
        ' The parameters are added in the same order as the two "?" markers, FilePath then DocDes,
        ' because OleDb matches them by position.
        objOleCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        objOleCmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        objOleCmd.ExecuteNonQuery()
        objOleConn.Close()
        ' From here on, errors are ignored, so a failure while refreshing the grid does not reach
        ' the failure message.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'now display all docs again
        grdDocs.Columns.Clear()
        CatID = mlCatID
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strOleQry = "Select * from ToDoFiles WHERE CatID = " & CatID
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsDocs = New DataTable
        objOleDataAdapter.Fill(rsDocs)
        If rsDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = rsDocs
            grdDocs.Columns(0).Visible = False 'catid
            grdDocs.Columns(1).Visible = False 'table ID
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            'no docs for this item
            grdDocs.Visible = False
        End If

        ' This exit keeps a successful save from falling through into the failure handler below.
        Exit Sub
SaveDocFailed:
        ' Closes the connection left open by the failed step, then shows the error text.
        objOleConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click

        ' The path normally comes from clicking a grid row (grdDocs_CellClick), but a typed path
        ' is used as it stands.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim objOleCmd As OleDbCommand = New OleDbCommand
        Dim strConnString As String
        Dim strQry As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsDocs As DataTable

        Dim objOleConn As Object
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        objOleConn = New OleDbConnection(strConnString)

        'delete any existing entry
        strQry = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        objOleConn.Open()
        objOleCmd = New OleDbCommand(strQry, objOleConn)
        objOleCmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        objOleCmd.ExecuteNonQuery()
        objOleConn.Close()

        'now need to display all docs again
        grdDocs.Columns.Clear()
        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strOleQry = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsDocs = New DataTable
        objOleDataAdapter.Fill(rsDocs)
        If rsDocs.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = rsDocs
            grdDocs.Columns(0).Visible = False 'catid
            grdDocs.Columns(1).Visible = False 'table ID
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            'no docs for this item
            grdDocs.Visible = False
        End If

        ' The boxes are emptied so a second click cannot delete with a stale path.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        ' After a click, CurrentRow is the clicked row. Cells 2 and 3 are the file path and
        ' description columns set up in btnAttFil_Click.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value

    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & Chr(13) & Chr(10) & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Process.Start with a file path opens the file in the application associated with its
        ' type.
        Process.Start(txtFilePath.Text)

    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        HelpProvider1.HelpNamespace = gsHelpFile
        ' The topic follows the first visible panel in this order. If no panel is visible, no help
        ' is shown.
        If pnlToDoItem.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim objReportForm As frmPreview

        ' Each radio button is checked separately. Normally only one in a group is ticked, so one
        ' preview opens; if none is ticked, nothing opens.
        If rad1.Checked Then
            gsReportFile = "venue.rpt"
            gsFormula = ""
            objReportForm = New frmPreview
            objReportForm.Show()
        End If

        If rad2.Checked Then
            gsReportFile = "supvenue.rpt"
            gsFormula = ""
            objReportForm = New frmPreview
            objReportForm.Show()
        End If

        If rad3.Checked Then
            gsReportFile = "cosvenue.rpt"
            gsFormula = ""
            objReportForm = New frmPreview
            objReportForm.Show()
        End If

    End Sub

    Private Sub chkCons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCons.CheckedChanged

        ' The date picker is shown only while its box is ticked. btnSave_Click treats a hidden,
        ' unticked date as no date.
        If chkCons.Checked = True Then
            datCons.Visible = True
        Else
            datCons.Visible = False
        End If

    End Sub

    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProv.CheckedChanged

        If chkProv.Checked = True Then
            datProv.Visible = True
        Else
            datProv.Visible = False
        End If

    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConf.CheckedChanged

        If chkConf.Checked = True Then
            datConf.Visible = True
        Else
            datConf.Visible = False
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With nothing selected, SelectedValue is Nothing, and VB compares Nothing as 0, so an
        ' empty choice is also stopped here.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim objOleCmd As OleDbCommand = New OleDbCommand
        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleConn As Object
        Dim strBookConf As String
        Dim strProvBook As String
        Dim strConsul As String
        Dim strConfetti As String
        Dim strOver As String
        Dim strMarquee As String

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        objOleConn = New OleDbConnection(strConnString)

        'OVERNIGHT
        If chkOver.Checked Then
            strOver = "Y"
        Else
            strOver = "N"
        End If
        'CONFETTI
        If chkConfetti.Checked Then
            strConfetti = "Y"
        Else
            strConfetti = "N"
        End If
        'MARQUEE
        If chkMarquee.Checked Then
            strMarquee = "Y"
        Else
            strMarquee = "N"
        End If
        'CONSULT DATE
        If chkCons.Checked Then
            ' The date is formatted as the current culture's short date, e.g. "02/01/2008", without
            ' the time.
            strConsul = datCons.Value.ToShortDateString() '02/01/2008
        Else
            strConsul = ""
        End If
        'PROV BOOK DATE
        If chkProv.Checked Then
            strProvBook = datProv.Value.ToShortDateString() '02/01/2008
        Else
            strProvBook = ""
        End If
        'BOOK CONFIRM DATE
        If chkConf.Checked Then
            strBookConf = datConf.Value.ToShortDateString() '02/01/2008
        Else
            strBookConf = ""
        End If

        'first delete existing record as only ever one
        strOleQry = "DELETE * FROM Venue"
        objOleConn.Open()
        ' The delete and the insert share one transaction. If either throws, Commit is never
        ' reached and the Finally block closes the connection with nothing committed.
        Dim objOleTrans As OleDbTransaction = objOleConn.BeginTransaction()
        Try
        objOleCmd = New OleDbCommand(strOleQry, objOleConn, objOleTrans)
        objOleCmd.ExecuteNonQuery()

        'create qry and save
        strOleQry = "INSERT INTO Venue (" _
                   & "SupID, Accom, AccomNot, Con, ConNot, Mar, MarNot, VenueNotes, ConDat, ProvBkDat, BkCon" _
                   & ") " _
                   & "VALUES (" _
                   & cboSupplier.SelectedValue _
                   & ",?,?,?,?,?,?,?,?,?,?" _
                   & ")"

        objOleCmd = New OleDbCommand(strOleQry, objOleConn, objOleTrans)
        objOleCmd.Parameters.AddWithValue("@Accom", strOver)
        objOleCmd.Parameters.AddWithValue("@AccomNot", txtOver.Text)
        objOleCmd.Parameters.AddWithValue("@Con", strConfetti)
        objOleCmd.Parameters.AddWithValue("@ConNot", txtConfetti.Text)
        objOleCmd.Parameters.AddWithValue("@Mar", strMarquee)
        objOleCmd.Parameters.AddWithValue("@MarNot", txtMarquee.Text)
        ' Notes are typed as a long text parameter, as in btnSaveNotes_Click. The other values go
        ' through AddWithValue.
        objOleCmd.Parameters.Add("@VenueNotes", OleDbType.LongVarWChar).Value = txtNotes.Text
        objOleCmd.Parameters.AddWithValue("@ConDat", strConsul)
        objOleCmd.Parameters.AddWithValue("@ProvBkDat", strProvBook)
        objOleCmd.Parameters.AddWithValue("@BkCon", strBookConf)
        objOleCmd.ExecuteNonQuery()
        objOleTrans.Commit()
        Finally
        objOleConn.Close()
        End Try

        ' When the insert throws, the exception leaves this method after Finally, so this message,
        ' the calendar updates and the refresh are skipped.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date is passed with its "Table.Column" key. An empty string is passed for an
        ' unticked date, just as btnDelete_Click does for all three.
        Call UpdateCountDownCalendar(strConsul, "AUTO", "Venue.ConDat", "", 0)
        Call UpdateCountDownCalendar(strProvBook, "AUTO", "Venue.ProvBkDat", "", 0)
        Call UpdateCountDownCalendar(strBookConf, "AUTO", "Venue.BkCon", "", 0)

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        ' Reloading from the database shows what was actually saved and returns the panel to
        ' read-only view.
        DisplayData()

    End Sub

    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click

        ' The current supplier is handed over through globals. gFrmReturnTo and gbReturnToMenu =
        ' False are set before the other form opens.
        glSupID = cboSupplier.SelectedValue

        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height

        ' This form is only hidden, not disposed, so its state remains when it is shown again.
        Me.Visible = False

    End Sub

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click

        ' The costs form receives this form's category through glCatID, in the same hand-over
        ' pattern as btnSuppliers_Click.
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
    ''' The supplier list is reloaded every time the list opens, so suppliers added on the Suppliers
    ''' form appear. The current selection is kept across the rebind.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleDataAdapter As OleDbDataAdapter
        Dim rsSupplier As DataTable
        ' The selection is captured before rebinding, because replacing the DataSource changes
        ' SelectedValue.
        Dim oSupID As Object = cboSupplier.SelectedValue

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strOleQry = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        objOleDataAdapter = New OleDbDataAdapter(strOleQry, strConnString)
        rsSupplier = New DataTable
        objOleDataAdapter.Fill(rsSupplier)
        cboSupplier.DataSource = rsSupplier
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' If nothing was selected before, nothing is selected after the reload either.
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim objCtl As Control

        ' Edit mode: inputs in the entry panel are unlocked and its buttons are disabled. Save and
        ' Cancel are re-enabled after the loop, so this order must stay.
        For Each objCtl In pnlToDoItem.Controls
            If TypeOf (objCtl) Is TextBox Then
                objCtl.Enabled = True
            End If
            If TypeOf (objCtl) Is ComboBox Then
                objCtl.Enabled = True
            End If
            If TypeOf (objCtl) Is CheckBox Then
                objCtl.Enabled = True
            End If
            If TypeOf (objCtl) Is DateTimePicker Then
                objCtl.Enabled = True
            End If
            If TypeOf (objCtl) Is Button Then
                objCtl.Enabled = False
            End If
        Next

        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Reloads the saved row, which discards the edits and returns to read-only view.
        DisplayData()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If MessageBox.Show("Are you sure you wish to delete this entry?" & Chr(13) & Chr(10) & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim objOleCmd As OleDbCommand = New OleDbCommand
        Dim strConnString As String
        Dim strOleQry As String
        Dim objOleConn As Object

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        objOleConn = New OleDbConnection(strConnString)

        'first delete existing record as only ever one
        strOleQry = "DELETE * FROM Venue"
        objOleConn.Open()
        objOleCmd = New OleDbCommand(strOleQry, objOleConn)
        objOleCmd.ExecuteNonQuery()
        objOleConn.Close()

        ' Passing empty strings for all three date keys matches what btnSave_Click sends for
        ' unticked dates.
        Call UpdateCountDownCalendar("", "AUTO", "Venue.ConDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Venue.ProvBkDat", "", 0)
        Call UpdateCountDownCalendar("", "AUTO", "Venue.BkCon", "", 0)

        ' With the table empty, DisplayData clears the fields and shows a blank entry.
        DisplayData()

    End Sub

End Class
