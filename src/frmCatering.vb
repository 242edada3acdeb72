Imports System.Data.OleDb
Public Class frmCatering
    Public mMode As String
    Public mlCatID As Long = 5
    ''' <summary>
    ''' Runs each time the form regains focus, so the header picks up any changes to the shared
    ''' wedding globals made on other forms; an empty wedding date leaves the date label blank
    ''' rather than showing a day count.
    ''' </summary>
    Private Sub frmCatering_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblBrideGroom.Text = "Wedding of " & gsBride & " and " & gsGroom
        If gsWeddingDate = "" Then
            lblWeddingDate.Text = ""
        Else
            lblWeddingDate.Text = "on " & gsWeddingDate & " (" & glDaysLeft & " days to go)"
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while the main item panel is showing. On Yes, or when any other
    ''' panel is showing, End stops the whole application, not just this form. No cancels the close.
    ''' </summary>
    Private Sub frmCatering_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim MsgBoxResult As DialogResult
        If pnlToDoItem.Visible Then
            MsgBoxResult = MessageBox.Show("Are you sure you wish to exit PrireVel Wedding Planner?" & vbNewLine & "Any unsaved work will be lost.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If MsgBoxResult = DialogResult.No Then
                e.Cancel = True
            Else
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Loads the stored catering record into the item panel and puts the panel into read-only view
    ''' mode.
    ''' </summary>
    Private Sub DisplayData()
        Dim sConn As String
        Dim sSQL As String
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        ' Because of the inner join, a Cater row whose SupID matches no supplier, such as the
        ' notes-only row that btnSaveNotes inserts, returns no rows here and lands in the Else
        ' branch.
        sSQL = "SELECT Cater.*, Suppliers.SupNam FROM Cater INNER JOIN Suppliers ON Cater.SupID = Suppliers.SupID;"

        Dim da As New OleDbDataAdapter(sSQL, sConn)
        Dim dt As New DataTable
        mMode = ""
        da.Fill(dt)

        ' Only the first row is used; btnSave keeps the table at one row by deleting before it
        ' inserts.
        If dt.Rows.Count <> 0 Then
            Dim dr As DataRow = dt.Rows(0)
            cboSupplier.SelectedValue = dr("SupID")
            ' Venue is stored as the text "Y" or "N"; any other value leaves the box unchecked.
            If dr("Venue") = "Y" Then
                chkVenue.Checked = True
            Else
                chkVenue.Checked = False
            End If
            txtWRMenu.Text = dr("WRMenu")
            txtWRDrink.Text = dr("WRDrink")
            txtWBMenu.Text = dr("WBMenu")
            txtWBDrink.Text = dr("WBDrink")
            txtRecMenu.Text = dr("RecMenu")
            txtRecDrink.Text = dr("RecDrink")
            txtDelWho.Text = dr("DelWho")
            txtDelInfo.Text = dr("DelInfo")
            cboDelCol.Text = dr("DelCol")
            ' Each date is stored as text, and an empty string means no date was set. The checkbox
            ' and the visibility of its picker follow that, and a non-empty value is converted
            ' back to a date when it is assigned to the picker.
            If dr("ConDat") = "" Then
                chkCons.Checked = False
                datCons.Visible = False
            Else
                chkCons.Checked = True
                datCons.Visible = True
                datCons.Value = dr("ConDat")
            End If
            If dr("ProvBkDat") = "" Then
                chkProv.Checked = False
                datProv.Visible = False
            Else
                chkProv.Checked = True
                datProv.Visible = True
                datProv.Value = dr("ProvBkDat")
            End If
            If dr("BkCon") = "" Then
                chkConf.Checked = False
                datConf.Visible = False
            Else
                chkConf.Checked = True
                datConf.Visible = True
                datConf.Value = dr("BkCon")
            End If
            If dr("DelDat") = "" Then
                chkDelDat.Checked = False
                datDelDat.Visible = False
            Else
                chkDelDat.Checked = True
                datDelDat.Visible = True
                datDelDat.Value = dr("DelDat")
            End If
            txtNotes.Text = dr("CatNotes")
        Else
            ' Clearing both Text and SelectedIndex makes sure the combo shows no supplier at all.
            cboSupplier.Text = ""
            cboSupplier.SelectedIndex = -1
            chkVenue.Checked = False
            txtWRMenu.Text = ""
            txtWRDrink.Text = ""
            txtWBMenu.Text = ""
            txtWBDrink.Text = ""
            txtRecMenu.Text = ""
            txtRecDrink.Text = ""
            txtDelWho.Text = ""
            txtDelInfo.Text = ""
            cboDelCol.SelectedIndex = -1
            chkCons.Checked = False
            datCons.Visible = False
            chkProv.Checked = False
            datProv.Visible = False
            chkConf.Checked = False
            datConf.Visible = False
            chkDelDat.Checked = False
            datDelDat.Visible = False
            txtNotes.Text = ""
            ' Notes saved on the Notes page before any supplier was chosen are in a row of their own.
            da = New OleDbDataAdapter("SELECT CatNotes FROM Cater", sConn)
            dt = New DataTable
            da.Fill(dt)
            ' Only the first row's notes are shown, matching the single row that btnSaveNotes
            ' writes to an empty table.
            If dt.Rows.Count <> 0 Then txtNotes.Text = dt.Rows(0).Item("CatNotes")
        End If
        ' View mode: the inputs in the panel are disabled and its buttons enabled. btnUpdate_Click
        ' reverses this exact pattern for edit mode.
        Dim CTL As Control
        For Each CTL In pnlToDoItem.Controls
            If TypeOf CTL Is TextBox Then CTL.Enabled = False
            If TypeOf CTL Is ComboBox Then CTL.Enabled = False
            If TypeOf CTL Is CheckBox Then CTL.Enabled = False
            If TypeOf CTL Is DateTimePicker Then CTL.Enabled = False
            If TypeOf CTL Is Button Then CTL.Enabled = True
        Next CTL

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
    ''' Opens frmToDoList at this form's size and position, then disposes this form, so the next
    ''' visit runs Load again from the database.
    ''' </summary>
    Private Sub btnMainMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu2.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' Returns from the reports panel to the main item panel.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' The supplier list has to be bound before DisplayData runs, because DisplayData picks the
    ''' supplier by SelectedValue, which works only once ValueMember is set.
    ''' </summary>
    Private Sub frmCatering_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strConn As String
        Dim strSQL As String
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        Dim da As New OleDbDataAdapter(strSQL, strConn)
        Dim dt As New DataTable
        da.Fill(dt)
        cboSupplier.DataSource = dt
        cboSupplier.DisplayMember = "SupNam"
        cboSupplier.ValueMember = "SupID"
        cboSupplier.SelectedValue = -1

        DisplayData()

        ' Only the form's direct children are recoloured; controls nested inside the panels keep
        ' their own colours.
        Me.BackColor = Color.FromArgb(&HFF, &HF0, &HF5)
        Dim CTL As Control
        For Each CTL In Me.Controls
            If TypeOf CTL Is Label Then CTL.BackColor = Color.FromArgb(&HFF, &HF0, &HF5)
            If TypeOf CTL Is Panel Then CTL.BackColor = Color.FromArgb(&HFF, &HF0, &HF5)
            If TypeOf CTL Is Button Then CTL.BackColor = Color.FromArgb(194, 194, 194)
        Next CTL

        ' Locks the panel's inputs again and leaves its buttons as DisplayData set them.
        For Each CTL In pnlToDoItem.Controls
            If TypeOf CTL Is TextBox Then CTL.Enabled = False
            If TypeOf CTL Is ComboBox Then CTL.Enabled = False
            If TypeOf CTL Is CheckBox Then CTL.Enabled = False
            If TypeOf CTL Is DateTimePicker Then CTL.Enabled = False
        Next CTL

    End Sub

    ''' <summary>
    ''' The reports panel is made visible but stays behind the item panel. The help handler checks
    ''' the item panel first, so help still opens the item topic.
    ''' </summary>
    Private Sub frmCatering_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = True
    End Sub

    ''' <summary>
    ''' Same navigation as btnMainMenu2: shows the to-do list at this form's bounds and disposes
    ''' this form.
    ''' </summary>
    Private Sub btnMainMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' Shows the reports panel and hides the other three, so the help handler picks the reports
    ''' topic.
    ''' </summary>
    Private Sub btnReports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        pnlReports.Visible = True
        pnlReports.BringToFront()
        pnlToDoItem.Visible = False
        pnlAttach.Visible = False
        pnlNotes.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves the notes panel; text typed into txtNotes stays in the box even if it was not saved.
    ''' </summary>
    Private Sub btnBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack3.Click
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlNotes.Visible = False
        pnlReports.Visible = False
    End Sub

    ''' <summary>
    ''' Same return to the to-do list as the other main-menu buttons.
    ''' </summary>
    Private Sub btnMainMenu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu4.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it writes the notes into every Cater row. If it changes
    ''' no rows, which happens only when the table is empty, the same command and parameter are
    ''' reused to insert a row that holds only CatNotes. DisplayData reads that row back in its Else
    ''' branch.
    ''' </summary>
    Private Sub btnSaveNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNotes.Click
        Dim cmdSQL As New OleDbCommand
        Dim sConn As Object
        Dim sSQL As String
        sConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
        sSQL = "UPDATE Cater SET CatNotes = ?"
        sConn.Open()
        cmdSQL = New OleDbCommand(sSQL, sConn)
        cmdSQL.Parameters.AddWithValue("?", txtNotes.Text)
        If cmdSQL.ExecuteNonQuery() = 0 Then
            cmdSQL.CommandText = "INSERT INTO Cater (CatNotes) VALUES (?)"
            cmdSQL.ExecuteNonQuery()
        End If
        sConn.Close()
        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>
    ''' Shows the notes panel and hides the others.
    ''' </summary>
    Private Sub btnNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNot.Click
        pnlNotes.Visible = True
        pnlNotes.BringToFront()
        pnlToDoItem.Visible = False
        pnlReports.Visible = False
        pnlAttach.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the notes first so the report sees the current text, which also shows the save
    ''' message. It then sets the report globals before it creates a new preview form.
    ''' </summary>
    Private Sub btnPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNotes.Click
        btnSaveNotes.PerformClick()
        gsReportFile = "notcatering.rpt"
        gsFormula = ""
        Dim fr As New frmPreview
        fr.Show()
    End Sub


    ''' <summary>
    ''' Loads the attachments stored under mlCatID and opens the attachments panel. The first two
    ''' columns are hidden, and the third and fourth are treated as the file path and description,
    ''' the same positions grdDocs_CellClick reads. With no rows the grid is simply hidden.
    ''' </summary>
    Private Sub btnAttFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttFil.Click
        Dim strConn As String
        Dim strSQL As String
        Dim lCatID As Long = mlCatID
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID

        Dim da As New OleDbDataAdapter(strSQL, strConn)
        Dim dt As New DataTable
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

        ' Starts the panel with no file selected, so Save, Delete and View first require a choice.
        txtFilePath.Text = ""
        txtDocDes.Text = ""
    End Sub

    ''' <summary>
    ''' Same return to the to-do list as the other main-menu buttons.
    ''' </summary>
    Private Sub btnMainMenu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu5.Click
        frmToDoList.Show()
        frmToDoList.Top = Me.Top
        frmToDoList.Left = Me.Left
        frmToDoList.Width = Me.Width
        frmToDoList.Height = Me.Height
        Dispose()
    End Sub

    ''' <summary>
    ''' Leaves the attachments panel for the main item panel and hides the other panels.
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
    ''' The dialog's result is not checked; the text box takes whatever FileName holds once the
    ''' dialog closes.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        OpenFileDialog1.ShowDialog()
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Attaches the chosen file after three checks in order: a path is given, the file exists and a
    ''' description is entered. Any failing check shows a message and exits before the database is
    ''' touched.
    ''' </summary>
    Private Sub btnSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDoc.Click
        Dim cmdSQL As New OleDbCommand
        Dim sConn As Object
        Dim sSQL As String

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

        sConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        'Delete entry in case this file has been previously attached
        On Error GoTo SaveDocFailed
        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        sConn.Open()
        cmdSQL = New OleDbCommand(sSQL, sConn)
        cmdSQL.Parameters.AddWithValue("?", txtFilePath.Text)
        cmdSQL.ExecuteNonQuery()
        sConn.Close()

        'Now save file Description
        sSQL = "INSERT INTO ToDoFiles (CatID, FilePath, DocDes) VALUES (" & mlCatID & ", ?, ?)"
        sConn.Open()
        cmdSQL = New OleDbCommand(sSQL, sConn)
        cmdSQL.Parameters.AddWithValue("?", txtFilePath.Text)
        cmdSQL.Parameters.AddWithValue("?", txtDocDes.Text)
        cmdSQL.ExecuteNonQuery()
        sConn.Close()
        ' From here on, errors are ignored, so a failure while refreshing the grid does not report
        ' the attachment as failed.
        On Error Resume Next

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)

        'Update display of grid
        Dim strConn As String
        Dim strSQL As String
        Dim lCatID As Long = mlCatID
        ' Clearing the columns first makes the rebound grid build its columns afresh from the new
        ' table.
        grdDocs.Columns.Clear()
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & lCatID

        Dim da As New OleDbDataAdapter(strSQL, strConn)
        Dim dt As New DataTable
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
        Exit Sub
' Reached only from the delete or the insert. It closes the connection and shows the error text,
' and the grid is not refreshed.
SaveDocFailed:
        sConn.Close()
        MessageBox.Show("The file could not be attached." & vbNewLine & Err.Description, "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Removes every attachment row under mlCatID whose path equals the text box, whether that text
    ''' came from a grid click or was typed. It then rebuilds the grid the same way btnSaveDoc does
    ''' and clears both boxes. The file on disk is not touched.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDoc.Click
        Dim cmdSQL As New OleDbCommand
        Dim sConn As Object
        Dim sSQL As String
        Dim MsgBoxResult As DialogResult

        If txtFilePath.Text = "" Then
            MessageBox.Show("Please select a file to delete.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        MsgBoxResult = MessageBox.Show("Are you sure you wish to delete the selected file?", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If MsgBoxResult = DialogResult.No Then Exit Sub


        sConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        sSQL = "DELETE * FROM ToDoFiles WHERE CatID = " & mlCatID & " AND FilePath = ?"
        sConn.Open()
        cmdSQL = New OleDbCommand(sSQL, sConn)
        cmdSQL.Parameters.AddWithValue("?", txtFilePath.Text)
        cmdSQL.ExecuteNonQuery()
        sConn.Close()

        'Update display of grid
        Dim strConn As String
        Dim strSQL As String
        grdDocs.Columns.Clear()
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "Select * from ToDoFiles WHERE CatID = " & mlCatID

        Dim da As New OleDbDataAdapter(strSQL, strConn)
        Dim dt As New DataTable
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

    ''' <summary>
    ''' Copies the clicked row's path and description into the boxes that the Save, Delete and View
    ''' buttons act on; it reads CurrentRow rather than the event's row index.
    ''' </summary>
    Private Sub grdDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDocs.CellClick
        txtFilePath.Text = grdDocs.CurrentRow.Cells(2).Value
        txtDocDes.Text = grdDocs.CurrentRow.Cells(3).Value
    End Sub

    ''' <summary>
    ''' After the same empty and existence checks as saving, the path is passed to Process.Start,
    ''' which opens the file with the program the shell associates with it.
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
        System.Diagnostics.Process.Start(txtFilePath.Text)
    End Sub

    ''' <summary>
    ''' The first visible panel, checked in the order item, attachments, notes, reports, picks the
    ''' help topic; if none is visible, no help opens.
    ''' </summary>
    Private Sub picBoxHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxHELP.Click
        HelpProvider1.HelpNamespace = gsHelpFile
        If pnlToDoItem.Visible = True Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listinfo.htm")
        ElseIf pnlAttach.Visible = True Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listfiles.htm")
        ElseIf pnlNotes.Visible = True Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listnotes.htm")
        ElseIf pnlReports.Visible = True Then
            Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "topic files\listreps.htm")
        End If
    End Sub

    ''' <summary>
    ''' Each checked option sets the shared report name, clears the formula and opens a new preview
    ''' form; with no option checked nothing happens.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rad1.Checked = True Then
            gsReportFile = "catering.rpt"
            gsFormula = ""
            Dim fr As New frmPreview
            fr.Show()
        End If

        If rad2.Checked = True Then
            gsReportFile = "supcatering.rpt"
            gsFormula = ""
            Dim fr As New frmPreview
            fr.Show()
        End If

        If rad3.Checked = True Then
            gsReportFile = "coscatering.rpt"
            gsFormula = ""
            Dim fr As New frmPreview
            fr.Show()
        End If
    End Sub

    ''' <summary>
    ''' This handler and the three after it also fire when DisplayData sets Checked. DisplayData
    ''' sets the picker's visibility itself as well, so both paths agree.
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

    Private Sub chkDelDat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelDat.CheckedChanged
        If chkDelDat.Checked = True Then
            datDelDat.Visible = True
        Else
            datDelDat.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' With no supplier chosen, SelectedValue is Nothing, which VB compares equal to 0, so an empty
    ''' choice is caught as well as a SupID of 0.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboSupplier.SelectedValue = 0 Then
            MessageBox.Show("A supplier must be specified.", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboSupplier.Focus()
            Exit Sub
        End If
        Dim cmdSQL As New OleDbCommand
        Dim sConn As Object
        Dim sSQL As String
        Dim sBkCon As String
        Dim sProBk, sConAt As String
        Dim sDelDat As Object
        Dim sVen As String
        sConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        ' Stores "Y" or "N", the only value DisplayData reads as a checked venue.
        If chkVenue.Checked = True Then sVen = "Y" Else sVen = "N"
        ' An unchecked date becomes an empty string, which DisplayData reads back as no date and
        ' which is also what the calendar update receives.
        If chkCons.Checked = True Then
            ' The date becomes text in the current culture's short date format, without the time.
            sConAt = datCons.Value.ToShortDateString()
        Else
            sConAt = ""
        End If
        If chkProv.Checked = True Then
            sProBk = datProv.Value.ToShortDateString()
        Else
            sProBk = ""
        End If
        If chkConf.Checked = True Then
            sBkCon = datConf.Value.ToShortDateString()
        Else
            sBkCon = ""
        End If
        If chkDelDat.Checked = True Then
            sDelDat = datDelDat.Value.ToShortDateString()
        Else
            sDelDat = ""
        End If

        'Delete old entry first
        sSQL = "DELETE * FROM Cater"
        sConn.Open()
        Dim tx As OleDbTransaction = sConn.BeginTransaction()
        ' If the insert throws, Commit is skipped and the Finally block closes the connection with
        ' the delete uncommitted, so the old row stays. The exception then propagates past the
        ' success message and the calendar updates.
        Try
        cmdSQL = New OleDbCommand(sSQL, sConn, tx)
        cmdSQL.ExecuteNonQuery()

        'Then insert new entry
        sSQL = "INSERT INTO Cater (SupID, Venue, WRMenu, WRDrink, WBMenu, WBDrink, RecMenu, RecDrink, CatNotes, ConDat, ProvBkDat, BkCon, DelDat, DelCol, DelWho, DelInfo) "
        sSQL = sSQL & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdSQL = New OleDbCommand(sSQL, sConn, tx)
        ' OleDb binds "?" parameters by position, so these sixteen values must stay in the same
        ' order as the column list above.
        cmdSQL.Parameters.AddWithValue("?", cboSupplier.SelectedValue)
        cmdSQL.Parameters.AddWithValue("?", sVen)
        cmdSQL.Parameters.AddWithValue("?", txtWRMenu.Text)
        cmdSQL.Parameters.AddWithValue("?", txtWRDrink.Text)
        cmdSQL.Parameters.AddWithValue("?", txtWBMenu.Text)
        cmdSQL.Parameters.AddWithValue("?", txtWBDrink.Text)
        cmdSQL.Parameters.AddWithValue("?", txtRecMenu.Text)
        cmdSQL.Parameters.AddWithValue("?", txtRecDrink.Text)
        ' The notes panel's text is saved with the record, so saving here also stores any notes
        ' edited on that panel.
        cmdSQL.Parameters.AddWithValue("?", txtNotes.Text)
        cmdSQL.Parameters.AddWithValue("?", sConAt)
        cmdSQL.Parameters.AddWithValue("?", sProBk)
        cmdSQL.Parameters.AddWithValue("?", sBkCon)
        cmdSQL.Parameters.AddWithValue("?", CStr(sDelDat))
        cmdSQL.Parameters.AddWithValue("?", cboDelCol.Text)
        cmdSQL.Parameters.AddWithValue("?", txtDelWho.Text)
        cmdSQL.Parameters.AddWithValue("?", txtDelInfo.Text)
        cmdSQL.ExecuteNonQuery()
        tx.Commit()
        Finally
        sConn.Close()
        End Try

        MessageBox.Show("Data saved successfully", "PrireVel Wedding Planner", MessageBoxButtons.OK, MessageBoxIcon.None)
        ' Each date is sent with a key that names its table and column, and the same "AUTO" and
        ' empty arguments; an unchecked date goes in as an empty string.
        UpdateCountDownCalendar(sConAt, "AUTO", "Cater.ConDat", "", 0)
        UpdateCountDownCalendar(sProBk, "AUTO", "Cater.ProvBkDat", "", 0)
        UpdateCountDownCalendar(sBkCon, "AUTO", "Cater.BkCon", "", 0)
        UpdateCountDownCalendar(CStr(sDelDat), "AUTO", "Cater.DelDat", "", 0)
        mMode = ""
        pnlToDoItem.Visible = True
        pnlToDoItem.BringToFront()
        pnlReports.Visible = False
        ' Reloads from the database, which puts the panel back into view mode with the saved
        ' values.
        DisplayData()
    End Sub

    ''' <summary>
    ''' Passes the current supplier to the suppliers form, sets this form as the return target and
    ''' hides this form rather than disposing it. When this form is shown again, Activated refreshes
    ''' the header.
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
    ''' Same hand-over as btnSuppliers, but passes this form's fixed key through glCatID.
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
    ''' Rebinds the supplier list each time it drops down, so suppliers added on the suppliers form
    ''' appear. The current SelectedValue is kept before rebinding and restored afterwards, for
    ''' example SupID 7 stays selected. With no previous value the list is left with nothing
    ''' selected.
    ''' </summary>
    Private Sub cboSupplier_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplier.DropDown
        Dim strConn As String
        Dim strSQL As String
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
        strSQL = "SELECT SupID, SupNam FROM Suppliers ORDER BY SupNam;"

        Dim da As New OleDbDataAdapter(strSQL, strConn)
        Dim dt As New DataTable
        Dim oSupID As Object = cboSupplier.SelectedValue
        da.Fill(dt)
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
    ''' Edit mode, the reverse of DisplayData's view mode. Every button inside the panel is
    ''' disabled, and only Save and Cancel are turned back on after the loop.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim CTL As Control
        For Each CTL In pnlToDoItem.Controls
            If TypeOf CTL Is TextBox Then CTL.Enabled = True
            If TypeOf CTL Is ComboBox Then CTL.Enabled = True
            If TypeOf CTL Is CheckBox Then CTL.Enabled = True
            If TypeOf CTL Is DateTimePicker Then CTL.Enabled = True
            If TypeOf CTL Is Button Then CTL.Enabled = False
        Next CTL
        btnUpdate.Visible = False
        btnSave.Visible = True
        btnSave.Enabled = True
        btnCancel.Visible = True
        btnCancel.Enabled = True
        btnDelete.Visible = False
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Discards the edits by reloading the stored record, which also brings back view mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DisplayData()
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every Cater row, any notes-only row included, sends empty dates
    ''' for all four calendar keys, and redisplays the now empty form.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cmdSQL As New OleDbCommand
        Dim sConn As Object
        Dim sSQL As String

        Dim MsgBoxResult As DialogResult
        MsgBoxResult = MessageBox.Show("Are you sure you wish to delete this entry?" & vbNewLine & "This cannot be undone.", "PrireVel Wedding Planner", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If MsgBoxResult = DialogResult.No Then Exit Sub

        sConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsDBFile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")

        sSQL = "DELETE * FROM Cater"
        sConn.Open()
        cmdSQL = New OleDbCommand(sSQL, sConn)
        cmdSQL.ExecuteNonQuery()
        sConn.Close()
        UpdateCountDownCalendar("", "AUTO", "Cater.ConDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cater.ProvBkDat", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cater.BkCon", "", 0)
        UpdateCountDownCalendar("", "AUTO", "Cater.DelDat", "", 0)
        DisplayData()
    End Sub
End Class
