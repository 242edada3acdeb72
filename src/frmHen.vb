Imports System.Data.OleDb
Imports System.IO

Public Class frmHen

    ''' <summary>
    ''' DisplayData, btnSave_Click and the two back buttons each set this to an empty string, and
    ''' this form assigns it no other value.
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long
    Private Sub frmHen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mlCatID = 25
        Label1.Text = "Hen Night"
        lblSupNam.Text = "Hen Night"
        lblSupNam2.Text = "Hen Night"
        Label3.Text = "Hen Night Reports"
        ' The bride, groom, wedding date and day count are read from shared globals. They are only
        ' displayed here and never written.
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            ' When a wedding date is set, the label reads "on <date> (<n> days to go)". An empty
            ' date leaves the label blank instead of showing a bare "on".
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
        ' populate combos
        Dim oDA As OleDbDataAdapter
        Dim strSQL As String
        Dim oDT As DataTable
        Dim strConnection As String
        ' Each routine builds the same Jet connection string from gsDBFile. A change to the
        ' provider or the options has to be repeated in every routine.
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"

        ' suppliers
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        oDT = New DataTable
        oDA.Fill(oDT)

        ' DisplayMember shows the supplier name while ValueMember makes SelectedValue carry SupID,
        ' which is what DisplayData sets and btnSave_Click writes.
        cboSupplier.DataSource = oDT
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' This leaves no supplier selected before DisplayData picks the one stored in the Hen
        ' row.
        cboSupplier.SelectedValue = -1
        ' DisplayData needs the combo bound first, because it selects the stored supplier by SupID
        ' through SelectedValue.
        DisplayData()
        Me.BackColor = Color.FromArgb(255, 240, 245)
        For Each ctrl As Control In Me.Controls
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
        ' Locks every input in the item panel so the form opens read-only. DisplayData repeats
        ' this and also re-enables the panel's buttons.
        For Each ctrl As Control In pnlToDoItem.Controls
            If TypeOf (ctrl) Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is DateTimePicker Then
                ctrl.Enabled = False
            End If
        Next
    End Sub

    Private Sub frmHen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Confirmation is asked only while the item panel is showing. From the other panels,
        ' closing goes straight on.
        If pnlToDoItem.Visible = True Then
            Dim intChoice As Integer
            intChoice = MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbCrLf & _
                                        "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If intChoice = Windows.Forms.DialogResult.No Then
                ' Cancelling the close keeps the form and the application running.
                e.Cancel = True
                Exit Sub
            End If
        End If
        End
    End Sub

    ''' <summary>
    ''' This loads the single Hen row and shows it read-only. The INNER JOIN means a row whose
    ''' SupID has no matching supplier is treated as if no row existed, but for its notes.
    ''' </summary>
    Private Sub DisplayData()
        ' retrieve data
        Dim strSQL As String
        Dim oDA As OleDbDataAdapter
        Dim strConnection As String
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "SELECT Hen.*, Suppliers.SupNam " & _
         "FROM Hen INNER JOIN Suppliers ON Hen.SupID = Suppliers.SupID;"
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        Dim oDT As DataTable
        oDT = New DataTable
        Dim oDataRow As DataRow
        ' Reloading always leaves the form in view mode, so mMode is reset along with the
        ' controls.
        mMode = ""
        oDA.Fill(oDT)
        If oDT.Rows.Count = 0 Then
            ' nothing found
            cboSupplier.Text = ""
            ' With no joined row, every field is blanked and every date box is unchecked with its
            ' picker hidden, giving an empty view.
            cboSupplier.SelectedIndex = -1
            txtChosen.Text = ""
            txtDest.Text = ""
            txtGuests.Text = ""
            txtOrganiser.Text = ""
            chkBkDat.Checked = False
            datBkDat.Visible = False
            chkDepDat.Checked = False
            datDepDat.Visible = False
            chkRetDat.Checked = False
            datRetDat.Visible = False
            ' Notes saved before a supplier was chosen are in a row with no supplier.
            oDT = New DataTable
            ' This second query has no join, so it finds a notes-only row that btnSaveNotes_Click
            ' inserted without a SupID.
            oDA = New OleDbDataAdapter("SELECT PartyNotes FROM Hen", strConnection)
            oDA.Fill(oDT)
            If oDT.Rows.Count = 0 Then
                txtNotes.Text = ""
            Else
                ' Only the first row's notes are shown.
                txtNotes.Text = oDT.Rows(0)("PartyNotes")
            End If
        Else
            ' display the first -- there should only ever be one
            oDataRow = oDT.Rows(0)
            ' The INNER JOIN guarantees this SupID exists in Suppliers, so it matches an item in
            ' the combo's list.
            cboSupplier.SelectedValue = oDataRow("SupID")
            txtChosen.Text = oDataRow("Chosen")
            txtDest.Text = oDataRow("Dest")
            txtGuests.Text = oDataRow("Guests")
            txtOrganiser.Text = oDataRow("Organiser")
            ' Dates are stored as text, with an empty string meaning not set. Setting Checked also
            ' fires the matching CheckedChanged handler, which applies the same visibility shown
            ' here.
            If oDataRow("BkDat") = "" Then
                chkBkDat.Checked = False
                datBkDat.Visible = False
            Else
                chkBkDat.Checked = True
                datBkDat.Visible = True
                datBkDat.Value = oDataRow("BkDat")
            End If
            If oDataRow("DepDat") = "" Then
                chkDepDat.Checked = False
                datDepDat.Visible = False
            Else
                chkDepDat.Checked = True
                datDepDat.Visible = True
                datDepDat.Value = oDataRow("DepDat")
            End If
            If oDataRow("RetDat") = "" Then
                chkRetDat.Checked = False
                datRetDat.Visible = False
            Else
                chkRetDat.Checked = True
                datRetDat.Visible = True
                datRetDat.Value = oDataRow("RetDat")
            End If
            txtNotes.Text = oDataRow("PartyNotes")
        End If
        ' Relocks the inputs but enables every button in the panel. This undoes btnUpdate_Click,
        ' which disabled them during editing.
        For Each ctrl As Control In pnlToDoItem.Controls
            If TypeOf (ctrl) Is TextBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is ComboBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is CheckBox Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is DateTimePicker Then
                ctrl.Enabled = False
            End If
            If TypeOf (ctrl) Is Button Then
                ctrl.Enabled = True
            End If

        Next
        ' View mode shows Update and Delete and hides Save and Cancel. btnUpdate_Click sets the
        ' reverse.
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
        ' Switches to the to-do list at this form's position and size, then disposes this form.
        ' The handlers for btnMainMenu, btnMainMenu4 and btnMainMenu5 do the same.
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    Private Sub frmHen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The item panel is brought to the front, while the reports panel is left visible behind
        ' it.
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
        Dispose()
    End Sub

    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' The reports panel is brought forward and the other three panels are hidden, so
        ' picBoxHELP_Click finds the reports panel as the one visible.
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Going back from notes does not save them, so unsaved text stays in txtNotes until the
        ' next DisplayData reload.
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
        Dispose()
    End Sub

    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim objCommand As New OleDbCommand
        Dim objConnection
        Dim strSQL As String
        objConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
             gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ' There is no WHERE clause, so this updates every Hen row. When no row exists yet,
        ' the notes go into a new row.
        strSQL = "UPDATE Hen SET " & _
                "PartyNotes = ?"
        objConnection.Open()
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@PartyNotes", txtNotes.Text)
        ' ExecuteNonQuery returns the number of rows updated, so 0 means Hen is empty. The same
        ' command is reused with new text, and its one parameter still holds the notes for the
        ' INSERT's single placeholder.
        If objCommand.ExecuteNonQuery() = 0 Then
            objCommand.CommandText = "INSERT INTO Hen (PartyNotes) VALUES (?)"
            objCommand.ExecuteNonQuery()
        End If
        objConnection.Close()
        ' This message also appears when btnPrintNotes_Click saves through PerformClick.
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
        ' The notes are saved before the report opens, so the report reads the current text. The
        ' save's success message appears first.
        btnSaveNotes.PerformClick()
        ' Sets the report file name and clears gsFormula, which are the shared values in place
        ' when the new preview window opens.
        gsReportFile = "nothen.rpt"
        gsFormula = ""
        Dim frmPreview As New frmPreview
        frmPreview.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim oDA As OleDbDataAdapter
        Dim strSQL As String
        Dim oDT As DataTable
        Dim strConnection As String
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' The category number is concatenated into the SQL, so with mlCatID at 25 the query ends
        ' "WHERE CatID = 25".
        strSQL = "Select * from ToDoFiles WHERE " & _
                    "CatID = " & mlCatID
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        oDT = New DataTable
        oDA.Fill(oDT)
        If oDT.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oDT
            ' Columns are picked by position from SELECT *, so 2 and 3 are the file path and
            ' description only while the table keeps that column order. grdDocs_CellClick relies
            ' on the same positions.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            ' With no attachments the grid is hidden rather than shown empty. The same refresh
            ' block appears again in btnSaveDoc_Click and btnDeleteDoc_Click and must be kept in
            ' step with this one.
            grdDocs.Visible = False
        End If
        pnlAttach.Visible = True
        pnlAttach.BringToFront()
        pnlToDoItem.Visible = False
        pnlNotes.Visible = False
        pnlReports.Visible = False
        ' The path and description boxes are cleared so that delete, view and save start with no
        ' leftover selection.
        txtFilePath.Text = ""
        txtDocDes.Text = ""

    End Sub

    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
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
        ' The dialog result is not checked, so the text box takes whatever FileName holds
        ' afterwards.
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        ' The checks run in order (a path is given, the file exists, a description is given), and
        ' the first failure shows a warning and stops.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to attach does not exist." & vbCrLf & _
                            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim objCommand As New OleDbCommand
        Dim objConnection
        Dim strSQL As String
        objConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
             gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ' From here on, a failing database step jumps to the message at the end of this routine.
        On Error GoTo SaveDocFailed
        ' Any existing row for this category and path is deleted before the insert, so
        ' re-attaching the same file replaces its description instead of adding a duplicate.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        objConnection.Open()
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        ' Only the category number is concatenated. The path and description are passed as
        ' positional parameters in the order of the two placeholders.
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & _
                    mlCatID & ",?,?)"

        objConnection.Open()
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        objCommand.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        ' Once both rows are written, errors in the message and grid refresh below are skipped
        ' instead of reaching the failure handler.
        On Error Resume Next
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)
        ' Clearing the columns before rebinding lets the refresh below re-apply the hidden columns
        ' and headers to a fresh set of columns.
        grdDocs.Columns.Clear()
        Dim oDA As OleDbDataAdapter
        Dim strConnection As String
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE " & _
                     "CatID = " & mlCatID
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        Dim oDT As DataTable
        oDT = New DataTable
        oDA.Fill(oDT)
        If oDT.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oDT
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Ends the success path so that execution does not fall into the failure handler below.
        Exit Sub
SaveDocFailed:
        ' A failure can come while the connection is open or closed. Closing an already closed
        ' OleDbConnection has no effect.
        objConnection.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim response As DialogResult
        response = MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Answering No leaves both the attachment row and the text boxes as they were.
        If response = DialogResult.No Then Exit Sub
        Dim objCommand As New OleDbCommand
        Dim objConnection
        Dim strSQL As String
        objConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
             gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        objConnection.Open()
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        grdDocs.Columns.Clear()
        Dim oDA As OleDbDataAdapter
        Dim strConnection As String
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE " & _
                     "CatID = " & mlCatID
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        Dim oDT As DataTable
        oDT = New DataTable
        oDA.Fill(oDT)
        If oDT.Rows.Count <> 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = oDT
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        ' The boxes are cleared after the refresh because the deleted path no longer matches any
        ' row.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Reads cells 2 and 3 of the current row into the boxes that btnSaveDoc_Click,
        ' btnDeleteDoc_Click and btnViewDoc_Click use.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If File.Exists(txtFilePath.Text) = False Then
            MessageBox.Show("The selected file to view does not exist." & vbCrLf & _
                            "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Process.Start on a file path opens the file with the program the shell associates with
        ' its type.
        Process.Start(txtFilePath.Text)
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        ' The help topic follows the first visible panel in the order item, attachments, notes,
        ' reports. After frmHen_Shown both the item and reports panels are visible, and the item
        ' topic wins. If no panel is visible, no help opens.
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

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Each checked radio button opens its own preview window. If none is checked, nothing
        ' opens.
        If rad1.Checked Then
            gsReportFile = "hen.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        If rad2.Checked Then
            gsReportFile = "suphen.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
        If rad3.Checked Then
            gsReportFile = "coshen.rpt"
            gsFormula = ""
            Dim frmPreview As New frmPreview
            frmPreview.Show()
        End If
    End Sub

    ''' <summary>
    ''' Although named for another control, this handler is wired to chkDepDat, and the picker is
    ''' shown only while its box is checked.
    ''' </summary>
    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDepDat.CheckedChanged
        If chkDepDat.Checked = True Then
            datDepDat.Visible = True
        Else
            datDepDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to chkRetDat, and like the others its picker is visible only while the
    ''' box is ticked.
    ''' </summary>
    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRetDat.CheckedChanged
        If chkRetDat.Checked = True Then
            datRetDat.Visible = True
        Else
            datRetDat.Visible = False
        End If
    End Sub

    Private Sub chkBkDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBkDat.CheckedChanged
        ' An unticked box hides the picker, and btnSave_Click then saves an empty string for that
        ' date.
        If chkBkDat.Checked = True Then
            datBkDat.Visible = True
        Else
            datBkDat.Visible = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A supplier is required. When the check fails, focus goes to the combo and nothing is
        ' written.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim objCommand As New OleDbCommand
        Dim objConnection
        Dim strSQL As String
        objConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
             gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        Dim strBkDat As String
        ' Each date is kept as the current culture's short date, without the time.
        If chkBkDat.Checked Then
            strBkDat = datBkDat.Value.ToShortDateString()
        Else
            strBkDat = ""
        End If
        Dim strDepDat As String
        If chkDepDat.Checked Then
            strDepDat = datDepDat.Value.ToShortDateString()
        Else
            strDepDat = ""
        End If
        Dim strRetDat As String
        If chkRetDat.Checked Then
            strRetDat = datRetDat.Value.ToShortDateString()
        Else
            strRetDat = ""
        End If
        ' Saving replaces the whole table, which keeps the one-row rule. The delete and insert run
        ' in one transaction, so if the insert fails the old row is kept.
        strSQL = "DELETE * FROM Hen"
        objConnection.Open()
        ' The transaction is passed to both commands, because ADO.NET rejects a command on a
        ' connection with a pending transaction unless that transaction is set on it.
        Dim objTrans As OleDbTransaction = objConnection.BeginTransaction()
        Try
        objCommand = New OleDbCommand(strSQL, objConnection, objTrans)
        objCommand.ExecuteNonQuery()

        strSQL = "INSERT INTO Hen(SupID, Chosen, Dest, Guests, Organiser, PartyNotes, BkDat, DepDat, RetDat) "
        ' The supplier key is concatenated into the SQL. For SupID 7 the values part reads "VALUES
        ' (7,?,?,?,?,?,?,?,?)".
        strSQL = strSQL & "VALUES (" & _
            cboSupplier.SelectedValue & ",?,?,?,?,?,?,?,?)"

        objCommand = New OleDbCommand(strSQL, objConnection, objTrans)
        ' OLE DB matches parameters by position, not by name, so the order of these eight calls
        ' must match the column list above. Swapping two would store each value in the other's
        ' column.
        objCommand.Parameters.AddWithValue("@Chosen", txtChosen.Text)
        objCommand.Parameters.AddWithValue("@Dest", txtDest.Text)
        objCommand.Parameters.AddWithValue("@Guests", txtGuests.Text)
        objCommand.Parameters.AddWithValue("@Organiser", txtOrganiser.Text)
        objCommand.Parameters.AddWithValue("@PartyNotes", txtNotes.Text)
        objCommand.Parameters.AddWithValue("@BkDat", strBkDat)
        objCommand.Parameters.AddWithValue("@DepDat", strDepDat)
        objCommand.Parameters.AddWithValue("@RetDat", strRetDat)
        objCommand.ExecuteNonQuery()
        objTrans.Commit()
        Finally
        ' If a statement throws, Commit is skipped and closing the connection rolls back the
        ' pending transaction. The exception then leaves this handler before the message, the
        ' calendar updates and the reload.
        objConnection.Close()
        End Try
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK)
        'update countdown calendar
        UpdateCountDownCalendar(strBkDat, "AUTO", "Hen.BkDat", "", 0)
        UpdateCountDownCalendar(strDepDat, "AUTO", "Hen.DepDat", "", 0)
        UpdateCountDownCalendar(strRetDat, "AUTO", "Hen.RetDat", "", 0)
        'format screen
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' The reload reads the row just written and puts the form back into read-only view mode.
        DisplayData()
    End Sub

    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        ' The current supplier, the return target and the no-menu flag are handed over through
        ' globals before frmSuppliers opens.
        glSupID = cboSupplier.SelectedValue
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        ' This form is hidden rather than disposed, so gFrmReturnTo still refers to a live form
        ' that can be shown again.
        Me.Visible = False
    End Sub

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        ' Passes this form's category to frmCosts in glCatID, along with the same return settings
        ' used for suppliers.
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

    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        ' supplier list
        Dim oDA As OleDbDataAdapter
        Dim strSQL As String
        Dim oDT As DataTable
        Dim strConnection As String
        ' The current selection is captured first because rebinding DataSource resets it.
        ' Reloading here makes suppliers added elsewhere appear without reopening the form.
        Dim oSupID As Object = cboSupplier.SelectedValue
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & _
                        ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        oDA = New OleDbDataAdapter(strSQL, strConnection)
        oDT = New DataTable
        oDA.Fill(oDT)

        cboSupplier.DataSource = oDT
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        ' With no earlier selection the combo is left empty. Otherwise the same SupID is
        ' reselected in the fresh list.
        If oSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSupID
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Unlocks the inputs and disables the panel's buttons, so the user must finish with Save
        ' or Cancel. The explicit settings that follow then enable Save and Cancel.
        For Each ctrl As Control In pnlToDoItem.Controls
            If TypeOf (ctrl) Is TextBox Then
                ctrl.Enabled = True
            End If
            If TypeOf (ctrl) Is ComboBox Then
                ctrl.Enabled = True
            End If
            If TypeOf (ctrl) Is CheckBox Then
                ctrl.Enabled = True
            End If
            If TypeOf (ctrl) Is DateTimePicker Then
                ctrl.Enabled = True
            End If
            If TypeOf (ctrl) Is Button Then
                ctrl.Enabled = False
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
        ' Cancel discards the edits by reloading the stored row, which also restores view mode.
        DisplayData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim response As DialogResult
        response = MessageBox.Show("Are you sure you wish to delete this entry?" & vbCrLf & _
                                    "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If response = DialogResult.No Then Exit Sub


        Dim objCommand As New OleDbCommand
        Dim objConnection
        Dim strSQL As String


        objConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
             gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        ' There is no WHERE clause, so every Hen row is removed, consistent with the one-row
        ' rule.
        strSQL = "DELETE * FROM Hen"

        objConnection.Open()
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        ' The empty date strings remove the three hen-night dates from the countdown calendar,
        ' matching what btnSave_Click sends for unticked dates.
        UpdateCountDownCalendar("", "AUTO", "Hen.BkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hen.DepDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Hen.RetDat", "", 0)
        DisplayData()
    End Sub
End Class
