Public Class frmCeremony
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public editing-state flag; every assignment in this class sets it to an empty string, which
    ''' stands for "no edit in progress".
    ''' </summary>
    Public mMode As String
    Public mlCatID As Long = 2

    ''' <summary>
    ''' Runs each time the form is activated, not only on first show, so the header always reflects
    ''' the current values of the shared wedding globals.
    ''' </summary>
    Private Sub frmCeremony_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        ' An empty gsWeddingDate blanks the date label, so neither the date nor glDaysLeft is
        ' shown until a date exists.
        If gsWeddingDate = "" Then
            Me.lblWeddingDate.Text = ""
        Else
            Me.lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' The exit prompt appears only while the details panel is showing; on any other panel, or
    ''' after Yes, the End statement stops the whole application rather than just closing this form.
    ''' </summary>
    Private Sub frmCeremony_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If pnlToDoItem.Visible Then
            If MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        End
    End Sub
    ''' <summary>
    ''' Loads the first Ceremony row joined to its supplier into the details panel, then puts the
    ''' panel into view mode, with inputs locked and Update and Delete offered.
    ''' </summary>
    Private Sub DisplayData()

        Dim daDETAILS As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim strConnection As String

        'Query DB and display details
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' The INNER JOIN drops any Ceremony row whose SupID has no match in Suppliers, which is
        ' why an empty result still has to check for a notes-only row below.
        strSQL = "SELECT Ceremony.*, Suppliers.SupNam " & _
                    "FROM Ceremony INNER JOIN Suppliers " & _
                    "ON Ceremony.SupID = Suppliers.SupID;"
        daDETAILS = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        Dim dtDETAILS As New DataTable()
        mMode = "" 'no editing in progress (updating or adding)
        daDETAILS.Fill(dtDETAILS)
        ' Zero rows means either no record at all or only a notes row, so every field is reset
        ' before the notes are looked up separately.
        If dtDETAILS.Rows.Count = 0 Then
            'No data
            Me.cboSupplier.Text = ""
            Me.cboSupplier.SelectedIndex = -1
            Me.txtLocation.Text = ""
            Me.txtTime.Text = ""
            Me.txtRegNam.Text = ""
            Me.txtWitNam.Text = ""
            Me.txtVow.Text = ""
            Me.chkCons.Checked = False
            datCons.Visible = False
            Me.chkProv.Checked = False
            datProv.Visible = False
            Me.chkConf.Checked = False
            datConf.Visible = False
            Me.txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            daDETAILS = New OleDb.OleDbDataAdapter("SELECT CeremNotes FROM Ceremony", strConnection)
            dtDETAILS = New DataTable
            daDETAILS.Fill(dtDETAILS)
            ' Only the first row's notes are used; with an empty table txtNotes stays blank.
            If dtDETAILS.Rows.Count <> 0 Then Me.txtNotes.Text = dtDETAILS.Rows(0).Item("CeremNotes")
        Else
            'Display details
            Dim drDETAILS As DataRow = dtDETAILS.Rows(0)
            ' This only selects a supplier because frmCeremony_Load binds the combo with
            ' ValueMember SupID before calling DisplayData.
            Me.cboSupplier.SelectedValue = drDETAILS("SupID")
            Me.txtLocation.Text = drDETAILS("CerLoc")
            Me.txtTime.Text = drDETAILS("CerTim")
            Me.txtRegNam.Text = drDETAILS("RegNam")
            Me.txtWitNam.Text = drDETAILS("WitNam")
            Me.txtVow.Text = drDETAILS("Vow")
            ' Each date column holds either a short date string written by btnSave_Click or an
            ' empty string; empty means the box stays unchecked and its picker stays hidden, while
            ' a value checks the box, shows the picker and converts the text back into the
            ' picker's date.
            If drDETAILS("ConDat") = "" Then
                Me.chkCons.Checked = False
                datCons.Visible = False
            Else
                Me.chkCons.Checked = True
                datCons.Visible = True
                Me.datCons.Value = (drDETAILS("ConDat"))
            End If
            If drDETAILS("ProvBkDat") = "" Then
                Me.chkProv.Checked = False
                datProv.Visible = False
            Else
                Me.chkProv.Checked = True
                datProv.Visible = True
                Me.datProv.Value = (drDETAILS("ProvBkDat"))
            End If
            If drDETAILS("BkCon") = "" Then
                Me.chkConf.Checked = False
                datConf.Visible = False
            Else
                Me.chkConf.Checked = True
                datConf.Visible = True
                Me.datConf.Value = (drDETAILS("BkCon"))
            End If
            Me.txtNotes.Text = drDETAILS("CeremNotes")
        End If

        'Disable other control
        Dim mControl As Control
        ' Puts the panel into view mode by locking every input control and enabling its buttons;
        ' btnUpdate_Click reverses exactly these settings.
        For Each mControl In pnlToDoItem.Controls
            If TypeOf mControl Is TextBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is ComboBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is CheckBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is DateTimePicker Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is Button Then
                mControl.Enabled = True
            End If
        Next
        ' After the loop, Save and Cancel are hidden and disabled so only Update and Delete can be
        ' used until editing starts.
        Me.btnUpdate.Visible = True
        Me.btnUpdate.Enabled = True
        Me.btnSave.Visible = False
        Me.btnSave.Enabled = False
        Me.btnCancel.Visible = False
        Me.btnCancel.Enabled = False
        Me.btnDelete.Visible = True
        Me.btnDelete.Enabled = True
    End Sub

    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        'Show to do list form in the same position and size
        frmToDoList.Show()
        ' The to-do form takes this form's position and size so the switch looks like one window,
        ' and then this instance is disposed.
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Returns from the reports panel to the details panel.
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' The supplier list must be bound before DisplayData runs, because DisplayData selects the
    ''' saved supplier by its SupID value.
    ''' </summary>
    Private Sub frmCeremony_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Populate Suppliers combobox with suppliers
        Dim strSQL As String
        Dim strConnection As String
        Dim daSupp As OleDb.OleDbDataAdapter
        Dim mControl As Control ' Control in list

        'TOP SUPPLIER COMBOBOX
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        daSupp = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        Dim dtSupp As New DataTable
        daSupp.Fill(dtSupp)

        'suppliers combo
        cboSupplier.DataSource = dtSupp
        ' DisplayMember and ValueMember make the combo show SupNam while SelectedValue returns
        ' SupID, which btnSave_Click stores in Ceremony.
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        cboSupplier.SelectedValue = -1

        'Display details
        DisplayData()

        'Set colour scheme for all panels and labels on form
        Me.BackColor = Color.FromArgb(255, 240, 245)
        ' Me.Controls holds only the form's direct children, so labels and buttons nested inside
        ' panels keep their designer colours and only the panels themselves are repainted.
        For Each mControl In Me.Controls
            If TypeOf mControl Is Label Then
                mControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf mControl Is Panel Then
                mControl.BackColor = Color.FromArgb(255, 240, 245)
            End If
            If TypeOf mControl Is Button Then
                mControl.BackColor = Color.FromArgb(194, 194, 194)
            End If
        Next

        'Disable all updateble controls on panels
        For Each mControl In pnlToDoItem.Controls
            ' Locks the input controls of the details panel again, leaving its buttons as
            ' DisplayData set them.
            If TypeOf mControl Is TextBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is ComboBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is CheckBox Then
                mControl.Enabled = False
            End If
            If TypeOf mControl Is DateTimePicker Then
                mControl.Enabled = False
            End If
        Next
    End Sub

    Private Sub frmCeremony_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' pnlReports is left visible underneath, and BringToFront keeps the details panel on top;
        ' picBoxHELP_Click therefore has to test pnlToDoItem first.
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlReports.Visible = True
    End Sub

    ''' <summary>
    ''' Same switch back to the to-do form as the other main-menu buttons, shared by another panel.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        'Show to do list form in the same position and size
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
        Me.pnlReports.Visible = True
        Me.pnlReports.BringToFront()
        Me.pnlToDoItem.Visible = False
        Me.pnlAttach.Visible = False
        Me.pnlNotes.Visible = False
    End Sub

    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        ' Leaving the notes panel clears the editing flag and returns to the details panel without
        ' saving the notes.
        mMode = ""
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False
    End Sub

    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        'Show to do list form in the same position and size
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Writes to the single Ceremony row. If no row exists yet, the notes go into a new row with
    ''' no supplier, which saving the details replaces (that save also writes txtNotes).
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        'Save Notes.

        Dim dbConnection As OleDb.OleDbConnection
        Dim dbCommand As New OleDb.OleDbCommand
        Dim thisSQL As New OleDb.OleDbCommand
        Dim strSQL As String

        Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        dbConnection = New OleDb.OleDbConnection(strConnection)
        strSQL = "UPDATE Ceremony SET CeremNotes = ?"
        dbConnection.Open()
        dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection)
        dbCommand.Parameters.AddWithValue("@CeremNotes", Me.txtNotes.Text)
        ' If no row exists, the update affects 0 rows; the same command is then reused for an
        ' INSERT, and its one parameter fills the INSERT's single ? placeholder.
        If dbCommand.ExecuteNonQuery() = 0 Then
            dbCommand.CommandText = "INSERT INTO Ceremony (CeremNotes) VALUES (?)"
            dbCommand.ExecuteNonQuery()
        End If
        dbConnection.Close()

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' Shows the notes panel and hides the others.
    ''' </summary>
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        Me.pnlNotes.Visible = True
        Me.pnlNotes.BringToFront()
        Me.pnlToDoItem.Visible = False
        Me.pnlReports.Visible = False
        Me.pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' Clicking Save Notes first writes the current text to the database and shows its success
    ''' message; the report file name and an empty gsFormula are then set in the shared globals
    ''' before a new preview form opens.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        'Print Notes
        btnSaveNotes.PerformClick()
        gsReportFile = "notceremony.rpt"
        gsFormula = ""
        Dim frm As New frmPreview
        frm.Show()
    End Sub

    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        'Query DB and display attachments
        Dim strSQL As String
        Dim strConnection As String
        Dim daFiles As OleDb.OleDbDataAdapter
        Dim dtFiles As DataTable

        Dim lCatID As Long = mlCatID ' ceremony
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID
        daFiles = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        dtFiles = New DataTable()
        daFiles.Fill(dtFiles)

        ' With no rows the grid is hidden instead of showing an empty table.
        If dtFiles.Rows.Count > 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dtFiles
            ' The columns are addressed by position from SELECT *, so this depends on the table's
            ' column order: the first two stay hidden and the third and fourth hold the path and
            ' the description, matching what grdDocs_CellClick reads.
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        'show panels
        Me.pnlAttach.Visible = True
        Me.pnlAttach.BringToFront()
        Me.pnlToDoItem.Visible = False
        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False

        'clear fields
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Same switch back to the to-do form, used from the attachments panel.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        'Show to do list form in the same position and size
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Me.Dispose()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        ' Leaving the attachments panel clears the editing flag and returns to the details panel.
        mMode = ""
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlNotes.Visible = False
        Me.pnlReports.Visible = False
        Me.pnlAttach.Visible = False
    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        'allow file to be selected from local file system
        OpenFileDialog1.ShowDialog()
        ' The dialog result is not checked; on Cancel the text box receives whatever FileName the
        ' dialog already held.
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        'Save attached file details

        Dim daDETAILS As OleDb.OleDbDataAdapter
        Dim dbCommand As New OleDb.OleDbCommand
        Dim thisSQL As New OleDb.OleDbCommand
        Dim strSQL As String
        Dim strConnection As String
        Dim dbConnection As OleDb.OleDbConnection

        ' The checks run in order: a path must be present, the file must exist on disk, and a
        ' description must be given; the first failure shows a message and saves nothing.
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to attach.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not (IO.File.Exists(txtFilePath.Text)) Then
            MessageBox.Show("The selected file to attach does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtDocDes.Text = "" Then
            MessageBox.Show("Please enter a description of the file you are attaching.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Delete existing record
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        dbConnection = New OleDb.OleDbConnection(strConnection)
        ' activate the error handler
        On Error GoTo SaveDocFailed

        ' Removing any row with the same CatID and path before inserting means saving a file that
        ' is already attached replaces its description rather than adding a duplicate row.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        dbConnection.Open()
        dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection)
        dbCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        dbCommand.ExecuteNonQuery()
        dbConnection.Close()

        'Save New Record
        strSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ",?,?)"

        ' The insert opens a fresh connection; if either command fails, control jumps to
        ' SaveDocFailed, which closes the connection and reports the error text.
        dbConnection.Open()
        dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection)
        dbCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        dbCommand.Parameters.AddWithValue("@DocDes", txtDocDes.Text)
        dbCommand.ExecuteNonQuery()
        dbConnection.Close()
        ' From here on, errors are ignored, so a failure while refreshing the grid does not show
        ' the attach-failure message after the save has already succeeded.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Display details

        grdDocs.Columns.Clear()
        ' The grid is refreshed with the same query and column layout as btnAttFil_Click, after
        ' Columns.Clear removes the previously generated columns.
        Dim lCatID As Long = mlCatID ' ceremony
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID
        daDETAILS = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        Dim dtFiles As New DataTable()
        daDETAILS.Fill(dtFiles)
        If dtFiles.Rows.Count > 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dtFiles
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If

        ' Exit Sub keeps the success path from running into the error handler below.
        Exit Sub
' Reached only from errors raised by the delete or insert; Err.Description carries the provider's
' message.
SaveDocFailed:
        dbConnection.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Deletes whatever path is in the text box, whether it was picked from the grid or typed in; a
    ''' path with no matching row deletes nothing and shows no error.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        'delete attachements
        Dim dbCommand As New OleDb.OleDbCommand
        Dim thisSQL As New OleDb.OleDbCommand
        Dim strSQL As String
        Dim strConnection As String
        Dim dbConnection As OleDb.OleDbConnection
        Dim daDETAILS As OleDb.OleDbDataAdapter

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        dbConnection = New OleDb.OleDbConnection(strConnection)
        ' The category key is concatenated into the SQL text, while the path is passed as a
        ' positional parameter.
        strSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"

        dbConnection.Open()
        dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection)
        dbCommand.Parameters.AddWithValue("@FilePath", txtFilePath.Text)
        dbCommand.ExecuteNonQuery()
        dbConnection.Close()

        'Display details
        grdDocs.Columns.Clear()
        ' The list is refreshed so the deleted entry disappears, and the fields are cleared
        ' afterwards so the same path is not deleted twice by accident.
        Dim lCatID As Long = mlCatID ' ceremony
        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID
        daDETAILS = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        Dim dtFiles As New DataTable()
        daDETAILS.Fill(dtFiles)
        If dtFiles.Rows.Count > 0 Then
            grdDocs.Visible = True
            grdDocs.DataSource = dtFiles
            grdDocs.Columns(0).Visible = False
            grdDocs.Columns(1).Visible = False
            grdDocs.Columns(2).HeaderText = "File name"
            grdDocs.Columns(3).HeaderText = "Description"
            grdDocs.Font = New Font("Arial", 10)
        Else
            grdDocs.Visible = False
        End If
        'clear fields
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    Private Sub grdDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        ' Fills the entry fields from the third and fourth cells of the current row, the same
        ' column positions that btnAttFil_Click labels as file name and description.
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    Private Sub btnViewDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDoc.Click
        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to view.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not (IO.File.Exists(txtFilePath.Text)) Then
            MessageBox.Show("The selected file to view does not exist." & vbNewLine & "Please select a valid file", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Process.Start with a file path opens the file in the application the operating system
        ' associates with its type.
        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        ' The checks run in order and only the first visible panel picks the help topic; because
        ' pnlReports can stay visible behind pnlToDoItem, testing pnlToDoItem first keeps the
        ' details topic correct.
        If Me.pnlToDoItem.Visible Then
            'List info
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf Me.pnlAttach.Visible Then
            'List files
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf Me.pnlNotes.Visible Then
            'List notes
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf Me.pnlReports.Visible Then
            'List reports
            Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Each option is tested on its own, so every checked option opens its own preview, always
        ' with gsFormula cleared.
        If Me.rad1.Checked Then
            gsReportFile = "ceremony.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If
        If Me.rad2.Checked Then
            gsReportFile = "supceremony.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If
        If Me.rad3.Checked Then
            gsReportFile = "cosceremony.rpt"
            gsFormula = ""
            Dim frm As New frmPreview
            frm.Show()
        End If
    End Sub

    Private Sub chkCons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCons.CheckedChanged
        ' Shows the date picker only while its box is checked; this also runs when DisplayData
        ' sets Checked, keeping picker visibility in step with the stored date.
        If Me.chkCons.Checked Then
            Me.datCons.Visible = True
        Else
            Me.datCons.Visible = False
        End If

    End Sub

    Private Sub chkProv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProv.CheckedChanged
        If Me.chkProv.Checked Then
            Me.datProv.Visible = True
        Else
            Me.datProv.Visible = False
        End If
    End Sub

    Private Sub chkConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConf.CheckedChanged
        If Me.chkConf.Checked Then
            Me.datConf.Visible = True
        Else
            Me.datConf.Visible = False
        End If
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Under late binding, Nothing compares equal to 0, so a combo with no selection is stopped
        ' here as well as a SupID of 0.
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If

        'Save details, delete existing and insert new.
        Dim dbConnection As OleDb.OleDbConnection
        Dim dbCommand As New OleDb.OleDbCommand
        Dim thisSQL As New OleDb.OleDbCommand
        Dim dConConf As String
        Dim dProvBk As String
        Dim dBkCon As String
        Dim strSQL As String

        ' The picker value is stored as its short date text in the current culture, for
        ' example "dd/MM/yyyy". An unchecked box stores an empty string, which DisplayData reads
        ' back as "no date".
        If chkCons.Checked Then
            dConConf = datCons.Value.ToShortDateString()
        Else
            dConConf = ""
        End If
        If chkProv.Checked Then
            dProvBk = datProv.Value.ToShortDateString()
        Else
            dProvBk = ""
        End If
        If chkConf.Checked Then
            dBkCon = datConf.Value.ToShortDateString()
        Else
            dBkCon = ""
        End If

        Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Saving replaces the whole table, which keeps Ceremony at one row, and the notes from
        ' txtNotes go into that same new row.
        strSQL = "DELETE * FROM Ceremony"
        dbConnection = New OleDb.OleDbConnection(strConnection)
        dbConnection.Open()
        Try
            ' Running the delete and the insert in one transaction means a failed insert leaves
            ' the old row in place instead of an empty table.
            Dim dbTrans As OleDb.OleDbTransaction = dbConnection.BeginTransaction()
            dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection, dbTrans)
            dbCommand.ExecuteNonQuery()
            ' OLE DB uses ? placeholders by position, so the parameters below must be added in
            ' exactly this column order.
            strSQL = "INSERT INTO Ceremony (SupID, CerLoc, CerTim, RegNam, Vow, WitNam, CeremNotes, ConDat, ProvBkDat, BkCon) VALUES (?,?,?,?,?,?,?,?,?,?)"
            dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection, dbTrans)
            dbCommand.Parameters.AddWithValue("@SupID", Me.cboSupplier.SelectedValue)
            dbCommand.Parameters.AddWithValue("@CerLoc", Me.txtLocation.Text)
            dbCommand.Parameters.AddWithValue("@CerTim", Me.txtTime.Text)
            dbCommand.Parameters.AddWithValue("@RegNam", Me.txtRegNam.Text)
            dbCommand.Parameters.AddWithValue("@Vow", Me.txtVow.Text)
            dbCommand.Parameters.AddWithValue("@WitNam", Me.txtWitNam.Text)
            dbCommand.Parameters.AddWithValue("@CeremNotes", Me.txtNotes.Text)
            dbCommand.Parameters.AddWithValue("@ConDat", dConConf)
            dbCommand.Parameters.AddWithValue("@ProvBkDat", dProvBk)
            dbCommand.Parameters.AddWithValue("@BkCon", dBkCon)
            dbCommand.ExecuteNonQuery()
            dbTrans.Commit()
        Finally
            ' Closing rolls back an uncommitted transaction.
            dbConnection.Close()
        End Try

        ' Each stored date string, possibly empty, is passed with its table and column key to
        ' UpdateCountDownCalendar; this runs only after the commit succeeded.
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
        'update any calendar notes
        UpdateCountDownCalendar(dConConf, "AUTO", "Ceremony.ConDat", "", 0)
        UpdateCountDownCalendar(dProvBk, "AUTO", "Ceremony.ProvBkDat", "", 0)
        UpdateCountDownCalendar(dBkCon, "AUTO", "Ceremony.BkCon", "", 0)

        'Show details
        mMode = ""
        ' Returning to the details panel and calling DisplayData reloads what was saved and
        ' switches the panel back to view mode.
        Me.pnlToDoItem.Visible = True
        Me.pnlToDoItem.BringToFront()
        Me.pnlReports.Visible = False
        DisplayData()

    End Sub

    Private Sub btnSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliers.Click
        'Setup and call suppliers form
        glSupID = Me.cboSupplier.SelectedValue
        ' The globals hand the current SupID and this form instance to the suppliers form, with
        ' gbReturnToMenu False.
        gbReturnToMenu = False
        gFrmReturnTo = Me
        frmSuppliers.Show()
        frmSuppliers.Top = Me.Top
        frmSuppliers.Left = Me.Left
        frmSuppliers.Width = Me.Width
        frmSuppliers.Height = Me.Height
        ' This form is hidden rather than disposed, so the instance stored in gFrmReturnTo stays
        ' alive.
        Me.Visible = False
    End Sub

    Private Sub btnCosts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCosts.Click
        'Setup and call costs form
        glCatID = mlCatID
        ' Passes mlCatID through glCatID and registers this form as the return target, in the same
        ' way as btnSuppliers_Click.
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
    ''' The supplier list is queried again each time the combo opens, so suppliers added on other
    ''' forms appear without reopening this form.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strSQL As String
        Dim strConnection As String
        Dim daSupp As OleDb.OleDbDataAdapter

        strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"
        daSupp = New OleDb.OleDbDataAdapter(strSQL, strConnection)
        Dim dtSupp As New DataTable
        daSupp.Fill(dtSupp)
        ' Resetting DataSource changes the selection, so the current SupID is saved first and
        ' restored afterwards; with no prior selection, the combo is left empty.
        Dim oSelSupID As Object = cboSupplier.SelectedValue

        'suppliers combo
        cboSupplier.DataSource = dtSupp
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        If oSelSupID Is Nothing Then
            cboSupplier.SelectedIndex = -1
        Else
            cboSupplier.SelectedValue = oSelSupID
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'Enable editable controls and disable buttons
        Dim mControl As Control ' Control in list
        ' Edit mode: unlocks the input controls and disables the panel's buttons, so no other
        ' action can start while an edit is open.
        For Each mControl In Me.pnlToDoItem.Controls
            If TypeOf mControl Is TextBox Then
                mControl.Enabled = True
            End If
            If TypeOf mControl Is ComboBox Then
                mControl.Enabled = True
            End If
            If TypeOf mControl Is CheckBox Then
                mControl.Enabled = True
            End If
            If TypeOf mControl Is DateTimePicker Then
                mControl.Enabled = True
            End If
            If TypeOf mControl Is Button Then
                mControl.Enabled = False
            End If
        Next
        ' Only Save and Cancel are offered during an edit; both end by calling DisplayData, which
        ' restores view mode.
        Me.btnUpdate.Visible = False
        Me.btnSave.Visible = True
        Me.btnSave.Enabled = True
        Me.btnCancel.Visible = True
        Me.btnCancel.Enabled = True
        Me.btnDelete.Visible = False
        Me.btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Cancelling rereads the saved row from the database, which throws away any unsaved edits in
    ''' the controls.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancel Update
        DisplayData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'delete details
        Dim dbConnection As OleDb.OleDbConnection
        Dim dbCommand As New OleDb.OleDbCommand
        Dim thisSQL As New OleDb.OleDbCommand
        Dim strSQL As String

        If MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' Deletes every Ceremony row, including a notes-only row, so the saved notes are removed
        ' too.
        strSQL = "DELETE * FROM Ceremony"
        dbConnection = New OleDb.OleDbConnection(strConnection)
        dbConnection.Open()
        dbCommand = New OleDb.OleDbCommand(strSQL, dbConnection)
        dbCommand.ExecuteNonQuery()
        ' The calendar entries for all three date keys are cleared by passing empty strings, the
        ' same value btnSave_Click passes for an unchecked date.
        dbConnection.Close()

        'remove any calendar notes
        UpdateCountDownCalendar("", "AUTO", "Ceremony.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Ceremony.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Ceremony.BkCon", "", 0)

        ' Reloading now finds no rows, so every field is shown empty and view mode is restored.
        DisplayData()

    End Sub

End Class
