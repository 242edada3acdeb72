Imports System.IO

Partial Public Class frmBreakfast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the main list and gives it this form's position and size so the switch looks like it
    ''' happens in place, then disposes this form; the other main-menu buttons use the same
    ''' hand-off.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        ' Dispose closes this form and releases its controls, so no statement after it may touch
        ' them.
        Dispose()
    End Sub

    ''' <summary>
    ''' Only the reports panel is hidden here; BringToFront is what puts the item panel above any
    ''' other panel that is still visible.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Binds the supplier combo, fills the fields through DisplayData, applies the colour scheme
    ''' and then disables the item panel's inputs, so the item opens read-only.
    ''' </summary>
    Private Sub frmBreakfast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sConnection As String
        Dim sSQL As String
        Dim adp As OleDb.OleDbDataAdapter
        Dim datSupplier As DataTable
        ' Every routine here rebuilds this same connection string from gsDBFile.
        sConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' Fill combo with suppliers
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        adp = New OleDb.OleDbDataAdapter(sSQL, sConnection)
        datSupplier = New DataTable
        adp.Fill(datSupplier)

        ' DataSource, DisplayMember and ValueMember are set before SelectedValue so that -1 is
        ' looked up in SupID; no row matches unless some supplier has SupID -1, so the combo
        ' starts with nothing selected before DisplayData runs.
        cboSupplier.DataSource = datSupplier
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        cboSupplier.SelectedValue = -1

        ' Fill in the data
        DisplayData()

        Me.BackColor = Color.FromArgb(255, 240, 245)

        ' Walks only the form's direct children, so labels and buttons placed inside panels keep
        ' their own colours; the panels themselves are recoloured.
        For Each ctlControl As Control In Me.Controls
            If TypeOf (ctlControl) Is Label Then
                ctlControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctlControl) Is Panel Then
                ctlControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf (ctlControl) Is Button Then
                ctlControl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next
        ' Disables only direct children of pnlToDoItem of these four types; inputs nested deeper,
        ' and other control types, stay enabled.
        For Each ctlControl As Control In pnlToDoItem.Controls
            If TypeOf (ctlControl) Is TextBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf (ctlControl) Is ComboBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf (ctlControl) Is CheckBox Then
                ctlControl.Enabled = False
            End If
            If TypeOf (ctlControl) Is DateTimePicker Then
                ctlControl.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The reports panel stays visible underneath the item panel, which is why the help handler has
    ''' to test pnlToDoItem first.
    ''' </summary>
    Private Sub frmBreakfast_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'Go back to the Main Menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' Hides every other panel, so only the reports panel is showing.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike btnBack, this also clears mMode when leaving the notes panel.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'Go back to the Main Menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every row in Breakfast gets the same notes; the table
    ''' works as a single notes store.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim sSql As String
        Dim cnAdoCon As Object

        cnAdoCon = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                               & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        sSql = "UPDATE Breakfast SET BrekNotes = ?"

        cnAdoCon.Open()
        cmd = New OleDb.OleDbCommand(sSql, cnAdoCon)
        ' Jet binds "?" placeholders by position, so the single parameter's name does not matter.
        cmd.Parameters.AddWithValue("?", txtNotes.Text)
        ' With an empty table the UPDATE affects 0 rows and the same command, keeping its
        ' parameter, inserts one row; with 3 rows all 3 are updated and nothing is inserted.
        If cmd.ExecuteNonQuery() = 0 Then
            cmd.CommandText = "INSERT INTO Breakfast (BrekNotes) VALUES (?)"
            cmd.ExecuteNonQuery()
        End If
        cnAdoCon.Close()
        MessageBox.Show("Data saved successfully", _
                        "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.None)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' PerformClick saves the notes first, and shows the save message, so the notes report reads
    ''' the current text.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        Dim frmPreview As frmPreview
        btnSaveNotes.PerformClick()
        gsReportFile = "notwedbreak.rpt"
        gsFormula = ""
        frmPreview = New frmPreview
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Opens the attachments panel for this form's category and lists the files already attached to
    ''' it.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim adp As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim strConnection As String
        Dim intCategoryID As Long
        Dim dat As DataTable

        intCategoryID = mlCatID
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                        gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' mlCatID is a number placed straight into the SQL, so no parameter is needed for it.
        strSQL = "Select * from ToDoFiles WHERE CatID = " & intCategoryID

        adp = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        dat = New DataTable
        adp.Fill(dat)

        ' Rows.Count is converted to Boolean: any nonzero count shows the grid and 0 hides it.
        If (dat.Rows.Count) Then
            grdDocs.Visible = True
            grdDocs.DataSource = dat
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        ' Clears the fields so no path left from before is used for save, delete or view.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'Go back to the Main Menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' The text box takes FileName whether the dialog was confirmed or cancelled, so a cancel
        ' keeps whatever FileName already held.
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks that a path is given, that the file exists and that a description is given, then
    ''' replaces any earlier row for the same category and path before refreshing the grid.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim sSql As String
        Dim cnAdoCon As Object
        Dim strConnection As String
        Dim strSQL As String
        Dim adp As OleDb.OleDbDataAdapter
        Dim dat As DataTable
        Dim intCategoryID As Long

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", _
               "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine _
                             & "Please select a valid file", _
                            "PrireVel Wedding Planner", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", _
               "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        cnAdoCon = _
        New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
        & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed

        'Delete the file to make sure it is not repeated in the database
        sSql = "DELETE * FROM ToDoFiles WHERE " _
         & "CatID = " & mlCatID & _
         " AND FilePath = ?"

        ' Removing the matching row first means attaching the same path again replaces its
        ' description instead of adding a duplicate row.
        cnAdoCon.Open()
        cmd = New OleDb.OleDbCommand(sSql, cnAdoCon)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        cnAdoCon.Close()

        'Write the document to the database, with information about it
        sSql = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" _
               & mlCatID & ",?,?)"


        cnAdoCon.Open()
        cmd = New OleDb.OleDbCommand(sSql, cnAdoCon)
        ' The order matters: the first "?" is FilePath and the second is DocDes.
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.Parameters.AddWithValue("?", txtDocDes.Text)
        cmd.ExecuteNonQuery()
        cnAdoCon.Close()
        ' After the insert, errors no longer go to SaveDocFailed; the message and grid refresh go
        ' on past any failing statement.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", _
                        "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.None)

        ' Clearing the columns before rebinding makes the grid build fresh columns, so the indexes
        ' below match the new data.
        grdDocs.Columns.Clear()
        intCategoryID = mlCatID
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                        gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & intCategoryID

        adp = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        dat = New DataTable
        adp.Fill(dat)

        If (dat.Rows.Count) Then
            grdDocs.Visible = True
            grdDocs.DataSource = dat
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' Stops the normal path from falling into the error handler.
        Exit Sub
SaveDocFailed:
        ' Closing an OleDbConnection that is already closed does nothing, so this is fine
        ' whichever step failed.
        cnAdoCon.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub


    ''' <summary>
    ''' Deletes the attachment row for the selected path in this category, then reloads the grid and
    ''' clears the fields. No error handler is set, so a database error here is not caught.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim sSql As String
        Dim cnAdoCon As Object
        Dim strConnection As String
        Dim strSQL As String
        Dim adp As OleDb.OleDbDataAdapter
        Dim dat As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", _
               "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The dialog shows only Yes and No, so any answer other than No goes on with the delete.
        If MessageBox.Show("Are you sure you wish to delete the selected file?", _
                       "PrireVel Wedding Planner", _
                       MessageBoxButtons.YesNo, _
                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        cnAdoCon = _
           New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
           & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'Delete the file from the database
        sSql = "DELETE * FROM ToDoFiles WHERE " _
         & "CatID = " & mlCatID & _
         " AND FilePath = ?"

        cnAdoCon.Open()
        cmd = New OleDb.OleDbCommand(sSql, cnAdoCon)
        cmd.Parameters.AddWithValue("?", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        cnAdoCon.Close()

        ' Same refresh as in btnSaveDoc_Click: the columns are rebuilt, the grid is hidden when no
        ' rows remain, and then the fields are cleared.
        grdDocs.Columns.Clear()
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                        gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        adp = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        dat = New DataTable
        adp.Fill(dat)

        If (dat.Rows.Count) Then
            grdDocs.Visible = True
            grdDocs.DataSource = dat
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Copies the path and description from the current row into the fields that the save,
        ' delete and view buttons read.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", _
               "PrireVel Wedding Planner", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine _
                             & "Please select a valid file", _
                            "PrireVel Wedding Planner", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Passing a file path to Process.Start opens it with whatever program the shell associates
        ' with its type.
        Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' Picks the help topic from the first visible panel in this order; if no panel is visible, no
    ''' help opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile

        If pnlToDoItem.Visible = True Then
            ' Tested first because after Shown the reports panel is still visible underneath the
            ' item panel.
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    ''' <summary>
    ''' Each checked option chooses a report file and opens its own preview; if no option is
    ''' checked, no preview opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            gsReportFile = "wedbreak.rpt"
            gsFormula = ""
            Dim frmPreview As frmPreview
            frmPreview = New frmPreview
            frmPreview.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supwedbreak.rpt"
            gsFormula = ""
            Dim frmPreview As frmPreview
            frmPreview = New frmPreview
            frmPreview.Show()
        End If
        If rad3.Checked = True Then
            gsReportFile = "coswedbreak.rpt"
            gsFormula = ""
            Dim frmPreview As frmPreview
            frmPreview = New frmPreview
            frmPreview.Show()
        End If
    End Sub

    ''' <summary>
    ''' The date picker is shown only while its checkbox is ticked; chkProv and chkConf below do the
    ''' same for their pickers.
    ''' </summary>
    Private Sub chkCons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCons.CheckedChanged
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
End Class
