' Edits the one videographer entry kept in the Video table, and lets the user attach files to
' category 11, keep notes and print reports, all on one form whose panels (item, notes,
' attachments, reports) are switched by showing one and hiding the others. Load binds the supplier
' list and calls DisplayData, which fills the controls from the database and leaves the item panel
' read-only. btnUpdate unlocks the inputs. Save replaces the Video rows inside one transaction,
' refreshes the countdown calendar and calls DisplayData again, while Cancel simply calls
' DisplayData. Dates travel as short-date strings, with an empty string meaning "not set", and the
' database path, wedding details and report choice come from shared globals.
Imports System.Data.OleDb
Imports System.IO
Public Class frmVideographer
    Public mMode As String
    Public mlCatID As Long

    Private Sub frmVideographer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sAccessConnectionString, sSQL As String
        Dim ua As OleDbDataAdapter
        Dim dt As DataTable
        Dim ctrl As Control

        mlCatID = 11
        Label1.Text = "Videographer"
        lblSupNam.Text = "Videographer"
        lblSupNam2.Text = "Videographer"
        Label3.Text = "Videographer Reports"
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date the second line stays blank rather than showing a countdown with an
        ' empty date.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'Populate the combobox cboSupplier with a list of the suppliers
        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ua = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dt = New DataTable
        ' Fill opens and closes the connection itself, so no explicit Open or Close is needed for
        ' these adapter reads.
        ua.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Starts with no supplier chosen; DisplayData, called next, selects the stored supplier
        ' when a Video row exists.
        cboSupplier.SelectedValue = -1

        'Display any existing data on the screen
        DisplayData()

        'Set the background colour
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only the form's direct children are recoloured; controls nested inside panels keep their
        ' own colours.
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Label Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctrl Is Panel Then
                ctrl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf ctrl Is Button Then
                ctrl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        ' The item panel opens in view mode: every input inside it is locked until btnUpdate is
        ' clicked.
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Asks for confirmation only while the item panel is visible; closing from the notes,
    ''' attachment or reports panel goes straight through.
    ''' </summary>
    Private Sub frmVideographer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'If the To Do List screen is displayed, then check that the user wishes to exit.
        If pnlToDoItem.Visible = True Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & _
                               "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Cancelling the close keeps the form, and the whole program, running.
                e.Cancel = True
                Exit Sub
            End If
        End If


        End
    End Sub

    ''' <summary>
    ''' Loads the stored entry into the controls and always ends in view mode, with inputs locked,
    ''' Update and Delete shown, and Save and Cancel hidden; Load, Save, Cancel and Delete all rely
    ''' on it for that reset.
    ''' </summary>
    Private Sub DisplayData()
        Dim sAccessConnectionString, sSQL As String
        Dim ua As OleDbDataAdapter
        Dim dt As DataTable
        Dim dr As DataRow
        Dim ctrl As Control

        'Display the details of the supplier
        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        ' The inner join drops a Video row whose SupID matches no supplier, such as the
        ' supplier-less row the Notes page inserts, so that case falls to the blank branch below.
        sSQL = "SELECT Video.*, Suppliers.SupNam FROM Video INNER JOIN Suppliers ON Video.SupID = Suppliers.SupID;"
        ua = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dt = New DataTable
        mMode = ""
        ua.Fill(dt)
        If dt.Rows.Count <> 0 Then
            ' Only the first row is used; Save deletes every row before inserting, so normally
            ' there is at most one.
            dr = dt.Rows(0)
            cboSupplier.SelectedValue = dr("SupID")
            txtPackage.Text = dr("Package")
            txtPhotoTime.Text = dr("PhotoTime")

            ' Dates are stored as text and an empty string means unset; the check box and the
            ' visibility of its picker are set together so they agree with the CheckedChanged
            ' handlers.
            If dr("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                ' The stored short-date text is converted back to a Date under the current
                ' culture, the same culture Save used to write it.
                datConDat.Value = dr("ConDat")
            End If

            If dr("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = dr("ProvBkDat")
            End If

            If dr("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = dr("BkCon")
            End If

            If dr("OrdDat") = "" Then
                chkOrdDat.Checked = False
                datOrdDat.Visible = False
            Else
                chkOrdDat.Checked = True
                datOrdDat.Visible = True
                datOrdDat.Value = dr("OrdDat")
            End If

            If dr("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = dr("DelDat")
            End If
            ' Text is assigned rather than a selection, so a stored value that is not in the list
            ' still shows.
            cboDelCol.Text = dr("DelCol")
            txtDelWho.Text = dr("DelWho")
            txtDelInfo.Text = dr("DelInfo")
            txtNotes.Text = dr("PhotoNotes")


        Else
            'If no data, then ensure the form is blank.
            cboSupplier.Text = ""
            ' Text and SelectedIndex are both cleared so the box shows neither a typed value nor a
            ' list item.
            cboSupplier.SelectedIndex = -1
            txtPackage.Text = ""
            txtPhotoTime.Text = ""

            chkConDat.Checked = False
            datConDat.Visible = False

            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False

            chkBkCon.Checked = False
            datBkCon.Visible = False

            chkOrdDat.Checked = False
            datOrdDat.Visible = False

            chkDelDat.Checked = False
            datDelDat.Visible = False

            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            ua = New OleDbDataAdapter("SELECT PhotoNotes FROM Video", sAccessConnectionString)
            dt = New DataTable
            ua.Fill(dt)
            ' Only the first row's notes are shown, which is the single row btnSaveNotes creates
            ' when the table was empty.
            If dt.Rows.Count <> 0 Then txtNotes.Text = dt.Rows(0).Item("PhotoNotes")
        End If

        ' View mode: inputs inside the panel are locked and buttons inside it are enabled, the
        ' reverse of btnUpdate_Click.
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = False
            End If
            If TypeOf ctrl Is Button Then
                ctrl.Enabled = True
            End If
        Next

        ' Set after the loop so these four end up in the view-mode state however the loop treated
        ' them.
        btnUpdate.Visible = True
        btnUpdate.Enabled = True
        btnSave.Visible = False
        btnSave.Enabled = False
        btnCancel.Visible = False
        btnCancel.Enabled = False
        btnDelete.Visible = True
        btnDelete.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns to the to-do list at this form's position and size, then disposes this form, so
    ''' reopening it builds a new instance that reloads from the database.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Goes back from the reports panel to the item panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Both panels end up visible with the item panel on top; the help handler checks the item
    ''' panel first, so its topic is the one shown.
    ''' </summary>
    Private Sub frmVideographer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True

    End Sub

    ''' <summary>
    ''' Same hand-back to the to-do list as btnMainMenu2, from another panel.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(sender As Object, e As EventArgs) Handles btnMainMenu.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the reports panel and hides the other three.
    ''' </summary>
    Private Sub btnReports_Click_1(sender As Object, e As EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves the notes panel and returns to the item panel.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Same hand-back to the to-do list as btnMainMenu2, from another panel.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Updates PhotoNotes on every Video row. When Video has no row yet, the notes go into a new
    ''' row with no supplier, which the main Save replaces.
    ''' </summary>
    Private Sub btnSaveNotes_Click(sender As Object, e As EventArgs) Handles btnSaveNotes.Click
        Dim myCommand As OleDbCommand = New OleDbCommand()
        Dim myCon As Object
        Dim sSQL As String

        myCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;")

        ' No WHERE clause, so every Video row gets the notes; ExecuteNonQuery returns the number
        ' of rows changed, and 0 means the table is empty.
        sSQL = "UPDATE Video SET PhotoNotes = ?"
        myCon.Open()

        myCommand = New OleDbCommand(sSQL, myCon)
        myCommand.Parameters.AddWithValue("?", txtNotes.Text)
        If myCommand.ExecuteNonQuery() = 0 Then
            ' Only the command text changes; the single positional parameter already added still
            ' supplies the notes for the INSERT.
            myCommand.CommandText = "INSERT INTO Video (PhotoNotes) VALUES (?)"
            myCommand.ExecuteNonQuery()
        End If
        myCon.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' Shows the notes panel and hides the other three.
    ''' </summary>
    Private Sub btnNot_Click(sender As Object, e As EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the notes first by clicking the save button in code, so the report works from what is
    ''' on screen.
    ''' </summary>
    Private Sub btnPrintNotes_Click(sender As Object, e As EventArgs) Handles btnPrintNotes.Click
        Dim PreviewScreen As frmPreview
        btnSaveNotes.PerformClick()

        ' Sets the shared report globals before creating the preview form; nothing is passed to
        ' the preview directly.
        gsReportFile = "notvideo.rpt"
        gsFormula = ""
        PreviewScreen = New frmPreview
        PreviewScreen.Show()
    End Sub
    ''' <summary>
    ''' Opens the attachment panel with the files stored for this category, and clears the entry
    ''' boxes.
    ''' </summary>
    Private Sub btnAttFil_Click(sender As Object, e As EventArgs) Handles btnAttFil.Click
        Dim sAccessConnectionString, sSQL As String
        Dim myUADoc2 As OleDbDataAdapter
        Dim dsData As DataTable


        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        myUADoc2 = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dsData = New DataTable
        myUADoc2.Fill(dsData)
        If dsData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dsData
            ' Columns are addressed by position in the SELECT * result: the first two are hidden
            ' and the third and fourth carry the path and description, which is the same order
            ' grdDocs_CellClick reads.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' The grid is hidden when the category has no attachments, rather than shown empty.
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        txtFilePath.Text = ""
        txtDocDes.Text = ""


    End Sub


    Private Sub btnMainMenu5_Click(sender As Object, e As EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(sender As Object, e As EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The dialog result is ignored; the text box takes FileName as it stands after the dialog
    ''' closes, which cancelling leaves unchanged.
    ''' </summary>
    Private Sub btnSelectFile_Click(sender As Object, e As EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Checks, in order, that a path is given, that the file exists and that a description is
    ''' entered, then stores the attachment and redraws the grid.
    ''' </summary>
    Private Sub btnSaveDoc_Click(sender As Object, e As EventArgs) Handles btnSaveDoc.Click
        Dim sAccessConnectionString, sSQL As String
        Dim myUADoc2 As OleDbDataAdapter
        Dim dsData As DataTable
        Dim myCommand As OleDbCommand = New OleDbCommand()
        Dim myCon As Object

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        myCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;")
        'First, delete any existing record with the same file path
        On Error GoTo SaveDocFailed
        ' Deleting before inserting keeps one row per path in this category, so attaching the same
        ' path again only replaces its description.
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' From here until On Error Resume Next, any error jumps to SaveDocFailed.
        myCon.Open()

        myCommand = New OleDbCommand(sSQL, myCon)
        myCommand.Parameters.AddWithValue("?", txtFilePath.Text)
        myCommand.ExecuteNonQuery()
        myCon.Close()

        'Next, add the new record
        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"
        myCon.Open()

        myCommand = New OleDbCommand(sSQL, myCon)
        myCommand.Parameters.AddWithValue("?", txtFilePath.Text)
        myCommand.Parameters.AddWithValue("?", txtDocDes.Text)
        myCommand.ExecuteNonQuery()
        myCon.Close()
        ' After this point errors are skipped, so a failure while redrawing the grid does not
        ' reach the failure handler.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Redraw the grid
        grdDocs.Columns.Clear()

        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        myUADoc2 = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dsData = New DataTable
        myUADoc2.Fill(dsData)
        If dsData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dsData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Leaves before the label so the failure handler runs only when an error sent control
        ' there.
        Exit Sub
SaveDocFailed:
        ' Closing an OleDbConnection that is already closed raises no error, so this works
        ' whichever step failed.
        myCon.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Removes the attachment whose path is in txtFilePath, usually filled by clicking a grid row,
    ''' after the user confirms.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(sender As Object, e As EventArgs) Handles btnDeleteDoc.Click
        Dim sAccessConnectionString, sSQL As String
        Dim myUADoc2 As OleDbDataAdapter
        Dim dsData As DataTable
        Dim myCommand As OleDbCommand = New OleDbCommand()
        Dim myCon As Object

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        myCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;")

        'Delete the record
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        ' Matching on category and path removes every row with that path in this category, which
        ' the save step keeps to one.
        myCon.Open()

        myCommand = New OleDbCommand(sSQL, myCon)
        myCommand.Parameters.AddWithValue("?", txtFilePath.Text)

        myCommand.ExecuteNonQuery()
        myCon.Close()

        'Redraw the grid
        grdDocs.Columns.Clear()

        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        myUADoc2 = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dsData = New DataTable
        myUADoc2.Fill(dsData)
        If dsData.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dsData
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If


        ' The boxes are cleared so a second click cannot act on the path just removed.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Copies the clicked row's path and description into the boxes that the save, delete and view
    ''' buttons read.
    ''' </summary>
    Private Sub grdDocs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdDocs.CellClick
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub


    Private Sub btnViewDoc_Click(sender As Object, e As EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Process.Start with a file path opens it in the program associated with its type.
        Process.Start(txtFilePath.Text)

    End Sub
    ''' <summary>
    ''' Chooses the help topic from the first visible panel in the order item, attachments, notes,
    ''' reports; if none is visible, no help is shown.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile

        If pnlToDoItem.Visible = True Then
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
    ''' Each checked option opens its own preview, so with none checked nothing happens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim PreviewScreen As frmPreview
        If rad1.Checked Then
            gsReportFile = "video.rpt"
            gsFormula = ""
            PreviewScreen = New frmPreview
            PreviewScreen.Show()
        End If

        If rad2.Checked Then
            gsReportFile = "supvideo.rpt"
            gsFormula = ""
            PreviewScreen = New frmPreview
            PreviewScreen.Show()
        End If
        If rad3.Checked Then
            gsReportFile = "cosvideo.rpt"
            gsFormula = ""
            PreviewScreen = New frmPreview
            PreviewScreen.Show()
        End If
    End Sub

    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Saves the whole entry by replacing every Video row with one new row built from the controls,
    ''' then updates the countdown calendar and returns to view mode.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' With nothing selected SelectedValue is Nothing, which VB compares equal to 0, so an
        ' empty selection is rejected here.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim myCommand As OleDbCommand = New OleDbCommand()
        Dim myCon As Object
        Dim sSQL As String
        Dim sDelDat, sOrdDat, sBkCon, sProvBkDat, sConDat As String

        myCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;")

        'First, either put the dates to be entered into the string format required or put "" to indicate a blank date depending on the status of the check box.
        If chkConDat.Checked = True Then
            ' The date is kept as its current-culture short date string, without the time.
            sConDat = datConDat.Value.ToShortDateString()
        Else
            ' An unchecked box stores an empty string, which DisplayData reads back as "no date".
            sConDat = ""
        End If

        If chkProvBkDat.Checked = True Then
            sProvBkDat = datProvBkDat.Value.ToShortDateString()
        Else
            sProvBkDat = ""
        End If

        If chkBkCon.Checked = True Then
            sBkCon = datBkCon.Value.ToShortDateString()
        Else
            sBkCon = ""
        End If

        If chkOrdDat.Checked = True Then
            sOrdDat = datOrdDat.Value.ToShortDateString()
        Else
            sOrdDat = ""
        End If

        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If

        If chkConDat.Checked = True Then
            sConDat = datConDat.Value.ToShortDateString()
        Else
            sConDat = ""
        End If

        If chkProvBkDat.Checked = True Then
            sProvBkDat = datProvBkDat.Value.ToShortDateString()
        Else
            sProvBkDat = ""
        End If

        If chkBkCon.Checked = True Then
            sBkCon = datBkCon.Value.ToShortDateString()
        Else
            sBkCon = ""
        End If

        'Then simply delete any existing record
        sSQL = "DELETE * FROM Video"
        myCon.Open()
        ' The delete and the insert share this transaction, so the old row is removed only if the
        ' new one is written.
        Dim myTrans As OleDbTransaction = myCon.BeginTransaction()
        ' If a statement throws, Commit is never reached and closing the connection in Finally
        ' discards the pending delete; the error then leaves the handler before the message,
        ' calendar update and redisplay.
        Try

        myCommand = New OleDbCommand(sSQL, myCon, myTrans)
        myCommand.ExecuteNonQuery()

        'Then add the new record
        sSQL = "INSERT INTO Video (SupID, Package, PhotoTime, PhotoNotes, ConDat, ProvBkDat, BkCon, OrdDat, DelDat, DelCol, DelWho, DelInfo) "
        sSQL = sSQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"

        myCommand = New OleDbCommand(sSQL, myCon, myTrans)
        ' OleDb placeholders are positional, so the parameters must be added in exactly the order
        ' of the column list above.
        myCommand.Parameters.AddWithValue("?", cboSupplier.SelectedValue)
        myCommand.Parameters.AddWithValue("?", txtPackage.Text)
        myCommand.Parameters.AddWithValue("?", txtPhotoTime.Text)
        ' The notes go into the new row as well, so notes saved earlier on their own survive once
        ' the supplier-less row is deleted.
        myCommand.Parameters.AddWithValue("?", txtNotes.Text)
        myCommand.Parameters.AddWithValue("?", sConDat)
        myCommand.Parameters.AddWithValue("?", sProvBkDat)
        myCommand.Parameters.AddWithValue("?", sBkCon)
        myCommand.Parameters.AddWithValue("?", sOrdDat)
        myCommand.Parameters.AddWithValue("?", sDelDat)
        myCommand.Parameters.AddWithValue("?", cboDelCol.Text)
        myCommand.Parameters.AddWithValue("?", txtDelWho.Text)
        myCommand.Parameters.AddWithValue("?", txtDelInfo.Text)
        myCommand.ExecuteNonQuery()
        myTrans.Commit()
        Finally
            myCon.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Update the count down calendar
        UpdateCountDownCalendar(sConDat, "AUTO", "Video.ConDat", "", 0)
        UpdateCountDownCalendar(sProvBkDat, "AUTO", "Video.ProvBkDat", "", 0)
        UpdateCountDownCalendar(sBkCon, "AUTO", "Video.BkCon", "", 0)
        UpdateCountDownCalendar(sOrdDat, "AUTO", "Video.OrdDat", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "Video.DelDat", "", 0)

        'Exit update mode
        mMode = ""
        ' The item panel is brought forward, and the reports panel hidden, before DisplayData
        ' restores view mode.
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        'Redisplay the current selection
        DisplayData()
    End Sub

    ''' <summary>
    ''' The picker is shown only while its box is checked; Save reads the check box, not the
    ''' picker's visibility, to decide whether the date is stored.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the order-date picker only while its check box is ticked.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOrdDat.CheckedChanged
        If chkOrdDat.Checked = True Then
            datOrdDat.Visible = True
        Else
            datOrdDat.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Shows the delivery-date picker only while its check box is ticked.
    ''' </summary>
    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the supplier screen on the current supplier and hides this form instead of disposing
    ''' it, registering it in gFrmReturnTo so that it and its unsaved state can be shown again.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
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
    ''' Opens the costs screen for this form's category and hides this form, registering it in
    ''' gFrmReturnTo as with the supplier screen.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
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
    ''' Rebinds the supplier list each time it drops down, so suppliers added on the supplier screen
    ''' appear, and then puts back the value that was selected before.
    ''' </summary>
    Private Sub cboSupplier_DropDown(sender As Object, e As EventArgs) Handles cboSupplier.DropDown
        Dim sAccessConnectionString, sSQL As String
        Dim myUADoc As OleDbDataAdapter
        Dim dsData As DataTable
        Dim oSelected As Object = cboSupplier.SelectedValue

        sAccessConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                              "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;"

        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        myUADoc = New OleDbDataAdapter(sSQL, sAccessConnectionString)
        dsData = New DataTable
        myUADoc.Fill(dsData)

        cboSupplier.DataSource = dsData
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Nothing is restored only when nothing was chosen; otherwise the previous SupID is
        ' selected again in the new list.
        If oSelected Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSelected
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode, the reverse of DisplayData's view mode: inputs in the item panel unlock
    ''' and buttons in it lock.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctrl As Control

        'Set the controls to enter update mode
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ctrl.Enabled = True
            End If
            If TypeOf ctrl Is Button Then
                ctrl.Enabled = False
            End If
        Next

        btnUpdate.Visible = False
        ' Save and Cancel are enabled after the loop so they stay usable even if the loop disabled
        ' them as panel buttons.
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Throws away any edits by reloading from the database, which also returns the form to view
    ''' mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'Re-display the current details.
        DisplayData()

    End Sub
    ''' <summary>
    ''' After confirmation, deletes every Video row, including the one holding the notes, and clears
    ''' each calendar date key.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim myCommand As OleDbCommand = New OleDbCommand()
        Dim myCon As Object
        Dim sSQL As String

        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & _
                           "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        myCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                           "Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DATABASE_PASSWORD;")

        sSQL = "DELETE * FROM Video"
        myCon.Open()

        myCommand = New OleDbCommand(sSQL, myCon)
        myCommand.ExecuteNonQuery()
        myCon.Close()

        'Update the count down calendar
        UpdateCountDownCalendar("", "AUTO", "Video.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Video.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Video.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Video.OrdDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Video.DelDat", "", 0)

        'Display the recordset
        DisplayData()

    End Sub

    ''' <summary>
    ''' Shows the provisional-booking picker only while its check box is ticked.
    ''' </summary>
    Private Sub chkProvBkDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the booking-confirmation picker only while its check box is ticked.
    ''' </summary>
    Private Sub chkBkCon_CheckedChanged(sender As Object, e As EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If

    End Sub
End Class
