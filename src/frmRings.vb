Imports System.Data.OleDb

Public Class frmRings
    ''' <summary>
    ''' Cleared to an empty string by DisplayData, Save and the two Back buttons whenever the form
    ''' returns to the item view.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long

    Private Sub frmRings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim mDBConn As String
        Dim objcmd As OleDbDataAdapter
        Dim dt As DataTable

        ' The id must be set before any attachment or costs button is used, since those read it
        ' rather than a constant.
        mlCatID = 13
        Label1.Text = "Wedding Rings"
        lblSupNam.Text = "Wedding Rings"
        lblSupNam2.Text = "Wedding Rings"
        Label3.Text = "Wedding Rings Reports"

        ' The countdown text is only built when a wedding date is known. An empty gsWeddingDate
        ' gives an empty label instead of "on  (n days to go)".
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If

        'load suppliers
        mDBConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The supplier list is bound before DisplayData runs, so that assigning the stored SupID
        ' to SelectedValue there can find a matching item.
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        objcmd = New OleDbDataAdapter(sSQL, mDBConn)
        dt = New DataTable
        objcmd.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Clears the first item that binding selects automatically, so a blank Rings table does
        ' not show a supplier.
        cboSupplier.SelectedValue = -1

        'display data
        DisplayData()

        'change back colour
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Only the form's direct children are recoloured. Labels or buttons inside panels keep
        ' their designer colours.
        Dim frm As Control
        For Each frm In Me.Controls
            If TypeOf frm Is Label Then
                frm.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf frm Is Panel Then
                frm.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf frm Is Button Then
                frm.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        ' Read-only until Update is pressed. DisplayData has already done this, so this loop
        ' repeats the same state.
        For Each frm In Me.pnlToDoItem.Controls
            If TypeOf frm Is TextBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is ComboBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is CheckBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is DateTimePicker Then
                frm.Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Closing this form ends the whole program. End stops the application rather than just this
    ''' window, and it never returns to the menu form.
    ''' </summary>
    Private Sub frmRings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The confirmation is only asked while the item panel is showing. Closing from the notes,
        ' attachments or reports panel ends at once.
        If Me.pnlToDoItem.Visible = True Then
            'saving done - ask if want to exit
            If MessageBox.Show("Are you sure you wish to exit PrireVel " & _
                "Wedding Planner?" & vbNewLine & _
                "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Cancelling the close leaves the form open with its current edits intact.
                e.Cancel = True
                Exit Sub
            Else
                'end it all
                End
            End If
        Else
            'end it all
            End
        End If
    End Sub

    ''' <summary>
    ''' Loads the first row the join returns into the item panel, or clears the panel when there is
    ''' none, then sets view mode: inputs locked, Update and Delete offered.
    ''' </summary>
    Private Sub DisplayData()
        'populates screen with data
        Dim sSQL As String
        Dim mConnstr As String
        Dim objcmd As OleDbDataAdapter
        Dim objds As New DataTable
        Dim mRow As DataRow
        Dim frm As Control

        'get rings data
        mConnstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The inner join drops a Rings row whose SupID has no matching supplier, and the screen
        ' then shows as empty but for its notes.
        sSQL = "SELECT Rings.*, Suppliers.SupNam FROM Rings INNER JOIN Suppliers ON Rings.SupID = Suppliers.SupID;"

        ' The adapter opens and closes its own connection inside Fill, so no explicit Open or
        ' Close is needed here.
        objcmd = New OleDbDataAdapter(sSQL, mConnstr)
        mMode = ""
        objcmd.Fill(objds)
        ' An empty join covers both an empty Rings table and a row without a matching supplier,
        ' such as the notes-only row that Save Notes can insert.
        If objds.Rows.Count = 0 Then
            'empty table - clear controls
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtBRingSize.Text = ""
            txtBRingTyp.Text = ""
            txtGRingSiz.Text = ""
            txtGRingTyp.Text = ""
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            objds = New DataTable
            ' Reads any Rings row, joined or not, so notes typed before the first full save still
            ' appear.
            objcmd = New OleDbDataAdapter("SELECT RingNotes FROM Rings", mConnstr)
            objcmd.Fill(objds)
            If objds.Rows.Count = 0 Then
                txtNotes.Text = ""
            Else
                ' Only the first row is used. Save and Delete clear the whole table, which keeps
                ' one row in normal use.
                txtNotes.Text = objds.Rows(0)("RingNotes")
            End If
        Else
            'load
            mRow = objds.Rows(0)

            ' Selects the combo item whose SupID matches. This relies on the list bound in Load or
            ' on the last drop-down.
            cboSupplier.SelectedValue = mRow("SupID")
            txtBRingSize.Text = mRow("BRingSiz")
            txtBRingTyp.Text = mRow("BRingTyp")
            txtGRingSiz.Text = mRow("GRingSiz")
            txtGRingTyp.Text = mRow("GRingTyp")
            ' Dates are stored as text, and an empty string means "no date". A non-empty value
            ' such as the short date Save wrote is assigned back to the picker's Value.
            If mRow("BkCon") = "" Then
                chkBkCon.Checked = False
                datBkCon.Visible = False
            Else
                chkBkCon.Checked = True
                datBkCon.Visible = True
                datBkCon.Value = mRow("BkCon")
            End If
            If mRow("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = mRow("DelDat")
            End If
            ' Setting Text rather than SelectedIndex lets a stored value show even when it is not
            ' one of the combo's items.
            cboDelCol.Text = mRow("DelCol")
            txtDelWho.Text = mRow("DelWho")
            txtDelInfo.Text = mRow("DelInfo")
            txtNotes.Text = mRow("RingNotes")

        End If

        ' Locks every input in the item panel but enables its buttons. The explicit settings below
        ' then override the four mode buttons.
        For Each frm In Me.pnlToDoItem.Controls
            If TypeOf frm Is TextBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is ComboBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is CheckBox Then
                frm.Enabled = False
            End If
            If TypeOf frm Is DateTimePicker Then
                frm.Enabled = False
            End If
            If TypeOf frm Is Button Then
                frm.Enabled = True
            End If
        Next

        ' View mode: Update and Delete are offered, while Save and Cancel stay hidden until Update
        ' is pressed.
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
    ''' Opens the menu form at this form's position and size, then disposes this form so it is not
    ''' left hidden.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        ' Disposing closes this form without raising FormClosing's exit prompt path being answered
        ' by the user.
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Returns from the reports panel to the item panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Both panels are made visible, with the item panel brought on top. The help lookup checks the
    ''' item panel first, so its topic wins while both show.
    ''' </summary>
    Private Sub frmRings_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    ''' <summary>
    ''' Same hand-over to the menu form as btnMainMenu2, from another panel's button.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'back to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reports panel on top. The other three panels are hidden, so help picks the reports topic.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Back from the notes panel to the item view.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Same hand-over to the menu form, from the notes panel.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'back to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves only the notes, leaving the other Rings fields as they are.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dbConn
        Dim strSQL As String

        dbConn = New System.Data.OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' There is no WHERE clause, so this writes the notes of every Rings row, which under the
        ' single-row rule is the one record. When Rings is empty, the notes go into a new row.
        strSQL = "UPDATE Rings SET RingNotes = ?"
        ' The connection is opened once and reused by both the update and the possible insert.
        dbConn.Open()
        cmd = New OleDb.OleDbCommand(strSQL, dbConn)
        cmd.Parameters.AddWithValue("@RingNotes", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows changed. Zero means Rings is empty, so the
        ' insert creates the notes-only row that DisplayData reads back.
        If cmd.ExecuteNonQuery() = 0 Then
            cmd.CommandText = "INSERT INTO Rings (RingNotes) VALUES (?)"
            cmd.ExecuteNonQuery()
        End If
        dbConn.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.None)


    End Sub

    ''' <summary>
    ''' Shows the notes panel alone, which makes help pick the notes topic.
    ''' </summary>
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' The report is previewed after the notes are saved.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' Runs the Save Notes handler first, including its success message, so the notes report
        ' reads what is on screen.
        btnSaveNotes.PerformClick()
        'show report to preview
        gsReportFile = "notrings.rpt"
        gsFormula = ""
        Dim frmPreview As New frmPreview
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Lists this category's attachments and switches to the attachments panel.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        'show files
        Dim mDBConn As String
        Dim sSQL As String
        Dim objcmd As OleDbDataAdapter
        Dim dt As DataTable

        mDBConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Only rows with this form's category id are listed. For example, with mlCatID 13 the
        ' filter is CatID = 13.
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        objcmd = New OleDbDataAdapter(sSQL, mDBConn)
        dt = New DataTable
        objcmd.Fill(dt)

        ' With no rows the grid is hidden rather than shown empty, and its columns are left as
        ' they were.
        If dt.Rows.Count = 0 Then
            'NO DATA
            grdDocs.Visible = False
        Else
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)

        End If

        ' The attachment panel goes on top and the others are hidden, so help picks the
        ' attachments topic.
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False

        ' Cleared so that a path left over from an earlier visit is not deleted or viewed by
        ' mistake.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Same hand-over to the menu form, from the attachments panel.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'back to main menu
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Back from the attachments panel to the item view, hiding every other panel.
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
    ''' The chosen path is only copied into the text box. Nothing is stored until Save is pressed.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName

    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim mDBConn As String
        Dim sSQL As String
        Dim objcmd As OleDbDataAdapter
        Dim dt As DataTable
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dbConn
        Dim strSQL As String


        'check saved ok
        If txtFilePath.Text = "" Then
            'no file selected
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The file must exist when it is attached. It may later be moved, which View checks again.
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            'file does not exist
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & _
                            "Please select a valid file", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A description is required, so each grid row has text in its Description column.
        If txtDocDes.Text = "" Then
            'no desc
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' Each of the two statements opens and closes this same connection on its own.
        dbConn = New System.Data.OleDb.OleDbConnection _
                ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed
        'delete file details if exists
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & _
            " AND FilePath = ?"

        ' Removing any row with the same category and path first means re-attaching a file
        ' replaces its description instead of adding a second row.
        dbConn.Open()
        cmd = New OleDb.OleDbCommand(strSQL, dbConn)
        cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        dbConn.Close()


        'add details
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"

        ' The insert runs only after the delete has succeeded. A failure in either step jumps to
        ' SaveDocFailed with nothing further changed.
        dbConn.Open()
        cmd = New OleDb.OleDbCommand(strSQL, dbConn)
        cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        cmd.ExecuteNonQuery()
        dbConn.Close()
        ' From here on errors are ignored, so a problem refreshing the grid does not show the
        ' failure message for a save that worked.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.None)

        'refresh grid

        grdDocs.Columns.Clear()

        ' Rebuilds the grid with the same query and column setup as btnAttFil. The columns were
        ' cleared first, so the headers are applied to freshly generated columns.
        mDBConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        objcmd = New OleDbDataAdapter(sSQL, mDBConn)
        dt = New DataTable
        objcmd.Fill(dt)

        If dt.Rows.Count = 0 Then
            'NO DATA
            grdDocs.Visible = False
        Else
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)

        End If

        ' Leaves before the error label, so a successful save never reaches the failure message.
        Exit Sub
' Reached only through On Error from the delete or the insert. Err.Description carries the
' provider's message into the dialog.
SaveDocFailed:
        dbConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Removes the attachment row whose path is in the text box. The file on disk is not touched.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim mDBConn As String
        Dim sSQL As String
        Dim objcmd As OleDbDataAdapter
        Dim dt As DataTable
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dbConn
        Dim strSQL As String


        'check
        If txtFilePath.Text = "" Then
            'no file selected
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Asks for confirmation before anything is changed. Answering No leaves both the table and
        ' the grid as they were.
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        dbConn = New System.Data.OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'delete file details if exists
            strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & _
                " AND FilePath = ?"

            ' A path with no matching row simply deletes nothing. The grid is still refreshed and
            ' the boxes cleared.
            dbConn.Open()
            cmd = New OleDb.OleDbCommand(strSQL, dbConn)
            cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
            cmd.ExecuteNonQuery()
        dbConn.Close()


        'refresh grid

        grdDocs.Columns.Clear()

        ' Same grid rebuild as after saving. When the last attachment goes, the grid is hidden.
        mDBConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        objcmd = New OleDbDataAdapter(sSQL, mDBConn)
        dt = New DataTable
        objcmd.Fill(dt)

        If dt.Rows.Count = 0 Then
            'NO DATA
            grdDocs.Visible = False
        Else
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)


        End If

        ' Cleared so that a second press does not act on the path just deleted.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    ''' <summary>
    ''' Copies the clicked row's path and description into the boxes that Save, Delete and View work
    ''' from.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick

        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' Opens the attached file with the program the operating system associates with it.
    ''' </summary>
    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        Dim proc As System.Diagnostics.Process
        'check
        If txtFilePath.Text = "" Then
            'no file selected
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The path is checked again here, because a file attached earlier may since have been
        ' moved or deleted.
        If System.IO.File.Exists(txtFilePath.Text) = False Then
            'file does not exist
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & _
                            "Please select a valid file", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            'file exists, so open and view
            proc = System.Diagnostics.Process.Start(txtFilePath.Text)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the help topic for whichever panel is visible, checked in a fixed order: item,
    ''' attachments, notes, then reports.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click

        ' The help file path comes from the shared gsHelpFile each time, so the provider's
        ' namespace is set before every ShowHelp call.
        HelpProvider1.HelpNamespace = gsHelpFile

        ' When no panel is visible, no branch matches and no help opens.
        If pnlToDoItem.Visible = True Then
            'my to doitem
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            'my attachments
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            'my notes
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            'my reports
            System.Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")

        End If

    End Sub

    ''' <summary>
    ''' Each checked option opens its own preview. With no option checked nothing opens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Each branch fills the shared report globals just before it creates its preview form.
        If rad1.Checked = True Then
            'my info
            gsReportFile = "rings.rpt"
            gsFormula = ""
            'show report to preview
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        If Me.rad2.Checked = True Then
            'my sup info
            gsReportFile = "suprings.rpt"
            gsFormula = ""
            'show report to preview
            Dim frmPreview As New frmPreview
            frmPreview.Show()

        End If
        If Me.rad3.Checked = True Then
            'my costs
            gsReportFile = "cosrings.rpt"
            gsFormula = ""
            'show report to preview
            Dim frmPreview As New frmPreview
            frmPreview.Show()

        End If

    End Sub

    ''' <summary>
    ''' Shows the booking-confirmation date picker only while its box is ticked. An unticked box is
    ''' saved as an empty date.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the item panel to Rings as its only row, updates the two countdown entries, then
    ''' returns to view mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' SelectedValue is Nothing when no supplier is chosen. VB compares Nothing with 0 as
        ' equal, so the save is refused both then and for an id of 0.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dbConn
        Dim strSQL, mBkCon, mDelDat As String

        dbConn = New System.Data.OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        'get dates in correct format
        If chkBkCon.Checked = True Then
            ' The date is stored as text: the current culture's short date, without the time.
            mBkCon = datBkCon.Value.ToShortDateString()
        Else
            mBkCon = ""
        End If

        If chkDelDat.Checked = True Then
            mDelDat = datDelDat.Value.ToShortDateString()
        Else
            mDelDat = ""
        End If

        ' Clearing the whole table before the insert is what keeps Rings at a single row,
        ' including any notes-only row.
        strSQL = "DELETE * FROM Rings"
        dbConn.Open()
        ' The delete and the insert share one transaction, and Commit is reached only after both
        ' succeed. A failure leaves the delete uncommitted and skips everything after the Finally.
        Dim dbTrans As OleDb.OleDbTransaction = dbConn.BeginTransaction()
        Try
        ' The command has to be given the transaction, because the provider will not run a command
        ' on a connection with a pending transaction otherwise.
        cmd = New OleDb.OleDbCommand(strSQL, dbConn, dbTrans)
        cmd.ExecuteNonQuery()

        strSQL = "INSERT INTO Rings (SupID, BRingSiz, BRingTyp, GRingSiz, " & _
            "GRingTyp, BkCon, DelDat, DelCol, DelWho, DelInfo, " & _
            "RingNotes) "

        strSQL = strSQL & "VALUES (?,?,?,?,?,?,?,?,?,?,?)"

        ' OLE DB parameters are positional. The eleven values are added in the same order as the
        ' column list, whatever names are given.
        cmd = New OleDb.OleDbCommand(strSQL, dbConn, dbTrans)
        cmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        cmd.Parameters.AddWithValue("@BRingSiz", txtBRingSize.Text)
        cmd.Parameters.AddWithValue("@BRingTyp", txtBRingTyp.Text)
        cmd.Parameters.AddWithValue("@GRingSiz", txtGRingSiz.Text)
        cmd.Parameters.AddWithValue("@GRingTyp", txtGRingTyp.Text)
        cmd.Parameters.AddWithValue("@BkCon", mBkCon)
        cmd.Parameters.AddWithValue("@DelDat", mDelDat)
        cmd.Parameters.AddWithValue("@DelCol", cboDelCol.Text)
        cmd.Parameters.AddWithValue("@DelWho", txtDelWho.Text)
        cmd.Parameters.AddWithValue("@DelInfo", txtDelInfo.Text)
        cmd.Parameters.AddWithValue("@RingNotes", txtNotes.Text)
        cmd.ExecuteNonQuery()
        ' Committed before the connection closes. Without this, closing would discard both the
        ' delete and the insert.
        dbTrans.Commit()
        Finally
        dbConn.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", _
                        MessageBoxButtons.OK, MessageBoxIcon.None)

        'update countdown calendar
        UpdateCountDownCalendar(mBkCon, "AUTO", "Rings.BkCon", "", 0)
        ' Both dates are passed, even empty ones, with the same "AUTO" tag and "Rings.…" keys that
        ' Delete uses with empty strings.
        UpdateCountDownCalendar(mDelDat, "AUTO", "Rings.DelDat", "", 0)

        ' Back to the item panel. DisplayData then reloads what was saved and locks the fields
        ' again.
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False

        DisplayData()

    End Sub

    ''' <summary>
    ''' Same show-or-hide rule as the booking date, for the delivery date picker.
    ''' </summary>
    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the suppliers form on the current supplier and hides this form so that it can be shown
    ''' again on return.
    ''' </summary>
    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        ' Hands the selected SupID to the suppliers form through glSupID. It is Nothing when no
        ' supplier is chosen.
        glSupID = Me.cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        ' Hidden rather than disposed, so the instance stored in gFrmReturnTo stays usable.
        Me.Visible = False

    End Sub


    ''' <summary>
    ''' Opens the costs form for this category, using the same hide-and-return hand-over as the
    ''' suppliers button.
    ''' </summary>
    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        ' The costs form is given this form's category id through the shared glCatID.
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
    ''' Reloads the supplier list each time it is opened, so suppliers added on the suppliers form
    ''' appear.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim sSQL As String
        Dim mDBConn As String
        Dim objcmd As OleDbDataAdapter
        Dim dt As DataTable
        ' Kept before rebinding, because assigning a new DataSource changes the selection.
        Dim oSupID As Object = cboSupplier.SelectedValue

        mDBConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        objcmd = New OleDbDataAdapter(sSQL, mDBConn)
        dt = New DataTable
        objcmd.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' Restores the earlier choice. If nothing was chosen, the selection is cleared rather than
        ' left on the first item.
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If

    End Sub


    ''' <summary>
    ''' Switches to edit mode: inputs unlocked, and the other buttons in the panel disabled until
    ''' Save or Cancel.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim frm As Control
        For Each frm In Me.pnlToDoItem.Controls
            If TypeOf frm Is TextBox Then
                frm.Enabled = True
            End If
            If TypeOf frm Is ComboBox Then
                frm.Enabled = True
            End If
            If TypeOf frm Is CheckBox Then
                frm.Enabled = True
            End If
            If TypeOf frm Is DateTimePicker Then
                frm.Enabled = True
            End If
            If TypeOf frm Is Button Then
                frm.Enabled = False
            End If

        Next

        ' These run after the loop, so they override whatever it set on these buttons.
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Discards edits by reloading from the database. DisplayData also locks the fields and
    ''' restores the view-mode buttons.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'get from db
        DisplayData()

    End Sub

    ''' <summary>
    ''' Removes the ring entry entirely after confirmation, then clears both countdown entries and
    ''' reloads the now empty panel.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim dbConn
        Dim strSQL As String

        'double-check
        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & _
                           "This cannot be undone.", "PrireVel Wedding Planner", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        dbConn = New System.Data.OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        ' The whole table is cleared, so any notes-only row and the notes with it are removed as
        ' well.
        strSQL = "DELETE * FROM Rings"
        dbConn.Open()
        cmd = New OleDb.OleDbCommand(strSQL, dbConn)
        cmd.ExecuteNonQuery()
        dbConn.Close()

        ' Empty strings are passed for both dates, as Save does for unticked dates.
        UpdateCountDownCalendar("", "AUTO", "Rings.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Rings.DelDat", "", 0)

        DisplayData()

    End Sub
End Class
