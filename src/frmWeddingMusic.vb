Public Class frmWeddingMusic
    ''' <summary>
    ''' Set to an empty string when the form returns to its read-only view (in DisplayData, the Back
    ''' buttons and after a save); no other value is assigned to it in this form.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    ''' <summary>
    ''' Titles come from the global bride, groom and date values. The supplier list is bound before
    ''' DisplayData runs so that DisplayData can select the saved supplier by SupID.
    ''' </summary>
    Private Sub frmWeddingMusic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strSQL, strCon As String
        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim ctrl As Control

        mlCatID = 8

        'Set the form and panel titles and the labels etc
        Label1.Text = "Wedding Music"
        lblSupNam.Text = "Wedding Music"
        lblSupNam2.Text = "Wedding Music"
        Label3.Text = "Wedding Music Reports"
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' With no wedding date, the date label is blanked rather than showing an empty date beside
        ' a day count.
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        ' Each database routine in this form rebuilds this same connection string from gsDBFile.
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
          & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        'Set up the adapter to fill the dataset
        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        'Fill the datatable using the dbAdapt.fill method
        dt = New DataTable

        dbAdapt.Fill(dt)

        'Populate the combobox with supplier names
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' The selection is cleared here first; DisplayData then either selects the stored SupID or
        ' clears the box when no record is found.
        cboSupplier.SelectedValue = -1

        DisplayData()

        'Set the back colours to something to work with my colour scheme
        BackColor = Color.FromArgb(255, 240, 245)

        ' Only direct children of the form are visited, so this loop doesn't set the colour of
        ' controls nested inside the panels.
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

        'Enable and disable the correct controls for first load
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then ctrl.Enabled = False
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = False
            If TypeOf ctrl Is CheckBox Then ctrl.Enabled = False
            If TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = False
        Next

    End Sub

    ''' <summary>
    ''' Asks for confirmation only while the item panel is visible. Otherwise, or after Yes, End
    ''' stops the whole application at once instead of just closing this form.
    ''' </summary>
    Private Sub frmWeddingMusic_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbCrLf & _
              "Any unsaved work will be lost.", _
              "PrireVel Wedding Planner", MessageBoxButtons.YesNo, _
              MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                ' Cancelling keeps the form open and skips the End below.
                e.Cancel = True
                Exit Sub
            End If
        End If

        End

    End Sub

    ''' <summary>
    ''' Reads the Music row joined to its supplier and fills the item panel from it, or clears the
    ''' panel when there is none. It then always leaves the panel read-only, with Update and Delete
    ''' shown.
    ''' </summary>
    Private Sub DisplayData()

        Dim strSQL, strCon As String
        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim row As DataRow
        Dim ctrl As Control

        mMode = ""
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
             & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' The inner join returns only Music rows whose SupID matches a supplier. A notes-only row
        ' written by btnSaveNotes has no supplier, so it isn't returned and the Else branch
        ' handles it.
        strSQL = "SELECT Music.*, Suppliers.SupNam " _
          & "FROM Music INNER JOIN Suppliers ON Music.SupID = Suppliers.SupID;"

        'Set up the adapter to fill the dataset
        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        'Fill the datatable
        dt = New DataTable
        dbAdapt.Fill(dt)

        ' The row count is used as a Boolean, so any non-zero count takes this branch. Only row 0
        ' is shown, because btnSave_Click replaces the table with a single row.
        If dt.Rows.Count Then

            row = dt.Rows(0)
            cboSupplier.SelectedValue = row("SupID")
            txtCerMusic.Text = row("CerMusic")
            txtCerMusNam.Text = row("CerMusicNam")
            txtWBMusic.Text = row("WBMusic")
            txtWBMusNam.Text = row("WBMusicNam")
            txtRecMusic.Text = row("RecMusic")
            txtRecMusNam.Text = row("RecMusicNam")
            ' Dates are stored as short-date strings, with an empty string meaning unset. For
            ' example, an unticked BkCon is saved as "" and reloads with chkBkCon cleared and
            ' datBkCon hidden, while a stored date string is converted back into the picker's
            ' Value.
            If row("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
                datConDat.Value = row("ConDat")
            End If

            If row("ProvBkDat") = "" Then
                chkProvBkDat.Checked = False
                datProvBkDat.Visible = False
            Else
                chkProvBkDat.Checked = True
                datProvBkDat.Visible = True
                datProvBkDat.Value = row("ProvBkDat")
            End If

            If row("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = row("BkCon")
            End If

            txtNotes.Text = row("MusicNotes")
        Else
            ' Both Text and SelectedIndex are cleared so that no stale supplier name is left in
            ' the box.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtCerMusic.Text = ""
            txtCerMusNam.Text = ""
            txtWBMusic.Text = ""
            txtWBMusNam.Text = ""
            txtRecMusic.Text = ""
            txtRecMusNam.Text = ""
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            dbAdapt = New OleDb.OleDbDataAdapter("SELECT MusicNotes FROM Music", strCon)
            dt = New DataTable
            dbAdapt.Fill(dt)
            ' Only the first row's notes are shown; btnSaveNotes writes the same text to every row
            ' in any case.
            If dt.Rows.Count <> 0 Then txtNotes.Text = dt.Rows(0).Item("MusicNotes")
        End If

        ' Inputs are disabled and buttons enabled. Because this loop enables any of the four edit
        ' buttons that sit in the panel, they are set explicitly afterwards.
        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then ctrl.Enabled = False
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = False
            If TypeOf ctrl Is CheckBox Then ctrl.Enabled = False
            If TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = False

            'Don't disable the buttons on this screen
            If TypeOf ctrl Is Button Then ctrl.Enabled = True

        Next

        'Update & Delete are visible and enabled at this point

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
    ''' Opens the to-do list at this form's position and size, then disposes this form. btnMainMenu,
    ''' btnMainMenu4 and btnMainMenu5 do the same.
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
    ''' Leaves the reports panel and returns to the item panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' On first show the item panel goes to the front while the reports panel stays visible behind
    ''' it. picBoxHELP_Click tests pnlToDoItem first, so the item help topic is chosen.
    ''' </summary>
    Private Sub frmWeddingMusic_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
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

    ''' <summary>
    ''' Shows the reports panel and hides the other three.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves the notes panel for the item panel without saving the notes.
    ''' </summary>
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

    ''' <summary>
    ''' Saves only the notes text on its own connection, separately from the full save in
    ''' btnSave_Click.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click

        'Save just the wedding music notes

        Dim SQL_Insert As New OleDb.OleDbCommand
        Dim SQL As String
        Dim Cnw

        Cnw = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' There is no WHERE clause, so every Music row gets the notes. With no Music row the
        ' notes go into a new row with no supplier.
        SQL = "UPDATE Music SET MusicNotes = ?"

        Cnw.Open()

        SQL_Insert = New OleDb.OleDbCommand(SQL, Cnw)
        SQL_Insert.Parameters.AddWithValue("?", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows changed, so 0 means Music was empty. The
        ' insert then reuses the same command, whose single parameter still holds the notes text.
        If SQL_Insert.ExecuteNonQuery() = 0 Then
            SQL_Insert.CommandText = "INSERT INTO Music (MusicNotes) VALUES (?)"
            SQL_Insert.ExecuteNonQuery()
        End If

        Cnw.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.None)
        Exit Sub

    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' PerformClick runs btnSaveNotes_Click first, which writes the current notes and shows its
    ''' saved message before the preview form opens.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click

        btnSaveNotes.PerformClick()

        'Print report for just the music
        gsReportFile = "notmusic.rpt"
        gsFormula = ""

        Dim frmPreview As New frmPreview

        frmPreview.Show()


    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim strCon, strSQL As String

        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable

        'Set up connection string
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
                 & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        dt = New DataTable

        dbAdapt.Fill(dt)

        ' With no attachments the grid is hidden rather than showing only its headers.
        If dt.Rows.Count Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"

            grdDocs.Font = New System.Drawing.Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If

        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        ' Both input boxes are cleared each time the panel is opened.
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

    ''' <summary>
    ''' Returns from the attachments panel to the item panel.
    ''' </summary>
    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False

    End Sub

    ''' <summary>
    ''' The dialog's result isn't checked; whatever FileName holds is copied, and btnSaveDoc_Click
    ''' checks the path before using it.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Checks, in this order, that a path is given, that the file exists and that a description is
    ''' entered. It then replaces any row for the same path and redraws the grid.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click

        Dim strSQL As String

        Dim SQL_Insert As New OleDb.OleDbCommand
        Dim Cnw

        Dim strCon As String
        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", _
                 "PrireVel Wedding Planner", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If Not System.IO.File.Exists(txtFilePath.Text) Then
            Dim sMsg As String
            sMsg = "The selected file to attach does not exist." & vbCrLf & _
                   "Please select a valid file"

            MessageBox.Show(sMsg, _
                   "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", _
                 "PrireVel Wedding Planner", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        'If record already exists, then we need to delete it first, otherwise we can just insert it

        Cnw = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed

        ' Deleting the row with the same category and path first means attaching the same file
        ' again replaces its description instead of adding a second row. mlCatID is a Long and is
        ' joined into the text, while the path is passed as a parameter.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        Cnw.Open()

        SQL_Insert = New OleDb.OleDbCommand(strSQL, Cnw)
        SQL_Insert.Parameters.AddWithValue("?", txtFilePath.Text)
        SQL_Insert.ExecuteNonQuery()
        Cnw.Close()

        ' The delete and the insert run as separate statements with no transaction, so the delete
        ' has already happened if the insert fails.
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & _
                  mlCatID & ",?,?)"

        Cnw.Open()

        SQL_Insert = New OleDb.OleDbCommand(strSQL, Cnw)
        SQL_Insert.Parameters.AddWithValue("?", txtFilePath.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtDocDes.Text)
        SQL_Insert.ExecuteNonQuery()

        Cnw.Close()
        ' From here on, errors are passed over so that a problem redrawing the grid doesn't stop
        ' the success message.
        On Error Resume Next

        ' The columns are cleared before rebinding so the grid rebuilds them from the new table.
        grdDocs.Columns.Clear()

        'Now show the grid again
        'Set up connection string
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
                 & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        dt = New DataTable

        dbAdapt.Fill(dt)

        If dt.Rows.Count Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"

            grdDocs.Font = New System.Drawing.Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.None)
        Exit Sub
' Reached only from a failed database step above; Err.Description carries the provider's message.
SaveDocFailed:
        Cnw.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Removes the row for this category whose FilePath equals the text box; a path with no
    ''' matching row deletes nothing. Unlike btnSaveDoc_Click, this routine has no error handler. It
    ''' then redraws the grid and clears both boxes.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click

        Dim strSQL As String

        Dim SQL_Insert As New OleDb.OleDbCommand
        Dim Cnw

        Dim strCon As String
        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", _
                 "PrireVel Wedding Planner", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete the selected file?", _
            "PrireVel Wedding Planner", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Cnw = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        Cnw.Open()

        SQL_Insert = New OleDb.OleDbCommand(strSQL, Cnw)
        SQL_Insert.Parameters.AddWithValue("?", txtFilePath.Text)
        SQL_Insert.ExecuteNonQuery()
        Cnw.Close()

        grdDocs.Columns.Clear()

        'Now show the grid again
        'Set up connection string
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
                 & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        dt = New DataTable

        dbAdapt.Fill(dt)

        If dt.Rows.Count Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"

            grdDocs.Font = New System.Drawing.Font("Arial", 10)

        Else
            grdDocs.Visible = False
        End If

        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Copies the clicked row's path and description from columns 2 and 3 into the text boxes,
    ''' where the view, save and delete buttons read them.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' After checking that the path is given and the file exists, Process.Start hands the path to
    ''' the shell, which opens the file with the program registered for its type.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", _
                 "PrireVel Wedding Planner", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If Not System.IO.File.Exists(txtFilePath.Text) Then
            Dim sMsg As String
            sMsg = "The selected file to view does not exist." & vbCrLf & _
                   "Please select a valid file"

            MessageBox.Show(sMsg, _
                   "PrireVel Wedding Planner", _
                   MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' Chooses the help topic from the first visible panel, testing them in the order item,
    ''' attachments, notes, reports. If none is visible, no help is shown.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        HelpProvider1.HelpNamespace = gsHelpFile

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

    ''' <summary>
    ''' Each checked radio button sets its own report name and opens its own preview. Because each
    ''' If is tested separately, no preview opens when none of the three is checked.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If rad1.Checked Then

            gsReportFile = "music.rpt"

            gsFormula = ""

            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

        If rad2.Checked Then

            gsReportFile = "supmusic.rpt"

            gsFormula = ""

            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

        If rad3.Checked Then

            gsReportFile = "cosmusic.rpt"

            gsFormula = ""

            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If

    End Sub

    ''' <summary>
    ''' The picker is shown only while its box is ticked; btnSave_Click decides by the box, not by
    ''' whether the picker is visible.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        If chkProvBkDat.Checked Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the booking confirmation date: datBkCon is shown only while chkBkCon is
    ''' ticked.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rejects a SupID of 0 and turns each ticked date into text. It then replaces the whole Music
    ''' table with one row, updates three countdown entries and reloads the form.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        Dim SQL_Insert As New OleDb.OleDbCommand
        Dim Cnw
        Dim SQL As String

        Dim strConDat, strProvBkDat, strBkCon As String

        Cnw = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        If chkConDat.Checked Then
            ' The date is kept as the current culture's short date, without the time.
            strConDat = datConDat.Value.ToShortDateString()
        Else
            strConDat = ""
        End If

        If chkProvBkDat.Checked Then
            strProvBkDat = datProvBkDat.Value.ToShortDateString()
        Else
            strProvBkDat = ""
        End If

        If chkBkCon.Checked Then
            strBkCon = datBkCon.Value.ToShortDateString()
        Else
            strBkCon = ""
        End If

        ' The delete and the insert below run in one transaction, so if the insert fails the old
        ' row is left in place.
        SQL = "DELETE * FROM Music"

        Cnw.Open()
        Dim SQL_Trans As OleDb.OleDbTransaction = Cnw.BeginTransaction()
        Try

        SQL_Insert = New OleDb.OleDbCommand(SQL, Cnw, SQL_Trans)
        SQL_Insert.ExecuteNonQuery()

        SQL = "INSERT INTO Music " _
              & "(SupID, CerMusic, CerMusicNam, WBMusic, WBMusicNam, RecMusic, " _
              & "RecMusicNam, MusicNotes, ConDat, ProvBkDat, BkCon) "
        SQL = SQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?)"

        SQL_Insert = New OleDb.OleDbCommand(SQL, Cnw, SQL_Trans)
        ' OLE DB parameters are matched by position, not name, so the order of these calls must
        ' follow the column list in the INSERT.
        SQL_Insert.Parameters.AddWithValue("?", cboSupplier.SelectedValue)
        SQL_Insert.Parameters.AddWithValue("?", txtCerMusic.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtCerMusNam.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtWBMusic.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtWBMusNam.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtRecMusic.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtRecMusNam.Text)
        SQL_Insert.Parameters.AddWithValue("?", txtNotes.Text)
        SQL_Insert.Parameters.AddWithValue("?", strConDat)
        SQL_Insert.Parameters.AddWithValue("?", strProvBkDat)
        SQL_Insert.Parameters.AddWithValue("?", strBkCon)
        SQL_Insert.ExecuteNonQuery()
        ' If any step throws, Finally still closes the connection and the exception leaves this
        ' routine. So the message, the countdown updates and the reload below run only after a
        ' commit.
        SQL_Trans.Commit()
        Finally
        Cnw.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.None)

        ' Each date string, empty when its box is unticked, is passed with "AUTO" and the Music
        ' column it came from.
        UpdateCountDownCalendar(strConDat, "AUTO", "Music.ConDat", "", 0)
        UpdateCountDownCalendar(strProvBkDat, "AUTO", "Music.ProvBkDat", "", 0)
        UpdateCountDownCalendar(strBkCon, "AUTO", "Music.BkCon", "", 0)

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        DisplayData()
    End Sub

    ''' <summary>
    ''' The consultation date picker follows chkConDat in the same way as the other two date
    ''' pickers.
    ''' </summary>
    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the current SupID and this form through globals, then hides this form rather than
    ''' disposing it, so the instance held in gFrmReturnTo stays alive.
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
    ''' Like btnSuppliers_Click, but passes mlCatID through glCatID and opens the costs form.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        'Show costs form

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
    ''' Requeries the suppliers each time the list opens, so names added on the suppliers form
    ''' appear. Rebinding DataSource resets the selection, so the previous SelectedValue is saved
    ''' first and restored afterwards, or the selection is cleared when there was none.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown

        'Update the supplier combobox in case new suppliers have been added
        Dim strCon, strSQL As String
        Dim dbAdapt As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue

        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile _
         & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        'Set up the adapter to fill the dataset
        dbAdapt = New OleDb.OleDbDataAdapter(strSQL, strCon)

        'Fill the datatable
        dt = New DataTable
        dbAdapt.Fill(dt)

        'Populate the combobox with supplier names
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub

    ''' <summary>
    ''' Switches the item panel to edit mode: inputs enabled and all panel buttons disabled. Save
    ''' and Cancel are then shown and enabled after the loop, so they stay usable even if they sit
    ''' inside the panel.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim ctrl As Control


        For Each ctrl In pnlToDoItem.Controls
            If TypeOf ctrl Is TextBox Then ctrl.Enabled = True
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = True
            If TypeOf ctrl Is CheckBox Then ctrl.Enabled = True
            If TypeOf ctrl Is DateTimePicker Then ctrl.Enabled = True

            If TypeOf ctrl Is Button Then ctrl.Enabled = False

        Next

        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Discards the edits by reloading from the database, which also restores the read-only state.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every Music row and passes empty dates for the same three keys
    ''' that btnSave_Click uses. It then reloads, so the form shows the cleared state.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        'Delete the data
        Dim SQL_Insert As New OleDb.OleDbCommand
        Dim Cnw
        Dim SQL As String

        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & _
            "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Cnw = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' There is no WHERE clause, so any notes-only row written by btnSaveNotes is removed as
        ' well.
        SQL = "DELETE * FROM Music"

        Cnw.Open()

        SQL_Insert = New OleDb.OleDbCommand(SQL, Cnw)
        SQL_Insert.ExecuteNonQuery()
        Cnw.Close()

        UpdateCountDownCalendar("", "AUTO", "Music.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Music.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Music.BkCon", "", 0)

        DisplayData()

    End Sub
End Class
