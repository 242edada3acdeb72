Public Class frmCake
    Public mMode As String
    Public mlCatID As Long
    Private Sub frmCake_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As OleDb.OleDbDataAdapter
        Dim sSQL, sConnString As String
        Dim dt As DataTable
        Dim c As Control

        ' The key is fixed here, so every attachment query and the costs hand-off use this one
        ' value.
        mlCatID = 14

        Label1.Text = "Wedding Cake"
        lblSupNam.Text = "Wedding Cake"
        lblSupNam2.Text = "Wedding Cake"
        Label3.Text = "Wedding Cake Reports"

        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
        ' Jet OLE DB connection to the database file named by gsDBFile. The same string is rebuilt
        ' in every method that touches the database.
        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        ' The adapter opens and closes its own connection during Fill, so no explicit connection
        ' handling is needed here.
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        da.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        cboSupplier.SelectedValue = -1
        ' Runs after the supplier list is bound, so the saved SupID from the Cake row can select a
        ' matching list entry.
        DisplayData()
        Me.BackColor = Color.FromArgb(255, 240, 245)
        For Each c In Me.Controls
            If TypeOf c Is Label Then c.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf c Is Panel Then c.BackColor = Color.FromArgb(255, 240, 245)
            If TypeOf c Is Button Then c.BackColor = Color.FromArgb(194, 194, 194)
        Next
        ' The item panel opens read-only. Its inputs stay disabled until btnUpdate switches to
        ' edit mode.
        For Each c In pnlToDoItem.Controls
            If TypeOf c Is TextBox Then c.Enabled = False
            If TypeOf c Is ComboBox Then c.Enabled = False
            If TypeOf c Is CheckBox Then c.Enabled = False
            If TypeOf c Is DateTimePicker Then c.Enabled = False
        Next
    End Sub
    ''' <summary>
    ''' Closing this form ends the whole application through End, not just this window. A
    ''' confirmation is asked only while the item panel is showing; from any other panel the program
    ''' ends at once.
    ''' </summary>
    Private Sub frmCake_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbCrLf & _
            "Any unsaved work will be lost.", "PrireVel Wedding Planner", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Cancelling the close keeps the form open with its current edits.
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Loads the first Cake row into the item panel, or blanks the panel when no row qualifies. It
    ''' then puts the panel back in read-only mode with Update and Delete offered. Load, Cancel,
    ''' Delete and a successful Save all end here.
    ''' </summary>
    Private Sub DisplayData()
        Dim da As OleDb.OleDbDataAdapter
        Dim sSQL, sConnString As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim c As Control

        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        ' The inner join drops any Cake row whose SupID has no matching supplier. A row created by
        ' btnSaveNotes with only notes therefore falls through to the Else branch.
        sSQL = "SELECT Cake.*, Suppliers.SupNam FROM Cake INNER JOIN Suppliers ON Cake.SupID = Suppliers.SupID;"
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        mMode = ""
        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            ' Only the first row is shown, because btnSave leaves the table with at most one row.
            dr = dt.Rows(0)
            cboSupplier.SelectedValue = dr("SupID")
            txtTierNum.Text = dr("TierNum")
            txtTier1.Text = dr("Tier1")
            txtTier2.Text = dr("Tier2")
            txtTier3.Text = dr("Tier3")
            txtTier4.Text = dr("Tier4")
            txtTier5.Text = dr("Tier5")
            ' Flags are stored as "Y" or "N" text by btnSave.
            If dr("CakeSt") = "Y" Then chkCakeSt.Checked = True Else chkCakeSt.Checked = False
            If dr("CakeBox") = "Y" Then chkCakeBox.Checked = True Else chkCakeBox.Checked = False
            txtCakeBoxNum.Text = dr("CakeBoxNum")
            ' An empty string means no date. Otherwise the text was written with
            ' ToShortDateString, and assigning it to Value converts it back to a Date under the
            ' current culture.
            If dr("ConDat") = "" Then
                chkConDat.Checked = False
                datConDat.Visible = False
            Else
                chkConDat.Checked = True
                datConDat.Visible = True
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
            If dr("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = dr("DelDat")
            End If
            ' The delivery/collection choice is restored through Text, so any saved value shows
            ' even if it is not in the list.
            cboDelCol.Text = dr("DelCol")
            txtDelWho.Text = dr("DelWho")
            txtDelInfo.Text = dr("DelInfo")
            txtNotes.Text = dr("CakeNotes")
        Else
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            txtTierNum.Text = ""
            txtTier1.Text = ""
            txtTier2.Text = ""
            txtTier3.Text = ""
            txtTier4.Text = ""
            txtTier5.Text = ""
            chkCakeBox.Checked = False
            chkCakeSt.Checked = False
            chkConDat.Checked = False
            datConDat.Visible = False
            chkProvBkDat.Checked = False
            datProvBkDat.Visible = False
            chkBkCon.Checked = False
            datBkCon.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            cboDelCol.SelectedIndex = -1
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            dt = New DataTable
            ' Reads CakeNotes from whatever Cake row exists, with no join, so notes saved without
            ' a supplier still appear.
            da = New OleDb.OleDbDataAdapter("SELECT CakeNotes FROM Cake", sConnString)
            da.Fill(dt)
            If dt.Rows.Count <> 0 Then
                txtNotes.Text = dt.Rows(0)("CakeNotes")
            Else
                txtNotes.Text = ""
            End If
        End If
        ' Inputs are disabled while buttons are enabled. This is the reverse of btnUpdate_Click,
        ' so view mode offers navigation but no editing.
        For Each c In pnlToDoItem.Controls
            If TypeOf c Is TextBox Then c.Enabled = False
            If TypeOf c Is ComboBox Then c.Enabled = False
            If TypeOf c Is CheckBox Then c.Enabled = False
            If TypeOf c Is DateTimePicker Then c.Enabled = False
            If TypeOf c Is Button Then c.Enabled = True
        Next
        ' View-mode button set: Update and Delete are shown, while Save and Cancel are hidden and
        ' disabled.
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
        ' The to-do list form takes this form's position and size so it appears in the same place,
        ' then this form is disposed.
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Both panels are made visible, with the item panel brought to the front. Because of this, the
    ''' help lookup tests the item panel first.
    ''' </summary>
    Private Sub frmCake_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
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

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        ' Hiding the other panels leaves only the reports panel visible. picBoxHELP_Click relies
        ' on that to pick the reports topic.
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Leaving the notes panel does not save the notes; only btnSaveNotes or btnSave writes
        ' them.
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
        Dim cmd As New OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        Dim sSQL As String

        ' With no WHERE clause this sets the notes on every Cake row, which is the single row. If
        ' no Cake row exists yet, a new one holds the notes.
        sSQL = "UPDATE Cake SET CakeNotes = ?"
        con.Open()
        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Parameters.AddWithValue("@CakeNotes", txtNotes.Text)
        ' Zero affected rows means the Cake table is empty, so the notes are inserted as a new row
        ' instead.
        If cmd.ExecuteNonQuery() = 0 Then
            ' The command keeps its one positional parameter, so the INSERT's single placeholder
            ' receives the same notes text.
            cmd.CommandText = "INSERT INTO Cake (CakeNotes) VALUES (?)"
            cmd.ExecuteNonQuery()
        End If
        con.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)
    End Sub

    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        ' Saves the notes first so the printed report reflects what is on screen.
        btnSaveNotes.PerformClick()
        ' The report name and an empty formula are placed in shared globals just before the
        ' preview form is created.
        gsReportFile = "notcake.rpt"
        gsFormula = ""
        Dim frmP As New frmPreview
        frmP.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim da As OleDb.OleDbDataAdapter
        Dim sSQL, sConnString As String
        Dim dt As DataTable

        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        ' mlCatID is a Long, so concatenating it into the SQL yields a plain number literal.
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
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
        ' The attachment inputs are cleared each time the panel opens, so no earlier selection
        ' carries over.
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
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        ' Whatever FileName holds after the dialog is copied into the path box; btnSaveDoc checks
        ' it before use.
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim da As OleDb.OleDbDataAdapter
        Dim cmd As New OleDb.OleDbCommand
        Dim sSQL, sConnString As String
        Dim dt As DataTable
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        ' Three checks must pass before any database work: a path is entered, the file exists on
        ' disk, and a description is given.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & _
            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' From here, an error in the delete or insert jumps to SaveDocFailed, which closes the
        ' connection and reports the error.
        On Error GoTo SaveDocFailed
        ' Removing any existing row for the same category and path first means re-attaching a file
        ' replaces its description instead of adding a duplicate row.
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        con.Open()

        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        con.Close()
        ' The category is concatenated into the SQL, while the path and description go in as
        ' positional parameters in the order of the placeholders.
        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ", ?, ?)"
        con.Open()

        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmd.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        cmd.ExecuteNonQuery()
        con.Close()
        ' After the save succeeds, errors in the message or the grid refresh are skipped instead
        ' of reaching the failure handler.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)

        ' Clearing the columns before rebinding makes the grid rebuild them from the new table, so
        ' the hide and header settings below apply to fresh columns.
        grdDocs.Columns.Clear()
        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' Exit here so a successful save does not fall through into the failure handler.
        Exit Sub
SaveDocFailed:
        ' The connection may already be closed, depending on where the error occurred; calling
        ' Close again is harmless.
        con.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim da As OleDb.OleDbDataAdapter
        Dim cmd As New OleDb.OleDbCommand
        Dim sSQL, sConnString As String
        Dim dt As DataTable
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' Deletes every attachment row in this category with the selected path. The file on disk
        ' is left untouched.
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        con.Open()

        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        cmd.ExecuteNonQuery()
        con.Close()

        ' Same refresh as after saving; the grid is hidden when no attachments remain.
        grdDocs.Columns.Clear()
        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        sSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dt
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

    Private Sub grdDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' A cell click makes its row current, so the row's path and description fill the boxes
        ' used by the view, delete and save actions.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not System.IO.File.Exists(txtFilePath.Text) Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & _
            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Process.Start opens the file with the application associated with its type.
        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        ' The help topic is chosen from the first visible panel in this order: item, attachments,
        ' notes, reports. If none is visible, no help is shown.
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

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Each checked option opens its own preview with an empty formula. If no option is
        ' checked, nothing opens.
        If rad1.Checked = True Then
            gsReportFile = "cake.rpt"
            gsFormula = ""
            Dim frmP As New frmPreview
            frmP.Show()
        End If
        If rad2.Checked = True Then
            gsReportFile = "supcake.rpt"
            gsFormula = ""
            Dim frmP As New frmPreview
            frmP.Show()
        End If
        If rad3.Checked = True Then
            gsReportFile = "coscake.rpt"
            gsFormula = ""
            Dim frmP As New frmPreview
            frmP.Show()
        End If
    End Sub

    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProvBkDat.CheckedChanged
        If chkProvBkDat.Checked = True Then
            datProvBkDat.Visible = True
        Else
            datProvBkDat.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkCon.CheckedChanged
        If chkBkCon.Checked = True Then
            datBkCon.Visible = True
        Else
            datBkCon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Saving rewrites the Cake table as a single row holding all item fields plus the current
    ''' notes. It then passes the four dates to UpdateCountDownCalendar and reloads the read-only
    ''' view.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        Dim sSQL, sBkCon, sProvBkDat, sConDat, sDelDat, sCakeSt, sCakeBox As String

        sCakeSt = "N"
        sCakeBox = "N"
        ' With no supplier chosen, SelectedValue is Nothing, which VB compares equal to 0, so the
        ' empty case is caught here too.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        If chkCakeSt.Checked = True Then sCakeSt = "Y"
        If chkCakeBox.Checked = True Then sCakeBox = "Y"
        ' Blank counts are written back into the boxes as "0", so the values saved and later
        ' reloaded are "0", not empty text.
        If txtTierNum.Text = "" Then txtTierNum.Text = "0"
        If txtCakeBoxNum.Text = "" Then txtCakeBoxNum.Text = "0"
        If chkConDat.Checked = True Then
            ' Keeps the culture's short date without the time, for example "dd/MM/yyyy", which is
            ' what DisplayData parses back.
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
        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If
        ' Delete-then-insert inside one transaction leaves exactly one Cake row. Closing the
        ' connection without committing rolls the delete back if the insert throws.
        sSQL = "DELETE * FROM Cake"
        con.Open()
        ' The transaction must be passed to each command below, or the commands would not run on
        ' this connection.
        Dim tx As OleDb.OleDbTransaction = con.BeginTransaction()
        Try
        cmd = New OleDb.OleDbCommand(sSQL, con, tx)
        cmd.ExecuteNonQuery()

        sSQL = "INSERT INTO Cake (SupID, TierNum, Tier1, Tier2, Tier3, Tier4, Tier5, CakeSt, CakeBox, CakeBoxNum, ConDat, ProvBkDat, BkCon, DelDat, DelCol, DelWho, DelInfo, CakeNotes) "
        sSQL = sSQL & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        cmd = New OleDb.OleDbCommand(sSQL, con, tx)
        ' OLE DB matches parameters by position, not by name, so this order must follow the column
        ' list above exactly.
        cmd.Parameters.AddWithValue("@SupID", cboSupplier.SelectedValue)
        cmd.Parameters.AddWithValue("@TierNum", txtTierNum.Text)
        cmd.Parameters.AddWithValue("@Tier1", txtTier1.Text)
        cmd.Parameters.AddWithValue("@Tier2", txtTier2.Text)
        cmd.Parameters.AddWithValue("@Tier3", txtTier3.Text)
        cmd.Parameters.AddWithValue("@Tier4", txtTier4.Text)
        cmd.Parameters.AddWithValue("@Tier5", txtTier5.Text)
        cmd.Parameters.AddWithValue("@CakeSt", sCakeSt)
        cmd.Parameters.AddWithValue("@CakeBox", sCakeBox)
        cmd.Parameters.AddWithValue("@CakeBoxNum", txtCakeBoxNum.Text)
        cmd.Parameters.AddWithValue("@ConDat", sConDat)
        cmd.Parameters.AddWithValue("@ProvBkDat", sProvBkDat)
        cmd.Parameters.AddWithValue("@BkCon", sBkCon)
        cmd.Parameters.AddWithValue("@DelDat", sDelDat)
        cmd.Parameters.AddWithValue("@DelCol", cboDelCol.Text)
        cmd.Parameters.AddWithValue("@DelWho", txtDelWho.Text)
        cmd.Parameters.AddWithValue("@DelInfo", txtDelInfo.Text)
        ' The notes box is included so notes survive the delete of the previous row.
        cmd.Parameters.AddWithValue("@CakeNotes", txtNotes.Text)
        cmd.ExecuteNonQuery()
        tx.Commit()
        Finally
        con.Close()
        End Try
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)

        ' Each date is passed with a "Cake.<field>" key. Unchecked dates are passed as empty
        ' strings.
        UpdateCountDownCalendar(sConDat, "AUTO", "Cake.ConDat", "", 0)
        UpdateCountDownCalendar(sProvBkDat, "AUTO", "Cake.ProvBkDat", "", 0)
        UpdateCountDownCalendar(sBkCon, "AUTO", "Cake.BkCon", "", 0)
        UpdateCountDownCalendar(sDelDat, "AUTO", "Cake.DelDat", "", 0)

        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' Reloading reads the saved row back and returns the panel to read-only mode.
        DisplayData()
    End Sub

    Private Sub chkConDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConDat.CheckedChanged
        If chkConDat.Checked = True Then
            datConDat.Visible = True
        Else
            datConDat.Visible = False
        End If
    End Sub

    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' DisplayData sets chkCakeBox.Checked, which also fires this handler, so the count box's
    ''' visibility follows the loaded value.
    ''' </summary>
    Private Sub chkCakeBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCakeBox.CheckedChanged
        If chkCakeBox.Checked = True Then
            txtCakeBoxNum.Visible = True
        Else
            txtCakeBoxNum.Visible = False
        End If
    End Sub

    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        ' Passes the current supplier to the suppliers form. This form is hidden rather than
        ' disposed, so it can be shown again through gFrmReturnTo with its state kept.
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

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        ' The costs form receives this form's category key through glCatID.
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
    ''' Re-reads the supplier list each time the list opens, so suppliers added elsewhere appear.
    ''' The selected SupID is captured first because rebinding the DataSource changes the selection.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim da As OleDb.OleDbDataAdapter
        Dim sConnString, sSQL As String
        Dim dt As DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue

        sConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        sSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        da = New OleDb.OleDbDataAdapter(sSQL, sConnString)
        dt = New DataTable
        da.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' With nothing selected before the reload, the list is left with no selection instead of
        ' defaulting to the first supplier.
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    ''' <summary>
    ''' Switches the item panel to edit mode: inputs enabled and panel buttons disabled, so the user
    ''' cannot leave mid-edit except through Save or Cancel. Those two are enabled after the loop so
    ''' they stay usable even if they sit inside the panel.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim c As Control

        For Each c In pnlToDoItem.Controls
            If TypeOf c Is TextBox Then c.Enabled = True
            If TypeOf c Is ComboBox Then c.Enabled = True
            If TypeOf c Is CheckBox Then c.Enabled = True
            If TypeOf c Is DateTimePicker Then c.Enabled = True
            If TypeOf c Is Button Then c.Enabled = False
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
        ' Discards edits by reloading the stored row, which also restores view mode.
        DisplayData()
    End Sub

    ''' <summary>
    ''' Removes every Cake row, including any notes, then clears the four calendar entries by
    ''' passing empty dates and reloads the blank view.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmd As New OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
        Dim sSQL As String

        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & _
        "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        sSQL = "DELETE * FROM Cake"
        con.Open()
        cmd = New OleDb.OleDbCommand(sSQL, con)
        cmd.ExecuteNonQuery()
        con.Close()
        UpdateCountDownCalendar("", "AUTO", "Cake.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cake.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cake.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cake.DelDat", "", 0)
        DisplayData()
    End Sub

End Class
